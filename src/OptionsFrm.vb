Friend Class OptionsFrm
    Inherits System.Windows.Forms.Form

    Private Sub OptionsFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        HideBrowChk.Checked = (My.Settings.HideBrowWin = "Y")
        SkipBlankChk.Checked = (My.Settings.SkipBlank = "Y")
        BrowChoiceChk.Checked = (My.Settings.BrowChoice = "Y")
    End Sub

    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        ' Form32 reads HideBrowWin and SkipBlank when loading; Form2 shows PrefBrowser at its next
        ' start while BrowChoice is "Y".
        My.Settings.HideBrowWin = IIf(HideBrowChk.Checked, "Y", "N")
        My.Settings.SkipBlank = IIf(SkipBlankChk.Checked, "Y", "N")
        My.Settings.BrowChoice = IIf(BrowChoiceChk.Checked, "Y", "N")
        My.Settings.Save()

        Close()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Close()
    End Sub

End Class
