' A page that shows customer data from a SOAP web service in a grid. The GetCustomers button asks
' for every customer, and GetCustomer asks for the one whose ID is typed in the CustomerID box.
' Each handler builds its own proxy, makes a blocking call and binds the returned DataSet to
' DataGrid1.
Option Explicit On 

Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class WebForm1
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub
    Protected WithEvents GetCustomers As System.Web.UI.WebControls.Button
    Protected WithEvents GetCustomer As System.Web.UI.WebControls.Button
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents CustomerID As System.Web.UI.WebControls.TextBox
    Protected WithEvents Label1 As System.Web.UI.WebControls.Label

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Sends the ID with surrounding spaces trimmed, so "  ALFKI " goes out as "ALFKI". An empty
    ''' box still sends an empty string.
    ''' </summary>
    Private Sub GetCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCustomer.Click
        Dim ws As localhost.Service1
        Dim ds As DataSet

        ws = New localhost.Service1
        ds = ws.GetCustomerByID(CustomerID.Text.Trim)

        ' With no DataMember set, the grid shows the DataSet's first table.
        DataGrid1.DataSource = ds
        DataGrid1.DataBind()
    End Sub

    Private Sub GetCustomers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetCustomers.Click
        Dim ws As localhost.Service1
        Dim ds As DataSet

        ' A new proxy is made on every click, so no connection state is kept between postbacks.
        ws = New localhost.Service1
        ds = ws.GetCustomers

        DataGrid1.DataSource = ds
        DataGrid1.DataBind()
    End Sub

End Class
