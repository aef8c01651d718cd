Imports Microsoft.VisualBasic
Imports System.Security.Cryptography
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports POSMySQL.POSControl
Imports POSInventoryPOROModule
Imports ClsWebInventory
Imports pRoMiSeLanguage
Imports pRoMiSeLanguage.pRoMiSeLanguage
Imports System.Web.UI
Imports System.Web.UI.WebControls


Partial Class DocumentSetting_DocumentTemplateSetting
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Code-behind for a page that lists each document type with its maximum template-code length
    ''' and links to an edit page for it. Page_Load checks that the user is signed in, reads the
    ''' language, staff and role IDs from the query string, and opens the database connection kept
    ''' in objCnn. It then loads the language texts and, on the first request only, builds the table
    ''' rows. Page_Unload closes the connection. The IDs are carried on to the edit page in pms_url.
    ''' </summary>
    Dim objDB As New POSMySQL.POSControl.CDBUtil
    Dim objCnn As New MySql.Data.MySqlClient.MySqlConnection
    Dim xUtilsFunc As New POSMySQL.POSControl.UtilityFunction
    Dim formatObject As New POSMySQL.POSControl.FormatClass
    Dim objInv As POSInventoryPOROModule.POSInventoryPOROModule
    Dim InvC As System.Globalization.CultureInfo

    Dim ListLangData As New List(Of Language_Data)
    Dim langID As Integer = 1
    Dim staffID As Integer = 2
    Dim staffRoleID As Integer = 2
    Dim pms_url As String = ""

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If User.Identity.IsAuthenticated() Then
            objCnn = objDB.EstablishConnection()

            ' Each ID must be present and numeric. Otherwise the user is sent to logout, and
            ' Response.Redirect ends the request there, so the default values of 1 and 2 never
            ' reach later code.
            If Not (Request.QueryString("LangID") Is Nothing) And IsNumeric(Request.QueryString("LangID")) Then
                langID = CInt(Request.QueryString("LangID"))
            Else
                Response.Redirect("../logout.aspx")
            End If

            If Not (Request.QueryString("StaffID") Is Nothing) And IsNumeric(Request.QueryString("StaffID")) Then
                staffID = CInt(Request.QueryString("StaffID"))
            Else
                Response.Redirect("../logout.aspx")
            End If

            If Not (Request.QueryString("StaffRoleID") Is Nothing) And IsNumeric(Request.QueryString("StaffRoleID")) Then
                staffRoleID = CInt(Request.QueryString("StaffRoleID"))
            Else
                Response.Redirect("../logout.aspx")
            End If

            ' Starts with "&" so that it can be appended to a URL that already has parameters.
            ' InvenID is not checked, only URL-encoded and passed on.
            pms_url = "&LangID=" & langID & "&StaffID=" & staffID & "&StaffRoleID=" & staffRoleID & "&InvenID=" & System.Web.HttpUtility.UrlEncode(Request.QueryString("InvenID"))

            ' SetLanguage has to run before the table is built, because
            ' LoadCurrentDocumentTemplateSetting reads ListLangData for the "Edit" link text.
            SetLanguage()
            xUtilsFunc.FormatParam(formatObject, langID, objCnn)

            InvC = New System.Globalization.CultureInfo("en-US")

            ' Rows are built on the first request only, not again on postbacks.
            If Not Page.IsPostBack Then
                LoadCurrentDocumentTemplateSetting()
            End If
        Else
            Response.Redirect("../logout.aspx")
        End If
    End Sub

    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Unload
        ' This also runs for signed-out users, whose connection is the one created in the field
        ' declaration and was never opened.
        objCnn.Close()
    End Sub

    Public Sub LoadCurrentDocumentTemplateSetting()
        Dim arrList As List(Of DocumentTemplateSetting_Data) = Documents.GetDocumentTemplateSetting(objDB, objCnn, langID)

        Dim strBuild As New System.Text.StringBuilder
        ' One row per record. The first cell is left empty, and the type name is HTML-encoded
        ' before it goes into the markup.
        For i As Integer = 0 To arrList.Count - 1
            strBuild.Append("<tr>")
            strBuild.Append("<td></td>")
            strBuild.Append("<td style=""text-align:left;"">" & System.Web.HttpUtility.HtmlEncode(arrList(i).DocumentTypeName) & "</td>")
            strBuild.Append("<td style=""text-align:center;"">" & arrList(i).MaxLenTemplatecode & "</td>")
            ' The whole URL is attribute-encoded, so characters such as "&" become entities inside
            ' href.
            Dim editLink As String = "<a href=""" & System.Web.HttpUtility.HtmlAttributeEncode("DocumentTemplateSetting_Edit.aspx?EditDocumentTypeID=" & arrList(i).DocumentTypeID & "&" & pms_url) & """>" & InventoryUtil.GetLangText(ListLangData, 4, "Edit") & "</a>"
            strBuild.Append("<td style=""text-align:center;"">" & editLink & "</td>")
            strBuild.Append("</tr>")
        Next
        trDetail.Text = strBuild.ToString
    End Sub

    Public Sub SetLanguage()
        Try
            Dim langFileName As String = "Language02.xml"
            ' Builds the path as the application root plus \Resources\Language02.xml.
            Dim strLangPath As String = Request.PhysicalApplicationPath
            strLangPath = strLangPath & "\Resources\"
            strLangPath = strLangPath & langFileName
            ' Any failure here or in the label assignments below is caught and ignored, so the
            ' page still renders with whatever texts were already set.
            ListLangData = ListLangInfo(10020, 1, -1, langID, strLangPath)

            lblHeader.Text = InventoryUtil.GetLangText(ListLangData, 0, "Document Template Setting")
            cmdNewTemplateType.InnerText = InventoryUtil.GetLangText(ListLangData, 1, "New Template Type")
            lblDocumentType.Text = InventoryUtil.GetLangText(ListLangData, 2, "DocumentType")
            lblMaxCode.Text = InventoryUtil.GetLangText(ListLangData, 3, "Max Length for Code")
            lblEdit.Text = InventoryUtil.GetLangText(ListLangData, 4, "Edit")
        Catch ex As Exception

        End Try
    End Sub

    Protected Sub cmdNewTemplateType_ServerClick(sender As Object, e As EventArgs) Handles cmdNewTemplateType.ServerClick
        ' An EditDocumentTypeID of 0 opens the edit page for a new template type rather than an
        ' existing one.
        Response.Redirect("DocumentTemplateSetting_Edit.aspx?EditDocumentTypeID=0&" & pms_url)
    End Sub
End Class
