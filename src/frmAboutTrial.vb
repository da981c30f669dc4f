''' <summary>
''' Shows the trial-edition about box: on load it fills in the row cap from HDLLimitRows and appends
''' the application version to Label8's designer-set text. The buy button (clicked, or keyed with
''' Enter or Space) and the link label each open a web page through ShellExecute, passing the form's
''' window handle; the close button only closes the form.
''' </summary>
Friend Class frmAboutTrial
	
	
	Private Sub frmAboutTrial_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Label1.Text = "This is a trial edition of HTML Forms Data Loader. It is restricted to load not more than " & HDLLimitRows & " rows. To remove this restriction please purchase it"
		Label8.Text = Label8.Text & " Ver. " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
		
	End Sub

	Private Sub Image1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ShellExecute(Me.Handle.ToInt32, "open", "http://www.product-site.example/purchase_it.htm", "", "", SW_SHOWNORMAL)
	End Sub
	
	Private Sub CloseBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CloseBtn.Click

		Me.Close()
		
	End Sub
	
	Private Sub BuyBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles BuyBtn.Click
		
        ShellExecute((Me.Handle.ToInt32), "open", "http://www.product-site.example/purchase_it.htm", "", "", SW_SHOWNORMAL)
		
	End Sub
	
	Private Sub BuyBtn_KeyPress(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BuyBtn.KeyPress
		
		' Char codes 13 and 32 are Enter and Space.
		If (e.KeyChar = Convert.ToChar(13) Or e.KeyChar = Convert.ToChar(32)) Then
           ShellExecute((Me.Handle.ToInt32), "open", "http://www.product-site.example/purchase_it.htm", "", "", SW_SHOWNORMAL)
		End If
		
	End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ' Opens the site's home page, not the purchase page that the buy handlers open.
        ShellExecute((Me.Handle.ToInt32), "open", "http://www.product-site.example", "", "", SW_SHOWNORMAL)
    End Sub
End Class
