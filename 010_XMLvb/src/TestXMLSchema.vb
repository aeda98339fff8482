' Loads employee XML into one form-wide DataSet under a fixed schema, binds it to a grid, and can
' show that schema or save the data.
Imports System.ComponentModel
Imports System.Xml

Public Class TestXMLSchema

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim ds As New DataSet("MyFile")
    Private Sub LoadXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadXMLFile.Click
        ds.Clear()
        ' The schema is read before the data so ReadXml fills tables shaped by the XSD instead of
        ' inferring them.
        ds.ReadXmlSchema("../EmployeesSchema.xsd")
        ds.ReadXml("../Employees.xml")
        DataGrid1.DataSource = ds
    End Sub

    Private Sub DisplaySchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisplaySchema.Click
        MessageBox.Show(ds.GetXmlSchema())
    End Sub

    Private Sub SaveXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveXML.Click
        ds.WriteXml("NewXmlFile.xml")
    End Sub
End Class
