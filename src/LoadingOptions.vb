' A Windows Forms dialog that gathers the options for a row-processing run and writes them into
' shared fields on Main before closing. On load it fills the retry-time list with 1 to 60, selects
' 10, and mirrors three Main flags into their checkboxes. The three range radio buttons decide
' whether the From/To boxes can be edited, and the second and third fall back to the first when
' Main.HDLEdition is "T". OK checks the URL and the custom range, turns the chosen range into grid
' row indices using Form2.Grid1.FixedRows, and then copies each setting to Main. Cancel only sets
' Main.CancelLoading and closes.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class LoadingOptions
    Inherits System.Windows.Forms.Form


    Private Sub LoadingOptions_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim z As Short

        TryTime.Items.Clear()

        ' OKBtn_click multiplies the chosen entry by 1000 to get Main.RetryTime, so the default of
        ' 10 becomes 10000.
        For z = 1 To 60
            TryTime.Items.Add(CStr(z))

        Next
        TryTime.Text = "10"

        If Main.SkipSuccessRows = True Then
            SkipSuccessRowsChk.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            SkipSuccessRowsChk.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If Main.WaitFlag = True Then
            WaitChk.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            WaitChk.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If

        If Main.ProcessLineItems = True Then
            ProcessLineItemsChk.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            ProcessLineItemsChk.CheckState = System.Windows.Forms.CheckState.Unchecked
        End If



    End Sub



    Private Sub RangeOption1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RangeOption1.CheckedChanged


        ' CheckedChanged fires for both the button being checked and the one being unchecked, so
        ' only the newly checked button acts. The sender is late-bound, which works because Option
        ' Strict is Off.
        If (eventSender.Checked) Then

            FromRows.Enabled = False
            ToRows.Enabled = False

        End If

    End Sub


    Private Sub RangeOption2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RangeOption2.CheckedChanged


        If (eventSender.Checked) Then

            ' Setting RangeOption1.Checked raises RangeOption1_CheckedChanged, and that handler
            ' disables the From/To boxes. This handler therefore exits without touching them.
            If Main.HDLEdition = "T" Then
                MsgBox("This option available only in Registered version")
                RangeOption1.Checked = True

                Exit Sub

            End If

            FromRows.Enabled = False
            ToRows.Enabled = False

        End If
    End Sub


    Private Sub RangeOption3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RangeOption3.CheckedChanged


        If (eventSender.Checked) Then

            If Main.HDLEdition = "T" Then
                MsgBox("This option available only in Registered version")
                RangeOption1.Checked = True

                Exit Sub

            End If

            ' Only the custom-range option enables the boxes that OKBtn_click later reads and
            ' validates.
            FromRows.Enabled = True
            ToRows.Enabled = True

            FromRows.Focus()


        End If
    End Sub

    Private Sub OKBtn_click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles OKBtn.Click

        ' An empty URL is rejected only when navigation to the start page is requested.
        If Len(URLTbox.Text) <= 0 And NavChk.CheckState = System.Windows.Forms.CheckState.Checked Then

            MsgBox("Invalid URL for start page." & vbCrLf & "Please enter either a valid URL for start page or Uncheck the Navigate to Start Page option")
            Exit Sub
        End If


        If RangeOption3.Checked = True Then

            If Not IsNumeric(FromRows.Text) Then
                MsgBox("Please enter Numeric value only")
                FromRows.Focus()
                Exit Sub
            End If

            If Len(FromRows.Text) <= 0 Then
                MsgBox("Please enter Starting Row")
                FromRows.Focus()
                Exit Sub
            End If


            ' Int truncates a fractional entry before the bounds check, so 3.7 is treated as row
            ' 3. The accepted range is 1 to LastN.
            If Int(CDbl(FromRows.Text)) > Main.LastN Or Int(CDbl(FromRows.Text)) < 1 Then

                MsgBox("Invalid Number. Must be between 1 and " & CStr(Main.LastN))

                FromRows.Focus()
                Exit Sub
            End If

            If Not IsNumeric(ToRows.Text) Then
                MsgBox("Please enter Numeric value for To Rows")
                ToRows.Focus()
                Exit Sub
            End If


            If Len(ToRows.Text) <= 0 Then
                MsgBox("Please Enter Ending Row")
                ToRows.Focus()
                Exit Sub
            End If

            ' The upper bound subtracts the same offset that is added to EndRow below, so EndRow
            ' never exceeds LastN. ToRows below FromRows is rejected as well.
            If Int(CDbl(ToRows.Text)) > Main.LastN - (Form2.Grid1.FixedRows - 1) Or Int(CDbl(ToRows.Text)) < 1 Or Int(CDbl(ToRows.Text)) < Int(CDbl(FromRows.Text)) Then

                MsgBox("Invalid Number. Must be between 1 and " & CStr(Main.LastN - (Form2.Grid1.FixedRows - 1)))

                ToRows.Focus()
                Exit Sub
            End If
            
        End If

        If RangeOption1.Checked = True Then

            ' When the whole range is chosen, the run starts at the first row after the fixed
            ' header rows and ends at LastN.
            Main.StartRow = Form2.Grid1.FixedRows

            Main.EndRow = Main.LastN

        ElseIf RangeOption2.Checked = True Then

            ' The grid's current selection is used as is, without further bounds checking.
            Main.StartRow = Form2.Grid1.Selection.FirstRow
            Main.EndRow = Form2.Grid1.Selection.LastRow

        ElseIf RangeOption3.Checked = True Then

            ' Entries are 1-based over the data rows and are shifted past the fixed rows. For
            ' example, with FixedRows = 2, From 5 and To 8 give StartRow 6 and EndRow 9.
            Main.StartRow = CInt(Int(CDbl(FromRows.Text)) + (Form2.Grid1.FixedRows - 1))

            Main.EndRow = CInt(Int(CDbl(ToRows.Text)) + (Form2.Grid1.FixedRows - 1))

        End If

        If StepModeChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            Main.StepMode = True

        Else
            Main.StepMode = False

        End If

        ' StepFlag is set to True on every confirmed OK, whether or not step mode is checked.
        Main.StepFlag = True

        Main.FrmURL = URLTbox.Text

        If NavChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            Main.NavEachRow = True
        Else
            Main.NavEachRow = False

        End If
        Main.SpeedTime = SL1.Value
        ' When TryOpt1 is not selected, the retry behaviour is stored as the string "Pause".
        If TryOpt1.Checked = True Then
            Main.TryOption = "Skip"
        Else
            Main.TryOption = "Pause"
        End If
        Main.RetryTime = CInt(CDbl(TryTime.Text) * 1000)

        If SkipSuccessRowsChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            Main.SkipSuccessRows = True
        Else

            Main.SkipSuccessRows = False
        End If

        If WaitChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            Main.WaitFlag = True

        Else
            Main.WaitFlag = False

        End If
        If ProcessLineItemsChk.CheckState = System.Windows.Forms.CheckState.Checked Then
            Main.ProcessLineItems = True
        Else
            Main.ProcessLineItems = False

        End If

            Me.Close()

    End Sub


    Private Sub CancelBtn_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles CancelBtn.Click

        ' Cancel leaves every other Main setting unchanged and only signals through CancelLoading.
        Main.CancelLoading = True
        Me.Close()

    End Sub


    Private Sub HelpBtn_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles HelpBtn.Click

    End Sub

End Class
