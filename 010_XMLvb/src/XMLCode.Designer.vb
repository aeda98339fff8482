Partial Class XMLCode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents DOMXmlAttributes As System.Windows.Forms.Button
    Friend WithEvents XPathSelectNodes As System.Windows.Forms.Button
    Friend WithEvents UsingXMLDocument As System.Windows.Forms.Button
    Friend WithEvents XmlOut As System.Windows.Forms.TextBox
    Friend WithEvents XmlTextReaderAttributes As System.Windows.Forms.Button
    Friend WithEvents LoadXMLFile As System.Windows.Forms.Button
    Friend WithEvents GetXmlDataReader As System.Windows.Forms.Button
    Friend WithEvents GetXmlFromDataSet As System.Windows.Forms.Button
    Friend WithEvents XmlTextReaderByNode As System.Windows.Forms.Button
    Friend WithEvents SimpleXmlTextReader As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GetXmlFromDataSet = New System.Windows.Forms.Button
        Me.LoadXMLFile = New System.Windows.Forms.Button
        Me.SimpleXmlTextReader = New System.Windows.Forms.Button
        Me.XmlOut = New System.Windows.Forms.TextBox
        Me.XmlTextReaderByNode = New System.Windows.Forms.Button
        Me.GetXmlDataReader = New System.Windows.Forms.Button
        Me.XmlTextReaderAttributes = New System.Windows.Forms.Button
        Me.UsingXMLDocument = New System.Windows.Forms.Button
        Me.XPathSelectNodes = New System.Windows.Forms.Button
        Me.DOMXmlAttributes = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'GetXmlFromDataSet
        '
        Me.GetXmlFromDataSet.Location = New System.Drawing.Point(16, 12)
        Me.GetXmlFromDataSet.Name = "GetXmlFromDataSet"
        Me.GetXmlFromDataSet.Size = New System.Drawing.Size(188, 24)
        Me.GetXmlFromDataSet.TabIndex = 0
        Me.GetXmlFromDataSet.Text = "Get XML From DataSet"
        '
        'LoadXMLFile
        '
        Me.LoadXMLFile.Location = New System.Drawing.Point(16, 104)
        Me.LoadXMLFile.Name = "LoadXMLFile"
        Me.LoadXMLFile.Size = New System.Drawing.Size(188, 24)
        Me.LoadXMLFile.TabIndex = 2
        Me.LoadXMLFile.Text = "Load XML From File"
        '
        'SimpleXmlTextReader
        '
        Me.SimpleXmlTextReader.Location = New System.Drawing.Point(16, 148)
        Me.SimpleXmlTextReader.Name = "SimpleXmlTextReader"
        Me.SimpleXmlTextReader.Size = New System.Drawing.Size(188, 22)
        Me.SimpleXmlTextReader.TabIndex = 3
        Me.SimpleXmlTextReader.Text = "Simple XmlTextReader"
        '
        'XmlOut
        '
        Me.XmlOut.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.XmlOut.Location = New System.Drawing.Point(220, 8)
        Me.XmlOut.Multiline = True
        Me.XmlOut.Name = "XmlOut"
        Me.XmlOut.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.XmlOut.Size = New System.Drawing.Size(512, 376)
        Me.XmlOut.TabIndex = 12
        Me.XmlOut.Text = ""
        '
        'XmlTextReaderByNode
        '
        Me.XmlTextReaderByNode.Location = New System.Drawing.Point(16, 192)
        Me.XmlTextReaderByNode.Name = "XmlTextReaderByNode"
        Me.XmlTextReaderByNode.Size = New System.Drawing.Size(188, 22)
        Me.XmlTextReaderByNode.TabIndex = 13
        Me.XmlTextReaderByNode.Text = "XmlTextReader By Node"
        '
        'GetXmlDataReader
        '
        Me.GetXmlDataReader.Location = New System.Drawing.Point(16, 60)
        Me.GetXmlDataReader.Name = "GetXmlDataReader"
        Me.GetXmlDataReader.Size = New System.Drawing.Size(188, 22)
        Me.GetXmlDataReader.TabIndex = 14
        Me.GetXmlDataReader.Text = "Get XML DataReader"
        '
        'XmlTextReaderAttributes
        '
        Me.XmlTextReaderAttributes.Location = New System.Drawing.Point(16, 236)
        Me.XmlTextReaderAttributes.Name = "XmlTextReaderAttributes"
        Me.XmlTextReaderAttributes.Size = New System.Drawing.Size(188, 22)
        Me.XmlTextReaderAttributes.TabIndex = 15
        Me.XmlTextReaderAttributes.Text = "XmlTextReader Attributes"
        '
        'UsingXMLDocument
        '
        Me.UsingXMLDocument.Location = New System.Drawing.Point(16, 280)
        Me.UsingXMLDocument.Name = "UsingXMLDocument"
        Me.UsingXMLDocument.Size = New System.Drawing.Size(188, 22)
        Me.UsingXMLDocument.TabIndex = 16
        Me.UsingXMLDocument.Text = "Using XmlDocument"
        '
        'XPathSelectNodes
        '
        Me.XPathSelectNodes.Location = New System.Drawing.Point(16, 324)
        Me.XPathSelectNodes.Name = "XPathSelectNodes"
        Me.XPathSelectNodes.Size = New System.Drawing.Size(188, 22)
        Me.XPathSelectNodes.TabIndex = 17
        Me.XPathSelectNodes.Text = "XPath SelectNodes"
        '
        'DOMXmlAttributes
        '
        Me.DOMXmlAttributes.Location = New System.Drawing.Point(16, 368)
        Me.DOMXmlAttributes.Name = "DOMXmlAttributes"
        Me.DOMXmlAttributes.Size = New System.Drawing.Size(188, 22)
        Me.DOMXmlAttributes.TabIndex = 19
        Me.DOMXmlAttributes.Text = "DOM XmlAttributes"
        '
        'XMLCode
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(736, 405)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.DOMXmlAttributes, Me.XPathSelectNodes, Me.UsingXMLDocument, Me.XmlTextReaderAttributes, Me.GetXmlDataReader, Me.XmlTextReaderByNode, Me.XmlOut, Me.SimpleXmlTextReader, Me.LoadXMLFile, Me.GetXmlFromDataSet})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "XMLCode"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Using XML in .NET"
        Me.ResumeLayout(False)

    End Sub

End Class
