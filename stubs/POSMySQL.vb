' Stand-in for the maker's POSMySQL library: only the members this page calls.
Namespace POSMySQL.POSControl

    Public Class CDBUtil
        Public Function EstablishConnection() As MySqlConnection
            Dim cnn As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("pos").ConnectionString)
            cnn.Open()
            Return cnn
        End Function

        Public Function List(ByVal cmd As MySqlCommand) As DataTable
            Dim table As New DataTable
            Call New MySqlDataAdapter(cmd).Fill(table)
            Return table
        End Function
    End Class

    Public Class UtilityFunction
        Public Sub FormatParam(ByVal formatObject As FormatClass, ByVal langID As Integer, ByVal objCnn As MySqlConnection)
        End Sub
    End Class

    Public Class FormatClass
    End Class

End Namespace

' Stand-in for the maker's inventory module: the page only declares one.
Namespace POSInventoryPOROModule
    Public Class POSInventoryPOROModule
    End Class
End Namespace
