' Asks whether to run the next step, continue without stepping, or cancel, and reports the answer
' through the shared StepModeAns string. Load presets "Cancel", so closing the form any other way
' leaves that answer; each button overwrites it and then closes.
Partial Friend Class StepModeFrm
	Inherits System.Windows.Forms.Form

    Private Sub Cncl_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Cncl.Click

        StepModeAns = "Cancel"
        Me.Close()

    End Sub

    Private Sub ContinueButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles ContinueButt.Click

        'Do you really want to continue without going step by step??????????
        StepModeAns = "Continue"
        Me.Close()

    End Sub

    Private Sub StepModeFrm_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated

        ' Set on every activation so the prompt stays above other windows.
        Me.TopMost = True

    End Sub

    Private Sub StepModeFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        StepModeAns = "Cancel"

    End Sub

    Private Sub Nxt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Nxt.Click

        StepModeAns = "Next"
        Me.Close()

    End Sub

End Class
