Imports System.Data.SqlClient

Public Class WebForm1
    Inherits System.Web.UI.Page
    Protected WithEvents DataGrid1 As System.Web.UI.WebControls.DataGrid
    Protected WithEvents DropDownList1 As System.Web.UI.WebControls.DropDownList

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Call Load_Customers when first navigating to the page
        If Not (Page.IsPostBack) Then

            Load_Customers()

        End If

    End Sub

    Sub Bind_Grid(ByVal CustomerID As String)

        ' A missing ID is sent as an empty string rather than leaving the parameter value unset.
        If CustomerID Is Nothing Then CustomerID = String.Empty

        'Create Connection
        Dim MyConnection As SqlConnection
        MyConnection = New SqlConnection( _
            "Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI")

        'Create Command
        Dim MyCommand As SqlCommand
        MyCommand = New SqlCommand()

        'Set Command Text and Connection
        With MyCommand
            .CommandText = "Select * From Orders where CustomerID = @CustomerID"
            ' The ID travels as a parameter, never as part of the SQL text.
            .Parameters.Add("@CustomerID", SqlDbType.NVarChar).Value = CustomerID
            .Connection = myConnection
        End With

        'Open connection
        MyConnection.Open()

        'Execute the query
        Dim MyDataReader As SqlDataReader
        ' CloseConnection ties the connection to the reader, so closing the reader also closes
        ' MyConnection.
        MyDataReader = MyCommand.ExecuteReader(CommandBehavior.CloseConnection)


        'Set the DataGrid DataSource to the DataReader and bind the data.
        With DataGrid1
            .DataSource = MyDataReader
            .DataBind()
            .Columns(1).Visible = False
        End With


    End Sub

    'Create the sub to load the dropdown list
    Sub Load_Customers()

        'Create Connection
        Dim MyConnection As SqlConnection
        MyConnection = New SqlConnection( _
            "Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI")

        'Create Command
        Dim MyCommand As SqlCommand
        MyCommand = New SqlCommand()

        'Set Command Text and Connection
        With MyCommand
            .CommandText = "Select * From Customers"
            .Connection = myConnection
        End With

        'Open connection
        MyConnection.Open()

        'Execute the query
        Dim MyDataReader As SqlDataReader
        MyDataReader = MyCommand.ExecuteReader(CommandBehavior.CloseConnection)

        'Set the Ddl DataSource to the DataReader and bind the data.
        'The value that the user will see in the list will be the CompanyName
        'and the value associated with the text will be the customer id
        With DropDownList1
            ' Both names must match columns returned from Customers.
            .DataTextField = "CompanyName"
            .DataValueField = "CustomerID"
            .DataSource = MyDataReader
            .DataBind()
        End With

    End Sub

    Private Sub DropDownList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DropDownList1.SelectedIndexChanged
        'For the grid, we need to call the bind subroutine passing in the customer id
        'The below code gets the customer id text from the list using the index
        Bind_Grid(DropDownList1.SelectedItem.Value)
    End Sub

End Class
