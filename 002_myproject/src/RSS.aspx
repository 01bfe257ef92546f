<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="RSS.aspx.vb" Inherits="myproject.RSS" %>
