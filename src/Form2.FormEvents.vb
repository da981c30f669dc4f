' Event handlers for the main editing form, coordinated through the shared SavedChanges flag.
' Editing the description sets it to False, and closing the form checks it to decide whether to
' prompt for a save. Load resets the document state and then either opens a file named on the
' command line or offers the browser preference dialog. Closing may cancel itself, and otherwise
' deletes a temporary grid file and closes every other open form. Resize keeps the grid and header
' image sized to the window.
Option Strict Off
Option Explicit On
Imports FlexCell
Imports System.IO
Partial Public Class Form2
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class, such as appCol1.Click below, can
    ''' attach to these controls.
    ''' </summary>
    Public WithEvents delRow1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents delCol1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSep21 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mFill1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fDownSelection1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fDown1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fUpSelection1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fUp1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fRightSelection1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fRight1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fLeftSelection1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fLeft1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mSepBeforeMark1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mSepResetCol11 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mResetColWidth1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mInsert1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mHotKey1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mKeyStroke1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mTimeDelay1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mDataColumn1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mNewFormField1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mGoForwardLink1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mGoBack1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mWaitrefresh1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mMouseClick1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mCaptureMissingItems1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mMarkRow1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mMarkRowNotLoaded1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mMarkRowLoaded1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mGetMouseCoord1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents FSwitch As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label


    ''' <summary>
    ''' Any change to the description marks the document unsaved and re-enables both save controls.
    ''' </summary>
    Private Sub DescTBox_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DescTBox.TextChanged
        mSave.Enabled = True
        SaveBtn.Enabled = True
        SavedChanges = False
    End Sub
    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Starts in the saved state so that closing an untouched form never asks to save.
        SavedChanges = True
        FileName = ""
        IsNew = False
        Grid1.DefaultFont = New System.Drawing.Font("Tahoma", 10)
        Me.Text = AppTitle


        FSwitch.SelectedIndex = 0


        ' Resets FrmArray to a single element whose FormID is 0.
        ReDim FrmArray(0)
        FrmArray(0).FormID = 0
        If CommandPassed Then
            ' Dir returns an empty string when the path has no match, so load stops here without
            ' opening anything.
            If Dir(ChopQ(CommandArg(1), """")) = "" Then
                MsgBox("File does not exist: " & CommandArg(1))
                Exit Sub
            End If
            ' Reuses the Open menu handler directly instead of repeating its logic.
            mOpen_Click(mOpen, New System.EventArgs())
        Else
            ' Reached only when no file was passed on the command line.
            If My.Settings.BrowChoice = "Y" Then
                PrefBrowser.ShowDialog()
            End If
        End If
    End Sub

    Private Sub Form2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim Response As Object
        If SavedChanges = False Then

            Response = MsgBox("Do you want to save the changes?", MsgBoxStyle.YesNoCancel)
            If Response = MsgBoxResult.Yes Then
                ' The save handler reports success only through SavedChanges. If it is still False
                ' afterwards, the save did not complete, so closing is cancelled to protect the
                ' edits.
                mSave_Click(mSave, New System.EventArgs())

                If SavedChanges = False Then

                    eventArgs.Cancel = True
                    Exit Sub
                Else
                    ' CancelWhileExit records whether the user aborted the exit. Answering No
                    ' falls through and leaves it unchanged.
                    CancelWhileExit = False

                End If
            ElseIf Response = MsgBoxResult.Cancel Then
                eventArgs.Cancel = True
                CancelWhileExit = True
                Exit Sub
            End If
        End If

        ' From here on, errors are ignored so that cleanup failures never block the close.
        On Error Resume Next

        If Dir(TempPath & "\tmphdl.cel") <> "" Then Kill(TempPath & "\tmphdl.cel")

        Dim fm As Form
        ' ToArray takes a snapshot because closing forms changes OpenForms during the loop. The
        ' Handle comparison skips this form, which is already closing.
        For Each fm In My.Application.OpenForms.Cast(Of Form).ToArray()
            If fm.Handle <> Me.Handle Then
                fm.Close()
                fm = Nothing

            End If
        Next fm

    End Sub

    Private Sub Form2_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize

        On Error Resume Next

        ' Grid width follows the primary screen's width, not the form's width. Errors are ignored,
        ' for example when a minimised form would give a negative height.
        Grid1.Width = Screen.PrimaryScreen.Bounds.Width - 10
        Grid1.Height = Me.Height - Image1.Height - 10
        Image1.Width = Me.Width - 10

    End Sub

    Sub mAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mAbout.Click

        ' An HDLEdition of "T" selects the trial About box, and any other value selects the
        ' standard one.
        If HDLEdition = "T" Then
            frmAboutTrial.ShowDialog()
        Else
            frmAbout.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Serves both the main menu and the appCol1 item, and adds one empty column at the end, so 5
    ''' columns become 6.
    ''' </summary>
    Sub mAppendCol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mAppendCol.Click, appCol1.Click

        Grid1.Cols = Grid1.Cols + 1

    End Sub

End Class
