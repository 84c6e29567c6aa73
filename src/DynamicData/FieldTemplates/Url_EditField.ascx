<%@ Control Language="vb" AutoEventWireup="true" CodeBehind="Url_EditField.ascx.vb" Inherits="Escola_Lanvevio.Url_EditField" %>

<asp:TextBox ID="TextBox1" runat="server" Text='<%# FieldValueEditString %>' />
<asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="TextBox1" Display="Static" Enabled="false" />
<asp:RegularExpressionValidator ID="RegularExpressionValidator1" runat="server" ControlToValidate="TextBox1" Display="Static" Enabled="false" />
<asp:DynamicValidator ID="DynamicValidator1" runat="server" ControlToValidate="TextBox1" Display="Static" />
