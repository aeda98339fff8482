<%@ Page AutoEventWireup="false" Inherits="firstServiceWebConsumer.WebForm1" %>
<html>
<head><title>Customers from the web service</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    <p><asp:Button id="GetCustomers" runat="server" Text="Get Customers" /></p>
    <p>
      <asp:Label id="Label1" runat="server">Customer ID</asp:Label>
      <asp:TextBox id="CustomerID" runat="server" />
      <asp:Button id="GetCustomer" runat="server" Text="Get Customer" />
    </p>
    <asp:DataGrid id="DataGrid1" runat="server" />
  </form>
</body>
</html>
