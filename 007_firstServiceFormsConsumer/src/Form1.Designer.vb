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
    Friend WithEvents rtb As System.Windows.Forms.RichTextBox
    Friend WithEvents cbo As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cbo = New System.Windows.Forms.ComboBox
        Me.rtb = New System.Windows.Forms.RichTextBox
        Me.SuspendLayout()
        '
        'cbo
        '
        Me.cbo.Location = New System.Drawing.Point(16, 12)
        Me.cbo.Name = "cbo"
        Me.cbo.Size = New System.Drawing.Size(288, 22)
        Me.cbo.TabIndex = 0
        Me.cbo.Text = "ComboBox1"
        '
        'rtb
        '
        Me.rtb.Location = New System.Drawing.Point(16, 48)
        Me.rtb.Name = "rtb"
        Me.rtb.Size = New System.Drawing.Size(464, 288)
        Me.rtb.TabIndex = 1
        Me.rtb.Text = "RichTextBox1"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(492, 345)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.rtb, Me.cbo})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
