<%@ Page Language="C#" %>
<html>
<head runat="server"><title>Sign in</title></head>
<body>
    <form runat="server">
        <asp:Login ID="Login1" runat="server" DestinationPageUrl="~/profile.aspx" />
    </form>
</body>
</html>
