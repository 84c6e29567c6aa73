' Edits a URL column in one text box: Page_Load sizes the box and sets up three validators,
' OnDataBinding limits its length once the value is bound, and ExtractValues returns the converted
' text under the column's name.
Imports System
Imports System.Collections.Generic
Imports System.Collections.Specialized
Imports System.ComponentModel.DataAnnotations
Imports System.Linq
Imports System.Web
Imports System.Web.DynamicData
Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Partial Class Url_EditField
    Inherits System.Web.DynamicData.FieldTemplateUserControl

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' Only short columns narrow the box, so MaxLength 12 gives 12 visible columns while longer
        ' limits keep the default width.
        If Column.MaxLength < 20 Then
            TextBox1.Columns = Column.MaxLength
        End If

        TextBox1.ToolTip = Column.Description

        SetUpValidator(RequiredFieldValidator1)
        SetUpValidator(RegularExpressionValidator1)
        SetUpValidator(DynamicValidator1)
    End Sub

    Protected Overrides Sub OnDataBinding(ByVal e As EventArgs)
        MyBase.OnDataBinding(e)

        If (Column.MaxLength > 0) Then
            ' A bound value of 30 characters with MaxLength 25 gets a limit of 30, so the current
            ' value still fits the box.
            TextBox1.MaxLength = Math.Max(FieldValueEditString.Length, Column.MaxLength)
        End If
    End Sub

    Protected Overrides Sub ExtractValues(ByVal dictionary As IOrderedDictionary)
        dictionary(Column.Name) = ConvertEditedValue(TextBox1.Text)
    End Sub

    Public Overrides ReadOnly Property DataControl() As Control
        Get
            Return TextBox1
        End Get
    End Property
End Class
