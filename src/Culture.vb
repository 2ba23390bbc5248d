''' <summary>
''' The culture of each request, set before any control reads it.
''' </summary>
Public Module Culture

    ''' <summary>
    ''' Sets the thread's UI culture to the visitor's first preferred language; keeps it when the request names none, or no culture.
    ''' </summary>
    Public Sub SetUICulture()
        Dim languages As String() = System.Web.HttpContext.Current.Request.UserLanguages
        If languages Is Nothing OrElse languages.Length = 0 Then Return
        Try
            System.Threading.Thread.CurrentThread.CurrentUICulture = System.Globalization.CultureInfo.CreateSpecificCulture(languages(0).Split(";"c)(0).Trim())
        Catch ex As System.Globalization.CultureNotFoundException
        End Try
    End Sub

    ''' <summary>
    ''' The Telerik controls format dates and numbers with the thread's culture: it follows the UI culture.
    ''' </summary>
    Public Sub SetTelerikCulture()
        System.Threading.Thread.CurrentThread.CurrentCulture = System.Threading.Thread.CurrentThread.CurrentUICulture
    End Sub

End Module
