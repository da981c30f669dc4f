''' <summary>
''' Shows the stored browser choice when opened and writes the user's pick back to application
''' settings on Button1. Loading checks the Firefox button only for "FF"; any other stored code,
''' including "IE" or "EDGE", shows the Chrome button checked.
''' </summary>
Public Class PrefBrowser
    Inherits System.Windows.Forms.Form

    Private Sub PrefBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.HDLBrowser = "FF" Then
            ffRadButt.Checked = True
        Else
            ChrRadButt.Checked = True
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ffRadButt.Checked Then
            My.Settings.HDLBrowser = "FF"
        ElseIf IEButton.Checked Then
            My.Settings.HDLBrowser = "IE"
        ElseIf EdgeButton.Checked Then
            My.Settings.HDLBrowser = "EDGE"
        ElseIf ChrRadButt.Checked Then
            My.Settings.HDLBrowser = "CH"
        End If

        ' BrowChoice is written only when the box is checked; an unchecked box leaves its earlier
        ' value in place.
        If CheckBox1.Checked Then My.Settings.BrowChoice = "N"
        My.Settings.Save()

        Close()
    End Sub

End Class
