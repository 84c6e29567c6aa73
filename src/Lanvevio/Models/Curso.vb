Namespace Lanvevio.Models

    Public Class Curso

        ''' <summary>
        ''' The key by EF's ClassName-plus-ID convention; Matricula.CursoID refers to it.
        ''' </summary>
        Public Property CursoID() As Integer

        Public Property Titulo() As String

        Public Property Creditos() As Integer

        ''' <summary>
        ''' Overridable so EF can lazy-load it.
        ''' </summary>
        Public Overridable Property Matriculas() As ICollection(Of Matricula)

    End Class
End Namespace
