''' <summary>
''' Shows the program's title with its major and minor version, closes on its button, and opens the
''' product site through ShellExecute.
''' </summary>
Friend Class frmAbout
	
	
	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Set whole, not appended, so showing the form again does not repeat the version.
		Label8.Text = AppTitle & " Ver. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
		
	End Sub
	
	Private Sub CloseBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click

		Me.Close()
		
	End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' ShellExecute's result is ignored here; on failure it returns 31 instead of throwing, so
        ' a link that cannot open leaves the form as it was.
        ShellExecute((Me.Handle.ToInt32), "open", "http://www.product-site.example", "", "", SW_SHOWNORMAL)
    End Sub
End Class
