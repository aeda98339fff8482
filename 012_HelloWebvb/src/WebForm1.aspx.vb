Public Class WebForm1
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

	Private Sub InitializeComponent()

	End Sub
	Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
		'CODEGEN: This method call is required by the Web Form Designer
		'Do not modify it using the code editor.
		InitializeComponent()
	End Sub

#End Region

    Private Sub LogIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogIn.Click
        ' The validators rerun on the server, so this holds even when client-side validation was
        ' skipped.
        If (Page.IsValid) Then
            ' Both comparisons, with the UserName and Password settings of Web.config, are exact and
            ' case-sensitive.
            If (UserName.Text = Configuration.WebConfigurationManager.AppSettings("UserName") And Password.Text = Configuration.WebConfigurationManager.AppSettings("Password")) Then
                ' Redirect ends the request here.
                Response.Redirect("Success.aspx")
            Else
                LogIn.Text = "Invalid Data, please retry"
            End If
        End If
    End Sub

End Class
