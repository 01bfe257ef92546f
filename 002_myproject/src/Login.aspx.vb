' Passes the incoming ReturnUrl on to the registration link, URL-encoded so it stays one query
' value.
Imports System
Imports System.Web
Imports System.Web.UI

Public Class Login
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RegisterHyperLink.NavigateUrl = "Register.aspx?ReturnUrl=" + HttpUtility.UrlEncode(Request.QueryString("ReturnUrl"))
    End Sub

End Class
