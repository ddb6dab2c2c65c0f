' A visitor of the site that site.sh started, posting its pages back as a browser does.
Public Class Browser
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri("http://127.0.0.1:8080/")}
    Public Address As Uri
    Public Page As String

    Public Sub Open(ByVal path As String)
        Take(Client.GetAsync(path).Result)
    End Sub

    ' Posts the page back with its hidden fields and the given pairs, each field named by the end of its name.
    Public Sub Post(ByVal ParamArray pairs As String())
        Dim form As New Dictionary(Of String, String)
        For Each field As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        For i As Integer = 0 To pairs.Length - 1 Step 2
            form(Regex.Match(Page, "name=""([^""]*" & Regex.Escape(pairs(i)) & ")""").Groups(1).Value) = pairs(i + 1)
        Next
        Take(Client.PostAsync(Address, New FormUrlEncodedContent(form)).Result)
    End Sub

    ' Signs in on the sign-in page; the path of the page that follows.
    Public Function SignIn(ByVal user As String, ByVal password As String) As String
        Open("CydeTec/default.aspx")
        Post("$UserName", user, "$Password", password, "$LoginButton", "Log In")
        Return Address.AbsolutePath
    End Function

    Public Sub ChangePassword(ByVal current As String, ByVal newPassword As String)
        Post("$CurrentPassword", current, "$NewPassword", newPassword, "$ConfirmNewPassword", newPassword, "$ChangePasswordPushButton", "Change Password")
    End Sub

    Public Function SelectedQuestion() As String
        Return WebUtility.HtmlDecode(Regex.Match(Page, "<option selected=""selected"" value=""([^""]*)""").Groups(1).Value)
    End Function

    Private Sub Take(ByVal response As HttpResponseMessage)
        Address = response.RequestMessage.RequestUri
        Page = response.Content.ReadAsStringAsync().Result
    End Sub
End Class
