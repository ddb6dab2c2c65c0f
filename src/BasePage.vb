Namespace MinoLix.Web.UI

    ' The site's base page: the User Settings page uses only what System.Web.UI.Page gives.
    Public Class BasePage
        Inherits System.Web.UI.Page
    End Class

End Namespace
