Partial Public Class DocumentSetting_DocumentTemplateSetting

    Protected WithEvents Head1 As Global.System.Web.UI.HtmlControls.HtmlHead
    Protected WithEvents menu As UserControl_Menu
    Protected WithEvents xHeader As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblHeader As Global.System.Web.UI.WebControls.Label
    Protected WithEvents cmdNewTemplateType As Global.System.Web.UI.HtmlControls.HtmlButton
    Protected WithEvents xButton As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents lblDocumentType As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblMaxCode As Global.System.Web.UI.WebControls.Label
    Protected WithEvents lblEdit As Global.System.Web.UI.WebControls.Label
    Protected WithEvents trDetail As Global.System.Web.UI.WebControls.Label
    Protected WithEvents msgResponse As Global.System.Web.UI.WebControls.Label
    Protected WithEvents responseText As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents Footer1 As UserControl_Footer
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

End Class
