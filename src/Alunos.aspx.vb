Public Class Alunos
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Lidos pelo mesmo contexto em que IncluirAluno os salva, descartado logo depois.
        Using _dbContext As New EscolaContext()
            alunosGrid.DataSource = _dbContext.Alunos.ToList()
            alunosGrid.DataBind()
        End Using
    End Sub
End Class
