Namespace ClsWebInventory

    ''' <summary>
    ''' One DocumentType row, as the document type list uses it: its ID, its name and the maximum
    ''' length of its template code.
    ''' </summary>
    Public Class DocumentTemplateSetting_Data
        Public DocumentTypeID As Integer
        Public DocumentTypeName As String
        Public MaxLenTemplatecode As Integer
    End Class

    Public Class Documents
        Public Shared Function GetDocumentTemplateSetting(ByVal objDB As POSMySQL.POSControl.CDBUtil, ByVal objCnn As MySqlConnection, ByVal langID As Integer) As List(Of DocumentTemplateSetting_Data)
            Dim result As New List(Of DocumentTemplateSetting_Data)
            ' Reads the DocumentType rows of language langID, ordered by DocumentTypeID, with
            ' langID passed as a parameter rather than joined into the SQL text; a NULL column
            ' would fail the conversion into these fields.
            Dim cmd As New MySqlCommand("SELECT * FROM DocumentType WHERE LangID = @LangID ORDER BY DocumentTypeID", objCnn)
            cmd.Parameters.AddWithValue("@LangID", langID)
            For Each row As DataRow In objDB.List(cmd).Rows
                result.Add(New DocumentTemplateSetting_Data With {.DocumentTypeID = row("DocumentTypeID"), .DocumentTypeName = row("DocumentTypeName"), .MaxLenTemplatecode = row("MaxLenTemplateCode")})
            Next
            Return result
        End Function
    End Class

    Public Class InventoryUtil
        Public Shared Function GetLangText(ByVal list As List(Of pRoMiSeLanguage.Language_Data), ByVal index As Integer, ByVal defaultText As String) As String
            ' Falls back to defaultText when index is past the end of list or the text is empty;
            ' in VB a Nothing LangText also equals "", so for a list of 3, index 3 or an empty
            ' entry both give defaultText.
            If index < list.Count AndAlso list(index).LangText <> "" Then Return list(index).LangText
            Return defaultText
        End Function
    End Class

End Namespace
