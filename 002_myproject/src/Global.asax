<%@ Application Language="vb" CodeBehind="Global.asax.vb" Inherits="myproject.Global_asax" %>
