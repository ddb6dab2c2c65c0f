<%@ Page Language="C#" CodeBehind="profile.aspx.vb" Inherits="CydeTec_User_Profile" %>
<html>
<head runat="server">
  <title>User Settings</title>
  <style>.errorText { color: red; }</style>
</head>
<body>
<form runat="server">
  <asp:ScriptManager ID="ScriptManager1" runat="server" />
  <h2>Change Password</h2>
  <asp:ChangePassword ID="ChangePassword1" runat="server">
    <ChangePasswordTemplate>
      <p>Current password: <asp:TextBox ID="CurrentPassword" runat="server" TextMode="Password" /></p>
      <p>New password: <asp:TextBox ID="NewPassword" runat="server" TextMode="Password" /></p>
      <p>Confirm new password: <asp:TextBox ID="ConfirmNewPassword" runat="server" TextMode="Password" /></p>
      <p><asp:Label ID="FailureText" runat="server" Visible="false" /></p>
      <asp:Button ID="ChangePasswordPushButton" runat="server" Text="Change Password" OnCommand="btnYes_Command" CommandArgument="UpdatePassword" />
    </ChangePasswordTemplate>
    <SuccessTemplate><p class="normalText">Your password has been changed.</p></SuccessTemplate>
  </asp:ChangePassword>
  <asp:UpdatePanel ID="UpdatePanel2" runat="server">
    <ContentTemplate>
      <h2>Security Question</h2>
      <p><asp:Label ID="lblQuestion" runat="server" AssociatedControlID="ddlQuesion" Text="Security question:" />
        <asp:DropDownList ID="ddlQuesion" runat="server">
          <asp:ListItem>What is your favorite color?</asp:ListItem>
          <asp:ListItem>In what city were you born?</asp:ListItem>
          <asp:ListItem>What was the name of your first pet?</asp:ListItem>
          <asp:ListItem>What is your mother's maiden name?</asp:ListItem>
        </asp:DropDownList>
        <asp:RequiredFieldValidator ID="upRequiredFieldValidator3" runat="server" ControlToValidate="ddlQuesion" ValidationGroup="Question" Display="None" ErrorMessage="Please choose a question." />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender7" runat="server" TargetControlID="upRequiredFieldValidator3" /></p>
      <p><asp:Label ID="lblAnswer" runat="server" AssociatedControlID="txtAnswer" Text="Answer:" />
        <asp:TextBox ID="txtAnswer" runat="server" />
        <asp:RequiredFieldValidator ID="upRequiredFieldValidator4" runat="server" ControlToValidate="txtAnswer" ValidationGroup="Question" Display="None" ErrorMessage="Please type the answer." />
        <ajaxToolkit:ValidatorCalloutExtender ID="ValidatorCalloutExtender8" runat="server" TargetControlID="upRequiredFieldValidator4" /></p>
      <p><asp:Label ID="lblPass1" runat="server" AssociatedControlID="txtPass1" Text="Password:" />
        <asp:TextBox ID="txtPass1" runat="server" TextMode="Password" />
        <asp:RequiredFieldValidator ID="valPassword" runat="server" ControlToValidate="txtPass1" ValidationGroup="Question" Display="None" ErrorMessage="Please type your password." />
        <ajaxToolkit:ValidatorCalloutExtender ID="vcePassword" runat="server" TargetControlID="valPassword" />
        <asp:RegularExpressionValidator ID="valPassLength" runat="server" ControlToValidate="txtPass1" ValidationExpression=".{6,}" ValidationGroup="Question" Display="None" ErrorMessage="A password has 6 characters or more." />
        <ajaxToolkit:ValidatorCalloutExtender ID="vcePassLength" runat="server" TargetControlID="valPassLength" /></p>
      <asp:ImageButton ID="btnUpdateQuestion" runat="server" AlternateText="Update" OnClick="btnShowQuestionPopup_Click" />
      <ajaxToolkit:ModalPopupExtender ID="extPopupQuestion" runat="server" TargetControlID="btnUpdateQuestion" PopupControlID="pnlAreYouSureQuestion" CancelControlID="Button3" />
      <asp:Panel ID="Panel2" runat="server"><asp:Label ID="lblQuestionReturn" runat="server" Visible="false" /></asp:Panel>
      <asp:Button ID="btnImSureTriggerQuestion" runat="server" Visible="false" />
      <asp:Panel ID="pnlAreYouSureQuestion" runat="server">
        <table><tr><td id="tcProfilePopUp" runat="server">
          <asp:Label ID="Label2" runat="server" Text="Please confirm" />
          <asp:ImageButton ID="ImageButton2" runat="server" AlternateText="Close" />
          <asp:Image ID="imgProfilePopUp" runat="server" Visible="false" />
        </td></tr></table>
        <p><asp:Label ID="lblQuestionMessage" runat="server" Text="Are you sure you want to update your security question and answer?" /></p>
        <asp:HiddenField ID="hdnCarry" runat="server" />
        <asp:Button ID="btnYesQuestion" runat="server" Text="Yes" OnCommand="btnYes_Command" CommandArgument="UpdateQuestion" ValidationGroup="Question" />
        <asp:Button ID="Button3" runat="server" Text="No" CausesValidation="false" />
      </asp:Panel>
    </ContentTemplate>
  </asp:UpdatePanel>
</form>
</body>
</html>
