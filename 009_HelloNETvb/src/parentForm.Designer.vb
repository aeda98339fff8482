Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Partial Class parentForm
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
    Dim components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents exitApplication As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents showChild1 As System.Windows.Forms.MenuItem
    Friend WithEvents showChild2 As System.Windows.Forms.MenuItem
    Friend WithEvents closeAllForms As System.Windows.Forms.MenuItem
    Friend WithEvents formsCount As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.showChild1 = New System.Windows.Forms.MenuItem
        Me.showChild2 = New System.Windows.Forms.MenuItem
        Me.formsCount = New System.Windows.Forms.MenuItem
        Me.closeAllForms = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.exitApplication = New System.Windows.Forms.MenuItem
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.showChild1, Me.showChild2, Me.formsCount, Me.closeAllForms, Me.MenuItem6, Me.exitApplication})
        Me.MenuItem1.Text = "File"
        '
        'showChild1
        '
        Me.showChild1.Index = 0
        Me.showChild1.Text = "&Show Child1"
        '
        'showChild2
        '
        Me.showChild2.Index = 1
        Me.showChild2.Text = "Show Child2"
        '
        'formsCount
        '
        Me.formsCount.Index = 2
        Me.formsCount.Text = "Forms Count"
        '
        'closeAllForms
        '
        Me.closeAllForms.Index = 3
        Me.closeAllForms.Text = "Close All Forms"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'exitApplication
        '
        Me.exitApplication.Index = 5
        Me.exitApplication.Text = "E&xit"
        '
        'parentForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(508, 374)
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "parentForm"
        Me.Text = "parentForm"

    End Sub

End Class
