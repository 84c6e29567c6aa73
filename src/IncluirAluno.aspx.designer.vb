Option Strict On
Option Explicit On

Partial Public Class IncluirAluno

    '''<summary>
    '''addAlunoForm control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents addAlunoForm As Global.System.Web.UI.WebControls.FormView
End Class
