Option Strict On
Option Explicit On

Partial Public Class Alunos

    '''<summary>
    '''alunosGrid control.
    '''</summary>
    Protected WithEvents alunosGrid As Global.System.Web.UI.WebControls.GridView
End Class
