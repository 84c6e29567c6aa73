' Backs the add-student page: the insert method binds posted fields into a new Aluno and saves it
' only when ModelState is valid, and both cancelling and a finished insert return to Alunos.aspx.
Imports System.Web.ModelBinding
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Escola_Lanvevio.Lanvevio.Models

Public Class IncluirAluno
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

    End Sub

    Public Sub addAlunoForm_InsertItem()
        Dim itemAluno As New Aluno
        TryUpdateModel(itemAluno)

        ' Se não houver erros no Model
        If ModelState.IsValid Then
            ' Each insert uses its own context, disposed once SaveChanges returns.
            Using _dbContext As New EscolaContext()
                _dbContext.Alunos.Add(itemAluno)
                _dbContext.SaveChanges()
            End Using
        End If
    End Sub

    Protected Sub cancelButton_Click(sender As Object, e As EventArgs)
        Response.Redirect("~/Alunos.aspx")
    End Sub

    Protected Sub addAlunoForm_ItemInserted(sender As Object, e As FormViewInsertedEventArgs)
        Response.Redirect("~/Alunos.aspx")
    End Sub
End Class
