' The User Settings page over HTTP, against the site that site.sh started from stubs/users.txt:
' jane's settings stay, john changes his question, mary her password.
Public Class ProfilePageTests

    <Fact>
    Public Sub SignedOutVisitorIsSentToSignIn()
        Dim visitor As New Browser()
        ' HttpClient follows the redirect, so Address is where the request finally lands; the
        ' sign-in field's name shows that the sign-in page itself was rendered there.
        visitor.Open("profile.aspx")
        Assert.Equal("/CydeTec/default.aspx", visitor.Address.AbsolutePath)
        Assert.Contains("Login1$UserName", visitor.Page)
    End Sub

    <Fact>
    Public Sub SignedInUserSeesTitleAndOwnQuestion()
        Dim jane As New Browser()
        ' SignIn returns the path that the sign-in post lands on: profile.aspx after a good
        ' password, and the sign-in page again after a bad one, as the last lines of the password
        ' test rely on.
        Assert.Equal("/profile.aspx", jane.SignIn("jane@example.com", "Jane#2024"))
        Assert.Matches("<title>\s*CydeTec - User Settings\s*</title>", jane.Page)
        Assert.Equal("What is your favorite color?", jane.SelectedQuestion())
    End Sub

    <Fact>
    Public Sub QuestionChangeWithRightPasswordIsStored()
        Dim john As New Browser()
        john.SignIn("john@example.com", "John#2024")
        ' Post finds each short name as the end of a field name in the current page and posts back
        ' to that page's address, so these names must match the endings of the controls' names in
        ' profile.aspx.
        john.Post("ddlQuesion", "What is your mother's maiden name?", "txtAnswer", "Smith", "txtPass1", "John#2024", "btnYesQuestion", "Yes")
        Assert.Contains("class=""normalText"">Update Successful!<", john.Page)
        ' A fresh request shows what the store now holds rather than the values just posted.
        john.Open("profile.aspx")
        Assert.Equal("What is your mother's maiden name?", john.SelectedQuestion())
    End Sub

    <Fact>
    Public Sub QuestionChangeWithWrongPasswordIsRefused()
        Dim jane As New Browser()
        jane.SignIn("jane@example.com", "Jane#2024")
        jane.Post("ddlQuesion", "In what city were you born?", "txtAnswer", "Paris", "txtPass1", "Wrong#2024", "btnYesQuestion", "Yes")
        Assert.Contains("class=""errorText"">There was a error saving your new security question", jane.Page)
        ' jane's question must still be the one the sign-in test expects, since that test and this
        ' one share the store.
        jane.Open("profile.aspx")
        Assert.Equal("What is your favorite color?", jane.SelectedQuestion())
    End Sub

    <Fact>
    Public Sub PasswordChangeShowsSuccessMailsUserAndTakesEffect()
        Dim mary As New Browser()
        mary.SignIn("mary@example.com", "Mary#2024")
        mary.ChangePassword("Mary#2024", "Fresh#2025")
        Assert.Contains("Your password has been changed.", mary.Page)
        Assert.DoesNotContain("$CurrentPassword", mary.Page)
        ' MAIL_LOG names the file that holds the mail the site sent; the test checks the headers,
        ' the message text, and that the new password does not appear in it.
        Dim mail As String = File.ReadAllText(Environment.GetEnvironmentVariable("MAIL_LOG"))
        Assert.Matches("From: ""CydeTec Fulfillment Center"" <fulfillment@example.com>\s+To: ""Mary Jones"" <mary@example.com>\s+" &
                       "Subject: CydeTec Fulfillment Center - Password Information[\s\S]+account mary@example.com has been changed", mail)
        Assert.DoesNotContain("Fresh#2025", mail)
        ' New browsers carry no sign-in cookie, so the new password alone signs in, and the old
        ' one leaves the visitor on the sign-in page.
        Assert.Equal("/profile.aspx", New Browser().SignIn("mary@example.com", "Fresh#2025"))
        Assert.Equal("/CydeTec/default.aspx", New Browser().SignIn("mary@example.com", "Mary#2024"))
    End Sub

    <Fact>
    Public Sub PasswordChangeWithWrongCurrentOrShortNewPasswordIsRefused()
        Dim jane As New Browser()
        jane.SignIn("jane@example.com", "Jane#2024")
        jane.ChangePassword("Wrong#2024", "Fresh#2025")
        Assert.Contains("class=""errorText"">Please recheck your information and try again.<", jane.Page)
        ' Jane#1 has 6 characters, one under the provider's minimum of 7; the page is expected to
        ' show the same error text as for a wrong current password.
        jane.ChangePassword("Jane#2024", "Jane#1")
        Assert.Contains("class=""errorText"">Please recheck your information and try again.<", jane.Page)
    End Sub

End Class
