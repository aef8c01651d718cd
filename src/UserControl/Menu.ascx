<%@ Control Language="C#" AutoEventWireup="false" Inherits="UserControl_Menu" %>
