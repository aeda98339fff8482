Partial Public Class Form1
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
    Friend WithEvents lv As System.Windows.Forms.ListView
    Friend WithEvents lb1 As System.Windows.Forms.ListBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lv = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        ' 
        'lb1
        ' 
        Me.lb1.Dock = System.Windows.Forms.DockStyle.Left
        Me.lb1.ItemHeight = 19
        Me.lb1.Name = "lb1"
        Me.lb1.Size = New System.Drawing.Size(84, 308)
        Me.lb1.TabIndex = 3
        ' 
        'Splitter1
        ' 
        Me.Splitter1.Location = New System.Drawing.Point(84, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 310)
        Me.Splitter1.TabIndex = 4
        Me.Splitter1.TabStop = False
        ' 
        'lv
        ' 
        Me.lv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lv.Location = New System.Drawing.Point(87, 0)
        Me.lv.Name = "lv"
        Me.lv.Size = New System.Drawing.Size(321, 310)
        Me.lv.TabIndex = 5
        ' 
        'Form1
        ' 
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 20)
        Me.ClientSize = New System.Drawing.Size(408, 310)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lv, Me.Splitter1, Me.lb1})
        Me.Font = New System.Drawing.Font("Tahoma", 12.0F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Culture Info Browser"
        Me.ResumeLayout(False)

    End Sub

End Class
