''' <summary>
''' SetUICulture and SetTelerikCulture, called as page_PreInit calls them, on a request with an Accept-Language header.
''' </summary>
Public Class CultureTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these capture the runner thread's cultures
    ''' before every test and Dispose puts them back afterwards.
    ''' </summary>
    Private ReadOnly uiCulture As CultureInfo = Thread.CurrentThread.CurrentUICulture
    Private ReadOnly culture As CultureInfo = Thread.CurrentThread.CurrentCulture

    Private Class LanguageRequest
        Inherits SimpleWorkerRequest

        Private ReadOnly language As String

        Public Sub New(ByVal language As String)
            MyBase.New("/", "/", "AccountInformation.aspx", "", New IO.StringWriter())
            Me.language = language
        End Sub

        ''' <summary>
        ''' HttpRequest reads Accept-Language through this override, so Request.UserLanguages in
        ''' SetUICulture sees the test's string. Passing Nothing sends no header, and SetUICulture
        ''' then returns early.
        ''' </summary>
        Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
            If index = HeaderAcceptLanguage Then Return language
            Return MyBase.GetKnownRequestHeader(index)
        End Function
    End Class

    Private Sub PreInit(ByVal language As String)
        ' SetUICulture reads the request from HttpContext.Current. The two calls run in page
        ' order: the UI culture is set first, then the formatting culture is copied from it.
        HttpContext.Current = New HttpContext(New LanguageRequest(language))
        SetUICulture()
        SetTelerikCulture()
    End Sub

    <Fact>
    Public Sub PreferredLanguageSetsBothCultures()
        ' UserLanguages is ["de-DE", "de;q=0.9"]. SetUICulture takes the first entry, cuts it at
        ' ";" and trims it, which leaves "de-DE".
        PreInit("de-DE,de;q=0.9")
        Assert.Equal("de-DE", Thread.CurrentThread.CurrentUICulture.Name)
        Assert.Equal("de-DE", Thread.CurrentThread.CurrentCulture.Name)
    End Sub

    <Theory>
    <InlineData("xx-unknown")>
    <InlineData(Nothing)>
    Public Sub UnknownOrMissingLanguageKeepsBothCultures(ByVal language As String)
        ' The cultures start as fr-FR, so a kept culture can be told apart from the runner's own.
        ' CreateSpecificCulture throws CultureNotFoundException for "xx-unknown", and SetUICulture
        ' catches it. SetTelerikCulture then copies fr-FR back.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("fr-FR")
        Thread.CurrentThread.CurrentCulture = New CultureInfo("fr-FR")
        PreInit(language)
        Assert.Equal("fr-FR", Thread.CurrentThread.CurrentUICulture.Name)
        Assert.Equal("fr-FR", Thread.CurrentThread.CurrentCulture.Name)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Thread.CurrentThread.CurrentUICulture = uiCulture
        Thread.CurrentThread.CurrentCulture = culture
        HttpContext.Current = Nothing
    End Sub
End Class
