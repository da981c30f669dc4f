' Modal dialog for editing Form2's column headings. Row 4 of the main grid is copied into both
' rows of HeadGrid1. OK writes the edited row back, and marks the data unsaved only if a row was
' edited. Cancel closes without writing.
Option Strict Off
Option Explicit On

Friend Class HeadingsFrm
	Inherits System.Windows.Forms.Form
	Dim HeadChange As Boolean
	''' <summary>
	''' Row 0 shows the current headings and row 1 is the editable copy. Column 0 is hidden by zero
	''' width, and the other widths mirror the main grid.
	''' </summary>
	Private Sub HeadingsFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        HeadGrid1.BackColorFixed = Form2.Grid1.BackColorFixed
        HeadGrid1.BackColorFixedSel = Form2.Grid1.BackColorFixedSel
        HeadGrid1.Row(1).Height = 30
        HeadGrid1.Column(0).Width = 0
		HeadGrid1.Cols = Form2.Grid1.Cols
		HeadChange = False
		For j = 1 To Form2.Grid1.Cols - 1
            HeadGrid1.Cell(0, j).Text = Form2.Grid1.Cell(4, j).Text
            HeadGrid1.Cell(1, j).Text = Form2.Grid1.Cell(4, j).Text
            HeadGrid1.Column(j).Width = Form2.Grid1.Column(j).Width
		Next j
	End Sub
	
    Private Sub HeadGrid1_EditRow(ByVal Sender As System.Object, ByVal e As FlexCell.Grid.EditRowEventArgs) Handles HeadGrid1.EditRow
		HeadChange = True
	End Sub
	
    Private Sub OKBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        ' If the main grid has at most one fixed row, InitGrid rebuilds it first. The column count
        ' is then resynced, so the write-back loop matches it.
        If Form2.Grid1.FixedRows <= 1 Then
            Call InitGrid()
            HeadGrid1.Cols = Form2.Grid1.Cols
        End If
        For j = 1 To HeadGrid1.Cols - 1
            Form2.Grid1.Cell(4, j).Text = HeadGrid1.Cell(1, j).Text
        Next j
        If HeadChange Then
            Form2.mSave.Enabled = True
            Form2.SaveBtn.Enabled = True
            Form2.SavedChanges = False
        End If
        Me.Close()
	End Sub
	
    Private Sub CancelBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
		Me.Close()
	End Sub
	
    Private Sub HeadGrid1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeadGrid1.Load
		
	End Sub
	
    Private Sub HeadingsFrm_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
		' Height stays at 147 on every resize; only the width can change.
		Me.Height = 147
	End Sub
End Class
