Imports System.Xml 'imports the xml namespace
Imports System.Data.SqlClient 'imports the sqlClient namespace
Imports System.IO 'imports the IO namespace
Imports System.Text

''' <summary>
''' Most buttons read files written by the two export buttons, so an export must run first or the
''' read throws on the missing file.
''' </summary>
Public Class XMLCode

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub GetXmlFromDataSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetXmlFromDataSet.Click
        Dim nwindDataSet As DataSet        'Create objects
        Dim custDataAdapter As SqlDataAdapter

        ' Deleting first means a failed Fill leaves no file from an earlier run behind.
        If File.Exists("Customers.xml") Then 'Checks to see if the file exists already
            File.Delete("Customers.xml")
        End If

        If File.Exists("CustomersSchema.xml") Then 'Checks to see if the file exists already
            File.Delete("CustomersSchema.xml")
        End If

        nwindDataSet = New DataSet("NorthwindCustomers") 'Sets the name of the DataSet
        Dim nwindConn As New SqlConnection("database=northwind;server=.\NetSDK;Integrated Security=SSPI")
        ' Fill opens and closes the connection itself when it is closed, so no Open call is needed
        ' here.
        custDataAdapter = New SqlDataAdapter("Select * from Customers", nwindConn)        'Creates new instance of an SqlDataAdapter object based on the SQL statement and connection
        ' "Customer" names each row element and "NorthwindCustomers" the root, with columns as
        ' child elements, so the reads below can find //CompanyName.
        custDataAdapter.Fill(nwindDataSet, "Customer")    'Fill the DataSet
        nwindDataSet.WriteXml("Customers.xml")        'Write Xml to file
        nwindDataSet.WriteXmlSchema("CustomersSchema.xml")    'Write XML Schema to file
    End Sub

    Private Sub LoadXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadXMLFile.Click
        Dim custDS As DataSet

        'Create a new instance of the DataSet
        custDS = New DataSet()
        ' No schema is read here, so the DataSet infers one from the data.
        custDS.ReadXml("Customers.xml")

        XmlOut.Text = custDS.GetXml()
    End Sub

    Private Sub SimpleXmlTextReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleXmlTextReader.Click
        Dim Reader As XmlTextReader
        Dim sb As StringBuilder

        Reader = New XmlTextReader("Customers.xml")     'Creates the reader type
        ' With no resolver, no external DTDs or entities are fetched while reading.
        Reader.XmlResolver = Nothing

        sb = New StringBuilder()        'Create a new instance of StringBuilder
        While Reader.Read()
            ' Indentation between elements comes as Whitespace nodes, not Text, so only the field
            ' values are kept.
            If Reader.NodeType = XmlNodeType.Text Then
                sb.Append(Reader.Value)
                ' A multiline TextBox needs CR LF to break lines.
                sb.Append(ControlChars.Cr + ControlChars.Lf)
            End If
        End While
        XmlOut.Text = sb.ToString()     'Write the output
        Reader.Close()
    End Sub

    Private Sub XmlTextReaderByNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XmlTextReaderByNode.Click
        Dim Reader As XmlTextReader
        Dim sb As StringBuilder

        Reader = New XmlTextReader("Customers.xml")     'Create the reader object
        Reader.XmlResolver = Nothing

        sb = New StringBuilder          'Create a new instance of StringBuilder
        While Reader.Read()
            If Reader.ReadString().Length > 0 Then
                If Reader.Name = "CompanyName" Then
                    sb.Append(Reader.ReadString())
                    sb.Append(ControlChars.Cr + ControlChars.Lf)
                End If
            End If
        End While
        XmlOut.Text = sb.ToString()     'Write the output
        Reader.Close()
    End Sub

    Private Sub XmlTextReaderAttributes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XmlTextReaderAttributes.Click
        Dim Reader As XmlTextReader
        Dim sb As StringBuilder

        Reader = New XmlTextReader("CustomerAttributes.xml")    'Create an instance of the reader object
        Reader.XmlResolver = Nothing

        sb = New StringBuilder()

        While Reader.Read()
            If Reader.NodeType = XmlNodeType.Element Then
                If Reader.HasAttributes Then
                    If Reader.AttributeCount > 0 Then
                        sb.Append(ControlChars.Cr + ControlChars.Lf)
                        ' A missing attribute gives Nothing, which appends no text.
                        sb.Append(Reader.GetAttribute("CompanyName"))
                        sb.Append(ControlChars.Cr + ControlChars.Lf)
                        Dim i As Integer
                        For i = 0 To Reader.AttributeCount - 1
                            sb.Append("***")
                            sb.Append(Reader.GetAttribute(i))
                            sb.Append(ControlChars.Cr + ControlChars.Lf)
                        Next i
                    End If
                End If
            End If
        End While

        XmlOut.Text = sb.ToString

        Reader.Close()
    End Sub

    Private Sub GetXmlDataReader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GetXmlDataReader.Click
        Dim nwindConn As SqlConnection 'Create objects
        Dim custCMD As SqlCommand
        Dim custReader As SqlDataReader
        Dim Writer As New StreamWriter("CustomerAttributes.xml")    'Creates an instance of the StreamWriter

        ' FOR XML returns a fragment with many top-level elements, so this root element is needed
        ' for XmlDocument.Load to accept the file.
        Writer.WriteLine("<?xml version='1.0' standalone='yes' ?>")
        Writer.WriteLine("<TransformedCustomers>")

        nwindConn = New SqlConnection("database=northwind;server=.\NetSDK;Integrated Security=SSPI")

        Try
            nwindConn.Open()        'Open the connection
            custCMD = New SqlCommand("Select * from customers for XML Auto", nwindConn)     'Create a new instance of a SqlCommand object

            custReader = custCMD.ExecuteReader()        'Call ExecuteReader to return a DataReader

            While custReader.Read()
                ' FOR XML AUTO returns the XML split over rows of one column, so the rows are written
                ' back to back to rebuild it. Each customer becomes a "customers" element with its
                ' columns as attributes, which is the shape the attribute readers expect.
                Writer.Write(custReader(0))
            End While
            custReader.Close()

            Writer.WriteLine("</TransformedCustomers>")
            Writer.Flush()
        Finally
            nwindConn.Close()
            Writer.Close()
        End Try
    End Sub

    Private Sub UsingXMLDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsingXMLDocument.Click
        Dim xmlDOC As XmlDocument

        xmlDOC = New XmlDocument()
        xmlDOC.XmlResolver = Nothing
        xmlDOC.Load("Customers.xml")    'Load XML into the XmlDocument object

        ' InnerText joins all the field values with no separator.
        XmlOut.Text = xmlDOC.InnerText      'Write the output
    End Sub

    Private Sub XPathSelectNodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XPathSelectNodes.Click
        Dim xmlDOC As XmlDocument
        Dim sb As New StringBuilder
        Dim nodeList As XmlNodeList
        Dim companyNode, parentNode As XmlNode

        xmlDOC = New XmlDocument()
        xmlDOC.XmlResolver = Nothing
        xmlDOC.Load("Customers.xml")

        nodeList = xmlDOC.SelectNodes("//CompanyName") 'Find all nodes with the CompanyName
        For Each companyNode In nodeList     'Loop through the XmlNodeList
            ' This takes the first CompanyName under each record, which is companyNode itself when
            ' a record has one.
            parentNode = companyNode.ParentNode.SelectSingleNode("CompanyName") 'Select the CompanyName child of the parent node
            sb.Append(parentNode.InnerText)
            sb.Append(ControlChars.Cr + ControlChars.Lf)     'Append data to StringBuilder object
        Next

        XmlOut.Text = sb.ToString        'Write the output
    End Sub

    Private Sub DOMXmlAttributes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DOMXmlAttributes.Click
        Dim sb As New StringBuilder()
        Dim attr As XmlAttribute
        Dim nodeList As XmlNodeList
        Dim node As XmlNode
        Dim xmlDOC As XmlDocument

        xmlDOC = New XmlDocument()
        xmlDOC.XmlResolver = Nothing
        xmlDOC.Load("CustomerAttributes.xml")

        nodeList = xmlDOC.SelectNodes("//customers")
        For Each node In nodeList
            sb.Append(node.Name + ": ")
            ' Attribute-only elements have empty InnerText, so this line shows just the name.
            sb.Append(node.InnerText)
            sb.Append(ControlChars.Cr + ControlChars.Lf)
            For Each attr In node.Attributes
                sb.Append(attr.Name + ": ")
                sb.Append(attr.Value)
                sb.Append(ControlChars.Cr + ControlChars.Lf)
            Next
            sb.Append(ControlChars.Cr + ControlChars.Lf)
        Next
        XmlOut.Text = sb.ToString()        'Write the output
    End Sub
End Class
