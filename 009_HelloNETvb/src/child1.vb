Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' The first MDI child that parentForm's File menu opens: a plain form.
''' </summary>
Public Class child1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'child1
        '
        Me.Name = "child1"
        Me.Text = "child1"

    End Sub

End Class
