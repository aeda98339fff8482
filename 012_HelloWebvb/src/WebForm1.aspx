<%@ Page AutoEventWireup="false" Inherits="HelloWeb_vb.WebForm1" %>
<html>
<head><title>Log in</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    <p>
      <asp:Label id="Label1" runat="server">User Name (e-mail)</asp:Label>
      <asp:TextBox id="UserName" runat="server" />
      <asp:RequiredFieldValidator id="RequiredFieldValidator1" runat="server" ControlToValidate="UserName"
        ErrorMessage="User Name is required">*</asp:RequiredFieldValidator>
      <asp:RegularExpressionValidator id="RegularExpressionValidator1" runat="server" ControlToValidate="UserName"
        ValidationExpression="\w+([-+.']\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
        ErrorMessage="User Name must be an e-mail address">*</asp:RegularExpressionValidator>
    </p>
    <p>
      <asp:Label id="Label2" runat="server">Password</asp:Label>
      <asp:TextBox id="Password" runat="server" TextMode="Password" />
      <asp:RequiredFieldValidator id="RequiredFieldValidator2" runat="server" ControlToValidate="Password"
        ErrorMessage="Password is required">*</asp:RequiredFieldValidator>
    </p>
    <p>
      Password again
      <asp:TextBox id="Password2" runat="server" TextMode="Password" />
      <asp:CompareValidator id="CompareValidator1" runat="server" ControlToValidate="Password2" ControlToCompare="Password"
        ErrorMessage="The passwords do not match">*</asp:CompareValidator>
    </p>
    <asp:Button id="LogIn" runat="server" Text="Log In" />
    <asp:ValidationSummary id="ValidationSummary1" runat="server" />
  </form>
</body>
</html>
