Namespace Lanvevio.Models

    Public Class Matricula

        Public Property MatriculaID() As Integer

        ''' <summary>
        ''' CursoID and AlunoID are foreign keys to Curso and Aluno by naming convention.
        ''' </summary>
        Public Property CursoID() As Integer

        Public Property AlunoID() As Integer

        ''' <summary>
        ''' Nullable, so an enrollment can exist without a grade.
        ''' </summary>
        Public Property Grau() As Decimal?

        Public Overridable Property Curso() As Curso

        Public Overridable Property Aluno() As Aluno

    End Class
End Namespace
