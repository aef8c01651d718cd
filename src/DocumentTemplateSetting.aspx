<%@ Page Language="C#" AutoEventWireup="false" Inherits="DocumentSetting_DocumentTemplateSetting" %>
<%@ Register TagPrefix="uc" TagName="Menu" Src="UserControl/Menu.ascx" %>
<%@ Register TagPrefix="uc" TagName="Footer" Src="UserControl/Footer.ascx" %>
<html>
<head id="Head1" runat="server"></head>
<body>
<form id="form1" runat="server">
<uc:Menu id="menu" runat="server" />
<h1 id="xHeader" runat="server"><asp:Label id="lblHeader" runat="server" /></h1>
<div id="xButton" runat="server"><button id="cmdNewTemplateType" runat="server" /></div>
<table>
<tr><th></th><th><asp:Label id="lblDocumentType" runat="server" /></th><th><asp:Label id="lblMaxCode" runat="server" /></th><th><asp:Label id="lblEdit" runat="server" /></th></tr>
<asp:Label id="trDetail" runat="server" />
</table>
<div id="responseText" runat="server"><asp:Label id="msgResponse" runat="server" /></div>
<uc:Footer id="Footer1" runat="server" />
</form>
</body>
</html>
