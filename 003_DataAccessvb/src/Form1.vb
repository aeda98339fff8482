Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set when the DataGrid Binding tab is selected and reused by the customer filter.
    ''' </summary>
    Dim dv As DataView

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> Shared Sub Main()
        Application.Run(New Form1)
    End Sub
    'Button for using a DataReader to fill the ListBox
    Private Sub UseDataReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseDataReader.Click
        ListBox1.Items.Clear()

        '  Create a new database connection

        Dim cnDatabase As New SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")

        '  Create a new SQLCommand on the connection
        Dim cmdSQL As New SqlCommand
        With cmdSQL
            .CommandText = "Select au_lname, au_fname from Authors"
            .Connection = cnDatabase
        End With

        cnDatabase.Open()
        Try
            '  Create a DataReader and fill it from our SQLCommand using the Execute method
            '  Use CloseConnection, closing the reader also closes the connection
            Dim dr As SqlDataReader
            dr = cmdSQL.ExecuteReader(CommandBehavior.CloseConnection)

            '  Now read the rows back from the data reader
            Dim sName As String
            ' Read returns False after the last row, so an empty table leaves the list empty.
            Do While dr.Read
                '  Use the indexer on the datareader (get column) to read row values            
                sName = CStr(dr!au_lname & ", " & dr!au_fname)
                ' ListBox1 is Sorted, so names appear in alphabetical order whatever order the query
                ' returns.
                ListBox1.Items.Add(sName)
            Loop
            dr.Close()
        Finally
            cnDatabase.Close()
        End Try
    End Sub
    
    'Button to use a SqlAdapter to Fill a Dataset
    Private Sub UseDataSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseDataSet.Click
        'Create a new Connection and Adapter
        Dim cnDatabase As New SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")
        'Use a select command to get values and create a name Column called FullName
        Dim sqlDA As New SqlDataAdapter("SELECT au_id, au_lname + ', ' + au_fname As FullName FROM Authors", cnDatabase)

        'Create a new empty DataSet object
        Dim dsAuthors As New DataSet("Authors")

        'The Fill method will
        ' - Use its SelectCommand to load the records from the database the 'Authors' table.
        ' - Create a local table (if required) and populate it by pulling back the names of the columns ( au_id, FullName) from the DataSource
        ' - Populate the DataSet with the rows automatically pulling back the correct datatypes
        sqlDA.Fill(dsAuthors, "Authors")

        'Loop thru the table and add items to the Listbox
        CheckedListBox1.Items.Clear()
        Dim row As DataRow
        For Each row In dsAuthors.Tables("Authors").Rows
            CheckedListBox1.Items.Add(row("FullName"))
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ListBox1.SelectedIndex = -1 Then Exit Sub
        Label1.Text = "ListBox1_SelectedIndexChanged"
        Label2.Text = CStr(ListBox1.Items(ListBox1.SelectedIndex))
        Label3.Text = CStr(ListBox1.SelectedIndex)
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        If CheckedListBox1.SelectedIndex = -1 Then Exit Sub
        Label1.Text = "CheckedListBox1_SelectedIndexChanged"
        Label2.Text = CStr(CheckedListBox1.Items(CheckedListBox1.SelectedIndex))
        Label3.Text = "Checked = " & CStr(CheckedListBox1.GetItemChecked(CheckedListBox1.SelectedIndex))
    End Sub

    Private Sub ShowCheckedItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCheckedItems.Click
        Dim i As Integer
        Dim checkedVal As Boolean = True
        Dim message As New StringBuilder

        For i = 0 To CheckedListBox1.Items.Count - 1
            ' Only items whose check state equals checkedVal are listed. With nothing checked, the
            ' message is empty.
            If (CheckedListBox1.GetItemChecked(i) = checkedVal) Then
                message.Append(CheckedListBox1.Items(i).ToString & ControlChars.CrLf)
            End If
        Next i
        MessageBox.Show(message.ToString)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Label1.Text = "ComboBox1_SelectedIndexChanged DataBound"
        Label2.Text = ComboBox1.Text
        ' ComboBox1 is bound to a DataTable, so each item is a DataRowView. au_id comes from its
        ' row, not from the FullName text shown.
        Dim DRV As DataRowView = CType(ComboBox1.SelectedItem, DataRowView)
        Label3.Text = CStr(DRV("au_id"))
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' TabIndex 1 belongs to the "DataGrid Binding" page. Orders and customers are reloaded
        ' each time that page is selected.
        If TabControl1.SelectedTab.TabIndex = 1 Then
            Dim cn As New SqlConnection("Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI")
            Dim cmd As New SqlDataAdapter("SELECT * from Orders", cn)
            Dim ds As New DataSet("Orders")
            ' Fill without a table name calls the table "Table", so it is read by index 0 below.
            cmd.Fill(ds)
            ' The filter handler reads dv when Load_Customers selects a customer, so dv has to be
            ' assigned before that call. OriginalRows with an empty filter and sort shows every
            ' loaded order.
            dv = New DataView(ds.Tables(0), "", "", DataViewRowState.OriginalRows)
            DataGrid1.DataSource = dv
            Load_Customers()
        End If
    End Sub

    Private Sub BindWithDataSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindWithDataSet.Click
        'Create a new Connection and Adapter
        Dim cn As New SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")
        'Use a select command to get values and create a name Column called FullName
        Dim cmd As New SqlDataAdapter("SELECT au_id, au_lname + ', ' + au_fname As FullName FROM Authors", cn)

        'Create a new empty DataSet object
        Dim ds As New DataSet("Authors")

        cmd.Fill(ds, "Authors")

        With ComboBox1
            ' Binding a DataTable here is what makes SelectedItem a DataRowView in
            ' ComboBox1_SelectedIndexChanged.
            .DataSource = ds.Tables("Authors")
            .DisplayMember = "FullName"
            .ValueMember = "au_id"
        End With
    End Sub

    Sub Load_Customers()
        Dim cn As New SqlConnection("Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI")
        Dim cmd As New SqlDataAdapter("SELECT * from Customers", cn)
        Dim ds As New DataSet("Customers")
        cmd.Fill(ds, "Customers")
        With ComboBox2
            .DisplayMember = "CustomerID"
            .ValueMember = "CustomerID"
            ' Binding selects index 0 and raises ComboBox2_SelectedIndexChanged, which filters the
            ' grid to the first customer; DisplayMember is set first, so that ComboBox2.Text already
            ' holds a CustomerID. An empty Customers table makes index 0 out of range.
            .DataSource = ds.Tables("Customers")
            .SelectedIndex = 0
        End With
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' This keeps CustomerIDs that start with the combo text, e.g. ALFKI gives "CustomerID Like
        ' 'ALFKI%'".
        dv.RowFilter = "CustomerID Like '" & ComboBox2.Text & "%'"
        DataGrid1.DataSource = dv
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub AddAuthor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddAuthor.Click
        ' Create a connection to our Database
        Dim cnDatabase As New SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")

        ' Create a new command object
        Dim cmdSQL As New SqlCommand("Add_Author", cnDatabase)
        ' CommandText is then taken as the procedure name and the parameters are passed by name.
        cmdSQL.CommandType = CommandType.StoredProcedure


        ' Add the correct parameters
        With cmdSQL.Parameters
            ' Each size caps the string sent, e.g. au_id goes as at most 11 characters.
            With .Add("@au_id", SqlDbType.VarChar, 11)
                .Value = TextBox1.Text
            End With
            With .Add("@au_fname", SqlDbType.VarChar, 20)
                .Value = TextBox2.Text
            End With
            With .Add("@au_lname", SqlDbType.VarChar, 20)
                .Value = TextBox3.Text
            End With
            With .Add("@phone", SqlDbType.Char, 12)
                .Value = TextBox4.Text
            End With
            With .Add("@address", SqlDbType.VarChar, 40)
                .Value = TextBox5.Text
            End With
            With .Add("@city", SqlDbType.VarChar, 20)
                .Value = TextBox6.Text
            End With
            With .Add("@state", SqlDbType.Char, 2)
                .Value = TextBox7.Text
            End With
            With .Add("@zip", SqlDbType.Char, 5)
                .Value = TextBox8.Text
            End With
            With .Add("@contract", SqlDbType.Int)
                ' The string "1" is converted to Int when the command runs.
                .Value = "1"
            End With
        End With

        Try
            cnDatabase.Open()
            'Execute our AddCommand using the ExecuteNonQuery method
            ' Pass the insert Structured Query Language to the Database server
            ' ExecuteNonQuery will return the affected records. There should be 1
            cmdSQL.ExecuteNonQuery()
            ' Reached only when ExecuteNonQuery did not throw.
            MessageBox.Show("Record Added", "Adding Record", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch x As Exception
            MessageBox.Show(x.Message)
        Finally
            ' Close only if Open succeeded, since an exception may come before or after opening.
            If cnDatabase.State = ConnectionState.Open Then cnDatabase.Close()
        End Try
    End Sub

    Sub DoNonQuery()
        Dim cnDatabase As New SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")

        ' Create a command object to delete all "Smiths" without parameters
        Dim cmdSQL As New SqlCommand
        With cmdSQL
            ' Every author with this last name is deleted, not just one.
            .CommandText = "Delete from Authors where au_lname = 'Smith'"
            .Connection = cnDatabase
            .CommandType = CommandType.Text
        End With

        Try
            cnDatabase.Open()
            'Execute our command using the ExecuteNonQuery method
            ' Pass the Structured Query Language to the Database server
            cmdSQL.ExecuteNonQuery()
        Catch x As Exception
            MessageBox.Show(x.Message)
        Finally
            If cnDatabase.State = ConnectionState.Open Then
                cnDatabase.Close()
            End If
        End Try
    End Sub

    Sub DoIt()
        Dim cnDatabase As New SqlClient.SqlConnection("Server=(local)\NetSDK;DataBase=pubs;Integrated Security=SSPI")
        Dim sqlDa As New SqlClient.SqlDataAdapter
        Dim sqlCmd As New SqlClient.SqlCommand("Select * from Authors", cnDatabase)
        sqlDa.SelectCommand = sqlCmd
        Const AuthorTbl As String = "Authors"
        Dim ds As New DataSet()
        sqlDa.Fill(ds, AuthorTbl)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'Create a new Connection and Adapter
        Dim cn As New SqlConnection("Server=(local)\NetSDK;DataBase=northwind;Integrated Security=SSPI")

        Dim cmd As New SqlDataAdapter("SELECT * from Customers", cn)

        'Create a new empty dataset object
        Dim ds As New DataSet("Customers")

        cmd.Fill(ds, "Customers")

        ' Each Text property can hold only one binding, so old bindings are cleared before a
        ' second click adds them again.
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        ' These boxes are also the au_fname, au_lname and phone inputs for AddAuthor. After this,
        ' they show the current customer row, which starts at the first row.
        TextBox2.DataBindings.Add("Text", ds.Tables("Customers"), "CompanyName")
        TextBox3.DataBindings.Add("Text", ds.Tables("Customers"), "Address")
        TextBox4.DataBindings.Add("Text", ds.Tables("Customers"), "City")

    End Sub

    Public Sub DoSimpleBinding()
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub
End Class
