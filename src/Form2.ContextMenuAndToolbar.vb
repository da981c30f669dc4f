' Handles Form2's grid context menu, toolbar buttons and grid edits. Context-menu items ending in
' 1 and several toolbar buttons pass their arguments straight to the matching main-menu handlers,
' so that behaviour lives in one place. Other buttons open modal dialogs or help. LoadBtn checks
' FrmURL, finds the last filled data row into LastN, resets the load state, then hands off to
' Form32 unless G_Wb_IE is "WB".
Option Strict Off
Option Explicit On

Partial Public Class Form2
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Opens two rows at positions 2 and 3 by adding two rows and moving the text of rows 2 onward
	''' down two places. Only Text moves, not BackColor, and column 0 is untouched. For example,
	''' with 6 rows r is 5, Rows becomes 8, and rows 5 to 2 land in rows 7 to 4.
	''' </summary>
	Private Sub ShiftRows()
		Dim i, k As Object, r As Integer
        r = Grid1.Rows - 1
        Grid1.Rows = Grid1.Rows + 2
        ' Working bottom up keeps each source row intact until it is copied; top down would
        ' overwrite row 4 before it moved to row 6.
        For i = r To 2 Step -1
            For k = 1 To Grid1.Cols - 1
                Grid1.Cell(i + 2, k).Text = Grid1.Cell(i, k).Text
            Next k
        Next i
        ' Rows 2 and 3 still hold their old text here: row 2 is reset to 0 and row 3 takes row 0's
        ' text, both coloured like row 0.
        For i = 1 To Grid1.Cols - 1
            Grid1.Cell(2, i).Text = 0
            Grid1.Cell(2, i).BackColor = Grid1.Cell(0, i).BackColor
            Grid1.Cell(3, i).Text = Grid1.Cell(0, i).Text
            Grid1.Cell(3, i).BackColor = Grid1.Cell(0, i).BackColor
        Next i
	End Sub
    ''' <summary>
    ''' Returns Txt with every occurrence of TxtQ removed; ChopQ("a,b,c", ",") gives "abc".
    ''' </summary>
    Function ChopQ(ByVal Txt As String, ByVal TxtQ As String) As String
        ChopQ = Replace(Txt, TxtQ, "")
    End Function
	
	 
	''' <summary>
	''' Only a right-button release opens the menu, placed at the pointer position relative to the
	''' grid.
	''' </summary>
	Private Sub Grid1_MouseUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid1.MouseUp
	   If e.Button = System.Windows.Forms.MouseButtons.Right Then
	      ContextMenuStrip1.Show(Grid1, e.X, e.Y)
	   End If
	End Sub
	
	Private Sub mCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCopy1.Click
	End Sub
	
	Private Sub mBlankColumn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	''' <summary>
	''' From here on, each context-menu handler forwards to the main-menu handler of the same name
	''' without the 1.
	''' </summary>
	Private Sub mDataColumn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mDataColumn1.Click
		mDataColumn_Click(sender, e)
	End Sub
	
	Private Sub mHotKey1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mHotKey1.Click
		mHotKey_Click(sender, e)
	End Sub
	
	Private Sub mKeyStroke1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mKeyStroke1.Click
		mKeyStroke_Click(sender, e)
	End Sub
	
	Private Sub mTimeDelay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mTimeDelay1.Click
		mTimeDelay_Click(sender, e)
	End Sub
	
	Private Sub mNewFormField1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mNewFormField1.Click
		mNewFormField_Click(sender, e)
	End Sub
	
	Private Sub mGoForwardLink1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mGoForwardLink1.Click
		mGoForwardLink_Click(sender, e)
	End Sub
	
	Private Sub mGoBack1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mGoBack1.Click
		mGoBack_Click(sender, e)
	End Sub
	
	Private Sub mWaitrefresh1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mWaitrefresh1.Click
		mWaitrefresh_Click(sender, e)
	End Sub
	
	Private Sub mMouseClick1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMouseClick1.Click
		mMouseClick_Click(sender, e)
	End Sub
	
	Private Sub Grid1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid1.Load
		
	End Sub
	
	Private Sub mMarkRowNotLoaded1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMarkRowNotLoaded1.Click
		mMarkRowNotLoaded_Click(sender, e)
	End Sub
	
	Private Sub mMarkRowLoaded1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mMarkRowLoaded1.Click
		mMarkRowLoaded_Click(sender, e)
	End Sub

	Private Sub mGetMouseCoord1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mGetMouseCoord1.Click
		mGetMouseCoord_Click(sender, e)
	End Sub
	Private Sub mCaptureMissingItems1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mCaptureMissingItems1.Click
		mCaptureMissingItems_Click(sender, e)
	End Sub
	
	''' <summary>
	''' Any cell edit marks the data unsaved and enables both save controls.
	''' </summary>
	Private Sub Grid1_CellChange(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.CellChangeEventArgs) Handles Grid1.CellChange
		 mSave.Enabled = True
		 SaveBtn.Enabled = True
		 SavedChanges = False
	End Sub
	
	Private Sub OpenBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBtn.Click
		mOpen_Click(sender, e)
	End Sub
	
	Private Sub SaveBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.Click
		mSave_Click(sender, e)
	End Sub
	
	Private Sub CapBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapBtn.Click
		' The Capture button starts a new recording through the New menu handler.
		mNew_Click(sender, e)
	End Sub
	
	Private Sub SetBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetBtn.Click
        OptionsFrm.ShowDialog()
	End Sub
	
	Private Sub HlpBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HlpBtn.Click
        Call ShowHDLHelp()
	End Sub
	
	Private Sub DemoBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DemoBtn.Click
        Call ViewDemo()
	End Sub
	
	Private Sub HeadBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadBtn.Click
		HeadingsFrm.ShowDialog()
	End Sub
	
	Private Sub LoadBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBtn.Click
		' A blank FrmURL only warns; answering Yes continues the load.
		If Len(Trim(FrmURL)) <= 0 Then
			If MsgBox("The Page URL is empty. Please either record a new load by clicking Capture button or Open an Existing file" & Chr(13) & Chr(10) & "Are you sure you want to start loading with an empty URL?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
				Exit Sub
			End If
		End If
        ' Row 4 holds the column headings, so data starts at row 5 and LastN stays 4 if no cell
        ' counts. In columns whose row-1 type is CHECKBOX or BUTTON, a cell counts only when it
        ' equals 1; any non-empty text counts elsewhere.
        LastN = 4
        For i = 5 To Grid1.Rows - 1
            For j = 1 To Grid1.Cols - 1
                If Len(Grid1.Cell(i, j).Text) > 0 Then
                    If UCase(Grid1.Cell(1, j).Text) = "CHECKBOX" Or UCase(Grid1.Cell(1, j).Text) = "BUTTON" Then
                        ' IsNumeric guards the next comparison, which converts the text to a
                        ' number and would throw on text like "abc".
                        If IsNumeric(Grid1.Cell(i, j).Text) Then
                            If Grid1.Cell(i, j).Text = 1 Then
                                LastN = i
                            End If
                        End If
                    Else
                        LastN = i
                    End If
                End If
            Next j
        Next i
        GotFirstTime = False
        GotIndex = 0
				
			' When G_Wb_IE is "WB", nothing more happens here; otherwise the form minimizes and
			' Form32 is shown.
			If G_Wb_IE <> "WB" Then
                WindowState = System.Windows.Forms.FormWindowState.Minimized
                Form32.Show()
			End If
 	End Sub
	Private Sub mFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mFile.Click
		
	End Sub
	
	Private Sub mUpdateDrivers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mUpdateDrivers.Click
		UpdDrvManually.ShowDialog()
	End Sub
End Class
