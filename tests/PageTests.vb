''' <summary>
''' AccountInformation.aspx on the running site, as ./test starts it.
''' </summary>
Public Class PageTests
    ''' <summary>
    ''' This address is also the base for resolving asset paths in StylesheetIconAndScriptsLoad.
    ''' </summary>
    Private Shared ReadOnly page As New Uri("http://127.0.0.1:8080/AccountInformation.aspx")
    Private ReadOnly client As New HttpClient()

    ''' <summary>
    ''' It blocks on Result and fails the test on any status other than 200 before reading the body.
    ''' </summary>
    Private Function GetPage() As String
        Dim response = client.GetAsync(page).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>
    ''' It needs the id attribute to be followed directly by value. When nothing matches, the failed
    ''' group's Value is an empty string.
    ''' </summary>
    Private Shared Function Field(ByVal html As String, ByVal name As String) As String
        Return Regex.Match(html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value
    End Function

    ''' <summary>
    ''' It posts the fields that __doPostBack would send. __EVENTTARGET names CloseButton so the
    ''' server raises that control's event.
    ''' </summary>
    Private Function PostClose(ByVal viewState As String, ByVal eventValidation As String) As HttpResponseMessage
        Return client.PostAsync(page, New FormUrlEncodedContent(New Dictionary(Of String, String) From {
            {"__VIEWSTATE", viewState}, {"__EVENTVALIDATION", eventValidation},
            {"__EVENTTARGET", "CloseButton"}, {"__EVENTARGUMENT", ""}})).Result
    End Function

    <Fact>
    Public Sub PageShowsTitleAndCloseLink()
        Dim html = GetPage()
        Assert.Contains("Privileged Account Information", html)
        ' Only the anchor's opening tag is checked. &#39; is the HTML-encoded single quote in the
        ' rendered postback call.
        Dim link = Regex.Match(html, "<a id=""CloseButton""[^>]*>").Value
        Assert.Contains("Close_Window();", link)
        Assert.Contains("__doPostBack(&#39;CloseButton&#39;", link)
    End Sub

    <Fact>
    Public Sub StylesheetIconAndScriptsLoad()
        ' It matches rooted or relative paths under the three folders. Exactly four must appear,
        ' and each is fetched relative to the page.
        Dim addresses = Regex.Matches(GetPage(), "(?:href|src)=""(/?(?:App_Themes|images|App_JScript)/[^""]+)""")
        Assert.Equal(4, addresses.Count)
        For Each address As Match In addresses
            Assert.Equal(HttpStatusCode.OK, client.GetAsync(New Uri(page, address.Groups(1).Value)).Result.StatusCode)
        Next
    End Sub

    <Fact>
    Public Sub CloseTakesOnlyThePagesOwnViewState()
        Dim html = GetPage()
        Dim viewState = Field(html, "__VIEWSTATE")
        Dim eventValidation = Field(html, "__EVENTVALIDATION")
        Dim response = PostClose(viewState, eventValidation)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Contains("Privileged Account Information", response.Content.ReadAsStringAsync().Result)
        ' It changes the character at index 10 to B if it is A, otherwise to A, so exactly one
        ' character differs. The view state must be at least eleven characters long.
        Dim tampered = viewState.Substring(0, 10) & If(viewState(10) = "A"c, "B", "A") & viewState.Substring(11)
        Assert.Equal(HttpStatusCode.InternalServerError, PostClose(tampered, eventValidation).StatusCode)
    End Sub
End Class
