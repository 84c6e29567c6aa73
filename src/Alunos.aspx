<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Alunos.aspx.vb" Inherits="Escola_Lanvevio.Alunos" %>

<!DOCTYPE html>
<html>
<head runat="server">
    <title>Alunos</title>
    <%: Styles.Render("~/Content/css") %>
</head>
<body>
    <h1>Alunos</h1>
    <asp:GridView ID="alunosGrid" runat="server" />
    <p><a href="IncluirAluno.aspx">Incluir aluno</a></p>
</body>
</html>
