Imports System.Configuration
Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Net.Mail

Partial Public Class CydeTec_User_Profile
    Inherits MinoLix.Web.UI.BasePage
    Implements System.Web.SessionState.IRequiresSessionState


    ''' <summary>
    ''' Gives the request's profile as ProfileCommon so that UserName, FirstName and LastName can be
    ''' read directly. The Load handler, btnYes_Command and SendingMail all look up the member
    ''' through its UserName.
    ''' </summary>
    Protected ReadOnly Property Profile() As ProfileCommon
        Get
            Return Context.Profile
        End Get
    End Property

    Protected ReadOnly Property ApplicationInstance() As HttpApplication
        Get
            Return Context.ApplicationInstance
        End Get
    End Property

    ''' <summary>
    ''' Signs out and redirects any unauthenticated request before the page touches Membership, so
    ''' Profile.UserName is only used for a signed-in user.
    ''' </summary>
    Protected Sub Obsalia_User_Profile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Request.IsAuthenticated Then
            Page.Title = ConfigurationManager.AppSettings("CydeTecWebSiteName") + "User Settings"
            ' Runs only on the first GET, so that a postback keeps the question the user picked
            ' instead of resetting it to the stored one.
            If Not IsPostBack Then
                Dim clsMemUser As MembershipUser = Membership.GetUser(Profile.UserName)
                ddlQuesion.SelectedValue = clsMemUser.PasswordQuestion
            End If
        Else
            FormsAuthentication.SignOut()
            HttpContext.Current.Response.Redirect("~/CydeTec/default.aspx")
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the confirm button's CommandArgument. The sender is not used, and an argument
    ''' with no matching Case does nothing.
    ''' </summary>
    Protected Sub btnYes_Command(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.CommandEventArgs)
        ' This event handles when the user selects the yes button on the "are you sure you want to update your ..."  
        Select Case e.CommandArgument
            ' No action is taken for this argument.
            Case "UpdateProfile"

            Case "UpdateQuestion"
                ' This code handles the update or the question and response

                Dim clsUser As MembershipUser = Membership.GetUser(Profile.UserName)
                Dim lblReturn As Label = Panel2.FindControl("lblQuestionReturn")
                ' The current password must validate before the question and answer may change. A
                ' wrong password goes straight to the error branch below.
                If Membership.ValidateUser(User.Identity.Name, txtPass1.Text.Trim) Then
                    Try
                        ' Throwing on a False return sends a refused change into the same Catch as
                        ' provider exceptions, so both show one error message.
                        If Not clsUser.ChangePasswordQuestionAndAnswer(txtPass1.Text.Trim, ddlQuesion.SelectedValue, txtAnswer.Text.Trim) Then Throw New MembershipPasswordException()
                        lblReturn.CssClass = "normalText"
                        lblReturn.Visible = True
                        lblReturn.Text = "Update Successful!"
                    Catch ex As Exception
                        lblReturn.CssClass = "errorText"
                        lblReturn.Visible = True
                        lblReturn.Text = "There was an unexpected error saving your new security question and response.  Please recheck your information and try again."

                    End Try
                Else
                    lblReturn.CssClass = "errorText"
                    lblReturn.Visible = True
                    lblReturn.Text = "There was a error saving your new security question and response.  Please recheck your information and try again."

                End If
            Case "UpdatePassword"
                Dim clsUser As MembershipUser = Membership.GetUser(Profile.UserName)
                Dim bolSuccess As Boolean = False
                Try
                    ' If a provider exception other than ArgumentException occurs, it is not
                    ' caught here and leaves the handler. A False return or a caught
                    ' ArgumentException both lead to the failure message.
                    bolSuccess = clsUser.ChangePassword(ChangePassword1.CurrentPassword, ChangePassword1.NewPassword)
                Catch ex As ArgumentException
                    ' the new password breaks the provider's rules
                End Try
                If bolSuccess Then
                    ' The password was changed by this handler rather than by the control's own
                    ' flow, so the success template is built into the control by hand.
                    ChangePassword1.SuccessTemplate.InstantiateIn(ChangePassword1)
                    ' Mono's ChangePassword shows its form again when it pre-renders: hide the form after that
                    AddHandler ChangePassword1.PreRender, Sub() ChangePassword1.ChangePasswordTemplateContainer.Visible = False
                    Try
                        SendingMail()
                    Catch ex As SmtpException
                        ' the password is changed all the same
                    End Try
                Else
                    ' Uses the FailureText label inside the control's template to show the error,
                    ' so that template must contain a Label with that ID.
                    Dim lblReturn As Label = ChangePassword1.ChangePasswordTemplateContainer.FindControl("FailureText")
                    lblReturn.Visible = True
                    lblReturn.CssClass = "errorText"
                    lblReturn.Text = "Please recheck your information and try again."
                End If
        End Select
    End Sub

    Protected Sub btnShowQuestionPopup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txtPass1.Text = txtPass1.Text.Trim()
    End Sub

    ''' <summary>
    ''' Builds the notice body from ResetPassword.htm, where MailDefinition replaces the "&lt;%
    ''' UserName %&gt;" token. That body is then copied as an HTML alternate view into a separate
    ''' message, whose sender, recipient and subject are set here.
    ''' </summary>
    Protected Sub SendingMail()

        Dim mm As New MailMessage
        Dim md As New MailDefinition
        Dim view As AlternateView
        Dim ctrOwner As New Control
        Dim clsListDictionary As System.Collections.Specialized.ListDictionary

        Dim client As New SmtpClient()
        ' The ContactUsEmail app setting must exist. If it is missing, ToString is called on
        ' Nothing and throws.
        mm.From = New MailAddress(ConfigurationManager.AppSettings("ContactUsEmail").ToString, "CydeTec Fulfillment Center")

        ' Profile.UserName is used as the recipient's email address, so it must be a valid
        ' address.
        mm.To.Add(New MailAddress(Profile.UserName, Profile.FirstName & " " & Profile.LastName))
        mm.Subject = "CydeTec Fulfillment Center - Password Information"
        md.BodyFileName = "~/CydeTec/Email/ResetPassword.htm"
        md.From = ConfigurationManager.AppSettings("ContactUsEmail").ToString
        md.IsBodyHtml = True
        clsListDictionary = New System.Collections.Specialized.ListDictionary
        clsListDictionary.Add("<% UserName %>", Profile.UserName)
        ' st is used only for its merged body. Its own recipient and From settings are ignored,
        ' because mm is the message that is sent.
        Dim st As MailMessage = md.CreateMailMessage(Profile.UserName, clsListDictionary, ctrOwner)
        view = AlternateView.CreateAlternateViewFromString(st.Body, Nothing, "text/html")
        mm.AlternateViews.Add(view)
        ' Finally disposes the client and both messages whether Send succeeds or throws. An
        ' SmtpException still reaches the caller, which catches it.
        Try
            client.Send(mm)
        Finally
            client.Dispose()
            mm.Dispose()
            st.Dispose()
        End Try
    End Sub


End Class
