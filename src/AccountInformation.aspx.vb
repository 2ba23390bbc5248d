' During PreInit, before any controls initialize, the page calls SetUICulture and then
' SetTelerikCulture, in that order.
Partial Public Class admin_passwordresetportal_privilegedaccounts_accountinformation
    Inherits System.Web.UI.Page

    Protected Sub page_PreInit(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PreInit
        SetUICulture()

        SetTelerikCulture()

    End Sub
End Class
