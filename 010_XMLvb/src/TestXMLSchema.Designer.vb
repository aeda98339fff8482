Partial Class TestXMLSchema
    Inherits System.Windows.Forms.Form
    Friend WithEvents SaveXML As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DisplaySchema As System.Windows.Forms.Button
    Friend WithEvents LoadXMLFile As System.Windows.Forms.Button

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.LoadXMLFile = New System.Windows.Forms.Button
        Me.DisplaySchema = New System.Windows.Forms.Button
        Me.SaveXML = New System.Windows.Forms.Button
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 52)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(412, 212)
        Me.DataGrid1.TabIndex = 1
        '
        'LoadXMLFile
        '
        Me.LoadXMLFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoadXMLFile.Location = New System.Drawing.Point(8, 8)
        Me.LoadXMLFile.Name = "LoadXMLFile"
        Me.LoadXMLFile.Size = New System.Drawing.Size(172, 32)
        Me.LoadXMLFile.TabIndex = 0
        Me.LoadXMLFile.Text = "Load XML File"
        '
        'DisplaySchema
        '
        Me.DisplaySchema.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DisplaySchema.Location = New System.Drawing.Point(8, 276)
        Me.DisplaySchema.Name = "DisplaySchema"
        Me.DisplaySchema.Size = New System.Drawing.Size(172, 32)
        Me.DisplaySchema.TabIndex = 2
        Me.DisplaySchema.Text = "Display Schema"
        '
        'SaveXML
        '
        Me.SaveXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveXML.Location = New System.Drawing.Point(200, 276)
        Me.SaveXML.Name = "SaveXML"
        Me.SaveXML.Size = New System.Drawing.Size(172, 32)
        Me.SaveXML.TabIndex = 3
        Me.SaveXML.Text = "Save Data To XML File"
        '
        'TestXMLSchema
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 321)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SaveXML, Me.DisplaySchema, Me.LoadXMLFile, Me.DataGrid1})
        Me.Name = "TestXMLSchema"
        Me.Text = "TestXMLSchema"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
