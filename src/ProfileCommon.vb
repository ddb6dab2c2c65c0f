Namespace MinoLix.Web

    ' The site's user profile: web.config's <profile inherits="..."> makes Context.Profile one of these.
    Public Class ProfileCommon
        Inherits ProfileBase

        Public ReadOnly Property FirstName As String
            Get
                Return GetPropertyValue("FirstName")
            End Get
        End Property

        Public ReadOnly Property LastName As String
            Get
                Return GetPropertyValue("LastName")
            End Get
        End Property
    End Class

End Namespace
