' Requests the running site on 127.0.0.1:8080 (see run.sh) as a browser does.
Public Class PageTests

    ''' <summary>
    ''' Redirects are not followed, so a test can check the Found status and Location header itself.
    ''' Relative page names resolve under the admin folder.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False}) With {.BaseAddress = New Uri("http://127.0.0.1:8080/admin/")}

    Private Shared Function [Get](url As String) As HttpResponseMessage
        ' Blocks on Result so each test runs synchronously.
        Return Client.GetAsync(url).Result
    End Function

    ''' <summary>
    ''' fields alternates names and values, so a repeated name such as key_m posts several values.
    ''' </summary>
    Private Shared Function Post(url As String, ParamArray fields As String()) As HttpResponseMessage
        Dim form As New List(Of KeyValuePair(Of String, String))
        For i As Integer = 0 To fields.Length - 1 Step 2
            form.Add(New KeyValuePair(Of String, String)(fields(i), fields(i + 1)))
        Next
        Return Client.PostAsync(url, New FormUrlEncodedContent(form)).Result
    End Function

    Private Shared Sub AssertReturnsTo(page As String, response As HttpResponseMessage)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        ' Only the end of the Location is compared, so the host part does not matter.
        Assert.EndsWith("/admin/" & page, response.Headers.Location.ToString())
    End Sub

    <Fact>
    Public Sub DeleteConfirmsAndDeletesTheSelectedRecords()
        Const page As String = "CompanyAwardsDictionarydelete.aspx"
        ' A post without a_delete only shows the two selected records. The checks expect their
        ' titles and hidden key_m inputs, and the unselected record's title must be absent.
        Dim html As String = Post(page, "key_m", "1,2", "key_m", "2,1").Content.ReadAsStringAsync().Result
        Assert.Contains("Meilleur employeur", html)
        Assert.Contains("Green Office", html)
        Assert.DoesNotContain("Best Employer", html)
        Assert.Contains("name=""key_m"" id=""key_m"" value=""1,2""", html)
        Assert.Contains("name=""key_m"" id=""key_m"" value=""2,1""", html)
        ' The second post deletes both keys. Each is then requested by query string and expected
        ' to send the browser back to the list, while the unselected key 1,1 still shows.
        AssertReturnsTo("CompanyAwardsDictionarylist.aspx", Post(page, "a_delete", "D", "key_m", "1,2", "key_m", "2,1"))
        AssertReturnsTo("CompanyAwardsDictionarylist.aspx", [Get](page & "?AwardsID=1&LanguageID=2"))
        AssertReturnsTo("CompanyAwardsDictionarylist.aspx", [Get](page & "?AwardsID=2&LanguageID=1"))
        Assert.Contains("Best Employer", [Get](page & "?AwardsID=1&LanguageID=1").Content.ReadAsStringAsync().Result)
    End Sub

    <Fact>
    Public Sub DeleteOfAKeyThatMatchesNoRowReturnsToTheList()
        ' Uses the query-string path of Page_Main, with no posted key_m values.
        AssertReturnsTo("CompanyAwardsDictionarylist.aspx", [Get]("CompanyAwardsDictionarydelete.aspx?AwardsID=99&LanguageID=1"))
    End Sub

    <Fact>
    Public Sub ViewShowsTheRecordWithItsLinks()
        ' Checks one field's view value, both date fields in the yyyy/MM/dd form, the edit and
        ' delete links built from the record's keys, and the client form object named after the
        ' page object.
        Dim html As String = [Get]("Company_AboutDictionaryview.aspx?AboutID=1&LanguageID=1").Content.ReadAsStringAsync().Result
        Assert.Contains("<div>We build bridges.</div>", html)
        Assert.Contains("<div>2024/03/05</div>", html)
        Assert.Contains("<div>2025/01/31</div>", html)
        Assert.Contains("href=""Company_AboutDictionaryedit.aspx?AboutID=1&LanguageID=1""", html)
        Assert.Contains("href=""Company_AboutDictionarydelete.aspx?AboutID=1&LanguageID=1""", html)
        Assert.Contains("new ew_Form(""Company_AboutDictionary_view"")", html)
    End Sub

    <Fact>
    Public Sub ViewOfAKeyThatMatchesNoRecordReturnsToTheList()
        ' LanguageID 9 matches no row, so the view's Page_Main redirects before anything is
        ' rendered.
        AssertReturnsTo("Company_AboutDictionarylist.aspx", [Get]("Company_AboutDictionaryview.aspx?AboutID=1&LanguageID=9"))
    End Sub

    <Fact>
    Public Sub PrinterFriendlyViewLeavesOutTheLinks()
        ' With export=print the action links, the back-to-list link and both script blocks are
        ' left out, while field values are still written. The ew_Form check includes the quote so
        ' the master page's function definition, ew_Form(id), does not match.
        Dim html As String = [Get]("Company_AboutDictionaryview.aspx?AboutID=1&LanguageID=1&export=print").Content.ReadAsStringAsync().Result
        Assert.Contains("<div>About us</div>", html)
        Assert.DoesNotContain("href=", html)
        Assert.DoesNotContain("ew_Form(""", html)
    End Sub

End Class
