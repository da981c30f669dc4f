Friend Class DemoFrm
	Inherits System.Windows.Forms.Form

	Private Sub OKBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click

		' ViewDemo opens demo1.hdl2 or demo2.hdl2 by this number.
		If Demo2Opt.Checked Then
			DemoID = 2
		Else
			DemoID = 1
		End If
		Me.Close()

	End Sub

	Private Sub CancelBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click

		' DemoID stays 0, so ViewDemo plays nothing.
		Me.Close()

	End Sub

End Class
