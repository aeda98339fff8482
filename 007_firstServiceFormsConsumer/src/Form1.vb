Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'http://localhost/firstservice_vb/service1.asmx
        Dim ws As New localhost.Service1
        Dim ds As DataSet = ws.GetCustomers()
        ' Binding the data source selects the first row and can raise SelectedIndexChanged.
        ' DisplayMember is therefore set first, so that cbo.Text already holds a CustomerID.
        cbo.DisplayMember = "CustomerID"
        cbo.DataSource = ds.Tables(0)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo.SelectedIndexChanged
        Dim ws As New localhost.Service1
        Dim ds As DataSet = ws.GetCustomerByID(cbo.Text)
        rtb.Text = ds.GetXml()
    End Sub
End Class
