<%@ Page AutoEventWireup="false" Inherits="DataAccessWeb_VB.WebForm1" %>
<html>
<head><title>Customers and orders</title></head>
<body>
  <form id="Form1" method="post" runat="server">
    <asp:DropDownList id="DropDownList1" runat="server" AutoPostBack="True" />
    <asp:DataGrid id="DataGrid1" runat="server" AutoGenerateColumns="False">
      <Columns>
        <asp:BoundColumn DataField="OrderID" HeaderText="OrderID" />
        <asp:BoundColumn DataField="CustomerID" HeaderText="CustomerID" />
        <asp:BoundColumn DataField="OrderDate" HeaderText="OrderDate" DataFormatString="{0:d}" />
        <asp:BoundColumn DataField="ShippedDate" HeaderText="ShippedDate" DataFormatString="{0:d}" />
        <asp:BoundColumn DataField="Freight" HeaderText="Freight" />
        <asp:BoundColumn DataField="ShipCity" HeaderText="ShipCity" />
      </Columns>
    </asp:DataGrid>
  </form>
</body>
</html>
