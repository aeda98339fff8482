Imports System.Xml

''' <summary>
''' 010: XMLCode's exports read northwind through the SQL Server stand-in; its readers read the
''' exported files from the working folder.
''' </summary>
Public Class XmlCodeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test gets its own temporary folder and
    ''' form. Dispose restores the old folder and deletes the temporary one.
    ''' </summary>
    Private ReadOnly old As String = Environment.CurrentDirectory
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "xmlvb" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The form is created by the field initializer, which runs before the constructor body changes
    ''' the current folder.
    ''' </summary>
    Private ReadOnly form As New XML_vb.XMLCode()
    Private ReadOnly companies As String() = {"Acme Corner Store", "Blue Bay Traders", "Cedar & Sons", "Dune Market"}

    Public Sub New()
        Directory.CreateDirectory(dir)
        Environment.CurrentDirectory = dir
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Environment.CurrentDirectory = old
        Directory.Delete(dir, True)
    End Sub

    ''' <summary>
    ''' Clicks the button and splits XmlOut's text on CrLf, keeping empty lines.
    ''' </summary>
    Private Function Output(ByVal button As String) As String()
        Click(form, button)
        Return Ctl(form, "XmlOut").Text.Split({vbCrLf}, StringSplitOptions.None)
    End Function

    <Fact>
    Public Sub GetXmlFromDataSetWritesTheCustomersAndTheirSchema()
        ' The export writes Customers.xml and CustomersSchema.xml into the current folder.
        Click(form, "GetXmlFromDataSet")
        Dim doc As New XmlDocument()
        doc.Load("Customers.xml")
        Assert.Equal("NorthwindCustomers", doc.DocumentElement.Name)
        Assert.Equal(companies, doc.SelectNodes("/NorthwindCustomers/Customer/CompanyName").Cast(Of XmlNode)().Select(Function(n) n.InnerText))
        Dim ds As New DataSet()
        ds.ReadXmlSchema("CustomersSchema.xml")
        Assert.Contains("CompanyName", ds.Tables("Customer").Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName))
    End Sub

    <Fact>
    Public Sub GetXmlDataReaderWritesOneCustomersElementACustomerWithItsColumnsAsAttributes()
        Click(form, "GetXmlDataReader")
        ' The count is taken after the first click. If the second click left a connection open,
        ' the count would rise.
        Dim open = SqlConnectionsOpen()
        Click(form, "GetXmlDataReader")
        Assert.Equal(open, SqlConnectionsOpen())
        Dim doc As New XmlDocument()
        doc.Load("CustomerAttributes.xml")
        Dim rows = doc.SelectNodes("/TransformedCustomers/customers").Cast(Of XmlElement)().ToArray()
        Assert.Equal(companies, rows.Select(Function(r) r.GetAttribute("CompanyName")))
        Assert.Equal("ACMEC", rows(0).GetAttribute("CustomerID"))
        ' The third customer has no Phone attribute, so a column without a value is left out
        ' rather than written empty.
        Assert.False(rows(2).HasAttribute("Phone"))
    End Sub

    <Fact>
    Public Sub ReadersOfCustomersXmlShowItsValues()
        ' The readers need Customers.xml, so the export runs first.
        Click(form, "GetXmlFromDataSet")
        Click(form, "LoadXMLFile")
        ' The loaded file is shown as raw XML, with "&" still escaped.
        Assert.Contains("<CompanyName>Cedar &amp; Sons</CompanyName>", Ctl(form, "XmlOut").Text)
        Dim simple = Output("SimpleXmlTextReader")
        Assert.Equal({"ACMEC", "Acme Corner Store", "Dana Hill"}, simple.Take(3))
        Assert.Equal(companies, Output("XmlTextReaderByNode").Where(Function(l) l <> ""))
        ' Under Mono, as under Windows, a reader left open refuses this write.
        File.AppendAllText("Customers.xml", "")
        ' The lines are joined together, so the first customer's values appear as one run of text.
        Assert.StartsWith("ACMECAcme Corner StoreDana Hill1 Main St.Springfield", String.Concat(Output("UsingXMLDocument")))
        Assert.Equal(companies, Output("XPathSelectNodes").Where(Function(l) l <> ""))
    End Sub

    <Fact>
    Public Sub ReadersOfCustomerAttributesXmlShowEachCustomersAttributes()
        Click(form, "GetXmlDataReader")
        Dim lines = Output("XmlTextReaderAttributes")
        ' The output opens with an empty line, then an element's text, then each attribute's value
        ' prefixed with "***".
        Assert.Equal({"", "Acme Corner Store", "***ACMEC", "***Acme Corner Store", "***Dana Hill"}, lines.Take(5))
        lines = Output("DOMXmlAttributes")
        Assert.Equal({"customers: ", "CustomerID: ACMEC", "CompanyName: Acme Corner Store"}, lines.Take(3))
        Assert.Contains("CompanyName: Cedar & Sons", lines)
    End Sub

    <Fact>
    Public Sub AReaderBeforeItsExportThrowsOnTheMissingFile()
        ' No export has run in this test's new folder, so the reader finds no file.
        Assert.Throws(Of FileNotFoundException)(Sub() Click(form, "XPathSelectNodes"))
    End Sub

End Class

Public Class TestXMLSchemaTests

    <Fact>
    Public Sub LoadDisplayAndSaveTheEmployees()
        Dim old = Environment.CurrentDirectory
        ' The working folder becomes the sample's bin folder, reached by going up three levels
        ' from the test's base directory.
        Environment.CurrentDirectory = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "010_XMLvb", "src", "bin")
        Try
            ' The earlier save is deleted first so that the later read sees only this run's file.
            File.Delete("NewXmlFile.xml")
            Using form As New XML_vb.TestXMLSchema()
                form.Show()
                Click(form, "LoadXMLFile")
                ' The file is loaded twice, and three rows are still expected, so a reload
                ' replaces the rows.
                Click(form, "LoadXMLFile")
                Dim ds = CType(CType(Ctl(form, "DataGrid1"), DataGrid).DataSource, DataSet)
                Dim table = ds.Tables("Employee")
                ' The schema types EmployeeID as Integer rather than string.
                Assert.Equal(GetType(Integer), table.Columns("EmployeeID").DataType)
                Assert.Equal({"Quinn", "Okafor", "Berg"}, table.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("LastName"))))
                ' DisplaySchema must show a single message box containing the schema text.
                Dim shown = Answering(Sub() Click(form, "DisplaySchema")).Single()
                Assert.Contains("name=""HireDate""", shown)
                Click(form, "SaveXML")
                Dim saved As New DataSet()
                saved.ReadXml("NewXmlFile.xml")
                ' Reading the saved file back gives the same three Employee rows.
                Assert.Equal(3, saved.Tables("Employee").Rows.Count)
            End Using
        Finally
            Environment.CurrentDirectory = old
        End Try
    End Sub

End Class
