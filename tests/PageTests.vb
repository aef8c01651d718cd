' Tests through the site that ./start.sh serves, with tests/data.sql.
Public Class PageTests
    ''' <summary>
    ''' One client shared by all tests and signed in once when the class loads, so its handler's
    ''' cookies carry the sign-in into every request.
    ''' </summary>
    Shared ReadOnly Signed As HttpClient = Client(True)

    Private Shared Function Client(ByVal signIn As Boolean) As HttpClient
        ' Redirects are not followed, so each test can read a redirect response's Location header
        ' itself.
        Dim c As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}
        If signIn Then c.GetAsync("login.aspx?UserName=admin&Password=admin&ReturnUrl=x").Wait()
        Return c
    End Function

    Private Shared Function Url(ByVal langID As String) As String
        Return "DocumentTemplateSetting.aspx?LangID=" & langID & "&StaffID=5&StaffRoleID=3&InvenID=7"
    End Function

    <Fact>
    Public Sub ListsTheRowsOfTheLanguage()
        Dim html As String = Signed.GetStringAsync(Url(1)).Result
        ' Text containing &, < and > must appear HTML-encoded, followed by a centred cell holding
        ' 12.
        Assert.Contains(">Tom &amp; Jerry &lt;b&gt;</td><td style=""text-align:center;"">12<", html)
        Assert.Contains("""DocumentTemplateSetting_Edit.aspx?EditDocumentTypeID=2&amp;&amp;LangID=1&amp;StaffID=5&amp;StaffRoleID=3&amp;InvenID=7"">Edit<", html)
        ' Thai text must not show up when language 1 is listed.
        Assert.DoesNotContain("ใบสั่งซื้อ", html)
    End Sub

    <Fact>
    Public Sub LabelsFromTheLanguageFileElseDefaults()
        Dim thai As String = Signed.GetStringAsync(Url(2)).Result
        Assert.Contains("""lblHeader"">ตั้งค่าแม่แบบเอกสาร<", thai)
        Assert.Contains("""lblEdit"">แก้ไข<", thai)
        ' For language 1 the English default text must show.
        Assert.Contains("""lblMaxCode"">Max Length for Code<", Signed.GetStringAsync(Url(1)).Result)
    End Sub

    <Fact>
    Public Sub NewTemplateTypeRedirectsToEdit()
        Dim html As String = Signed.GetStringAsync(Url(1)).Result
        ' Copies the hidden ASP.NET fields starting with __ so the postback is accepted; setting
        ' __EVENTTARGET then makes it act as a click on cmdNewTemplateType.
        Dim form = Text.RegularExpressions.Regex.Matches(html, "name=""(__\w+)"" id=""\w+"" value=""([^""]*)""").ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
        form("__EVENTTARGET") = "cmdNewTemplateType"
        ' A new type opens the edit page with EditDocumentTypeID=0 and the query values carried
        ' over unchanged.
        Assert.Equal("/DocumentTemplateSetting_Edit.aspx?EditDocumentTypeID=0&&LangID=1&StaffID=5&StaffRoleID=3&InvenID=7",
                     Signed.PostAsync(Url(1), New FormUrlEncodedContent(form)).Result.Headers.Location.OriginalString)
    End Sub

    <Fact>
    Public Sub RedirectsToLogout()
        ' Each must redirect to logout: not signed in, LangID=x, no StaffID, and StaffRoleID=a,
        ' the only 3 in the query.
        For Each response As HttpResponseMessage In {Client(False).GetAsync(Url(1)).Result, Signed.GetAsync(Url("x")).Result,
                Signed.GetAsync(Url(1).Replace("StaffID=5", "")).Result, Signed.GetAsync(Url(1).Replace("3", "a")).Result}
            Assert.Equal("/logout.aspx", response.Headers.Location.OriginalString)
        Next
    End Sub
End Class
