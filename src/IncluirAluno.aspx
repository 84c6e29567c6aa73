<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="IncluirAluno.aspx.vb" Inherits="Escola_Lanvevio.IncluirAluno" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <title>Incluir aluno</title>
    <%: Styles.Render("~/Content/css") %>
</head>
<body>
    <form runat="server">
        <h1>Incluir aluno</h1>
        <asp:FormView ID="addAlunoForm" runat="server" ItemType="Escola_Lanvevio.Lanvevio.Models.Aluno"
            InsertMethod="addAlunoForm_InsertItem" DefaultMode="Insert" OnItemInserted="addAlunoForm_ItemInserted">
            <InsertItemTemplate>
                <asp:ValidationSummary runat="server" ShowModelStateErrors="true" />
                <p>Nome: <asp:DynamicControl runat="server" DataField="Nome" Mode="Insert" UIHint="Url_EditField" /></p>
                <p>Sobrenome: <asp:DynamicControl runat="server" DataField="Sobrenome" Mode="Insert" UIHint="Url_EditField" /></p>
                <p>Ano: <asp:DynamicControl runat="server" DataField="Ano" Mode="Insert" UIHint="Url_EditField" /></p>
                <asp:Button runat="server" Text="Incluir" CommandName="Insert" />
                <asp:Button runat="server" Text="Cancelar" CausesValidation="false" OnClick="cancelButton_Click" />
            </InsertItemTemplate>
        </asp:FormView>
    </form>
</body>
</html>
