' Child form that parentForm opens inside itself and that asks the user to confirm before it
' closes.
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class secondForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub secondForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub secondForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim dlgs As DialogResult
        dlgs = MessageBox.Show("Are you sure you want to close?", "HelloNET!", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Answering No sets e.Cancel so the form stays open; parentForm's close-all loop calls
        ' Close on it, so it also asks for each open copy then.
        If (dlgs = DialogResult.No) Then
            e.Cancel = True
            MessageBox.Show("Canceled Closing from Second Form")
        Else
            MessageBox.Show("Closing from Second Form")
        End If
    End Sub
End Class
