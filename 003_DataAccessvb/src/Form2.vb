''' <summary>
''' Reads the last and first names from the pubs database's Authors table into a DataTable when the
''' form loads, and binds that table to the grid.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim conn As System.Data.SqlClient.SqlConnection
        conn = New System.Data.SqlClient.SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")

        Dim cmd As System.Data.SqlClient.SqlCommand
        cmd = New System.Data.SqlClient.SqlCommand
        With cmd

            .CommandText = "Select au_lname, au_fname from Authors"
            .Connection = conn
        End With

        ' ExecuteReader throws if the connection is not open.
        conn.Open()
        Dim dr As System.Data.SqlClient.SqlDataReader

        ' CloseConnection makes closing the reader also close conn.
        dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Dim table As New DataTable
        table.Load(dr)
        DataGrid1.DataSource = table
    End Sub
End Class
