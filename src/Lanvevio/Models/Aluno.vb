Namespace Lanvevio.Models

    Public Class Aluno

        Public Property AlunoID() As Integer

        ''' <summary>
        ''' Required rejects an empty Sobrenome; StringLength caps it at 40 characters, and Nome
        ''' below at 20.
        ''' </summary>
        <Required, StringLength(40)>
        Public Property Sobrenome() As String

        <Required, StringLength(20)>
        Public Property Nome() As String

        Public Property Ano() As AnoAcademico

        Public Overridable Property Matriculas() As ICollection(Of Matricula)

    End Class
End Namespace
