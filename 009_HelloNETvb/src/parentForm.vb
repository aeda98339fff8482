Imports System
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class parentForm

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment; the message loop ends when this window
    ''' closes.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.Run(New parentForm)
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub showChild1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showChild1.Click
        ' use the local object var to create a child1 object
        Dim childForm As New child1

        ' make this child form mdi. Set the mdi parent here as the 'parentfrom' which is the class
        ' that creates this object, thus this form. (The parentForm is the one with the menu creating
        ' the childForm.)
        childForm.MdiParent = Me
        childForm.Show()
    End Sub

    Private Sub showChild2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showChild2.Click
        Dim childForm As New secondForm
        ' The parent has IsMdiContainer set, which MdiParent requires; setting it before Show
        ' opens the child inside the parent.
        childForm.MdiParent = Me
        childForm.Show()
    End Sub

    Private Sub formsCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles formsCount.Click
        ' Shows zero when no children are open; the count is converted to text implicitly.
        MessageBox.Show(Me.MdiChildren.Length)
        'Display forms name:
        Dim f As Form ' use this reference to iterate through the form of children. 
        For Each f In Me.MdiChildren
            MessageBox.Show(f.Name.ToString)
        Next
    End Sub

    Private Sub closeAllForms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closeAllForms.Click
        Dim f As Form ' use this reference to iterate through the form of children. 
        For Each f In Me.MdiChildren
            ' A child's own Closing handler can cancel this, so that child may stay open.
            f.Close()
        Next
    End Sub

    Private Sub exitApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitApplication.Click
        ' tell the app to quit. Make sure you understand how to access all properties and
        ' methods under the application object.
        Application.Exit()
    End Sub

End Class
