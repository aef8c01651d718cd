' Stand-in for the maker's pRoMiSeLanguage library: reads a page's texts from the language XML file.
Namespace pRoMiSeLanguage

    Public Class Language_Data
        Public LangText As String
    End Class

    Public Module pRoMiSeLanguage
        ' Texts fromID to toID (numbered from 1; -1: up to the last) of page pageID in language langID.
        Public Function ListLangInfo(ByVal pageID As Integer, ByVal fromID As Integer, ByVal toID As Integer, ByVal langID As Integer, ByVal path As String) As List(Of Language_Data)
            Dim doc As New Xml.XmlDocument
            doc.Load(path)
            Dim nodes As Xml.XmlNodeList = doc.SelectNodes("//Page[@ID=" & pageID & " and @Lang=" & langID & "]/T")
            Dim list As New List(Of Language_Data)
            For i As Integer = fromID - 1 To If(toID = -1, nodes.Count, toID) - 1
                list.Add(New Language_Data With {.LangText = nodes(i).InnerText})
            Next
            Return list
        End Function
    End Module

End Namespace
