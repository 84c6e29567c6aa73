<%@ Application Language="vb" CodeBehind="Global.asax.vb" Inherits="Escola_Lanvevio.Global_asax" %>
