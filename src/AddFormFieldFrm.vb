' Inserts one column into Form2.Grid1 for a page field that the user defines by hand: its ID,
' name, type, a user field name and an XPath. The field type combo turns on an options list only
' for Radio and Combo Box, and those entries become the drop-down items of the new grid column. On
' Save the input is checked, a column is inserted at the active cell, its first six rows are
' filled according to the type, and the dialog closes. UnSetLockCol runs right after the insert,
' so the new column is white and editable before any text is written.
Option Strict Off
Option Explicit On

Friend Class AddFormFieldFrm
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Holds the last list-bearing type chosen (Radio or Combo Box). It is not updated for other
	''' types, so Radio, then Text, then Radio keeps the typed options, while Radio then Combo Box
	''' clears them.
	''' </summary>
	Dim OldFldType As String
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' With Option Strict Off, the Integer from Len is read as a Boolean, so an empty box adds
		' nothing and a non-zero length adds the entry.
		If Len(Text1.Text) Then
			List1.Items.Add(Text1.Text)
			Text1.Text = ""
			Text1.Focus()
		End If
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		' SelectedIndex is -1 when no entry is selected, so the removal is skipped.
		If List1.SelectedIndex >= 0 Then List1.Items.RemoveAt(List1.SelectedIndex)
	End Sub
	
	Private Sub FieldType_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FieldType.SelectedIndexChanged
		If FieldType.Text = "Radio" Then
			
			Picture1.Enabled = True
			Text1.Enabled = True
			Label5.Enabled = True
			Picture1.Enabled = True
			List1.Enabled = True
			Label5.Text = "Enter Options in this Radio Button"
			If OldFldType <> FieldType.Text Then List1.Items.Clear()
			OldFldType = FieldType.Text
		ElseIf FieldType.Text = "Combo Box" Then 
			Picture1.Enabled = True
			Label5.Text = "Enter Choices in the List"
			Text1.Enabled = True
			Label5.Enabled = True
			List1.Enabled = True
			Picture1.Enabled = True
			If OldFldType <> FieldType.Text Then List1.Items.Clear()
			OldFldType = FieldType.Text
		Else
			' Other types only disable the options controls and keep their entries. Save reads
			' List1 only for Radio and Combo Box.
			Picture1.Enabled = False
			Label5.Enabled = False
			Text1.Enabled = False
			List1.Enabled = False
		End If
	End Sub
	
	Private Sub AddFormFieldFrm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Label3.Text = "Use this form to Insert a field which is not recorded during Recording"
		Label3.Text = Label3.Text & vbCrLf & "Add the Field only if it exist in the HTML Document"
		Label3.Text = Label3.Text & vbCrLf & "Please define the ID, Name and Type of the field exactly as it appears in the Document"
		
	End Sub
	
    Private Sub SaveBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles SaveBtn.Click

        ' An ID or a name is required unless the type is one of the four exempt ones. The check
        ' that a type is empty runs only when an ID or name was given. With both fields empty and
        ' no type, the first message still shows, because an empty type is not exempt.
        If Len(FieldName.Text) <= 0 And Len(FieldID.Text) <= 0 Then
            If Not (FieldType.Text = "GoBack Link" Or FieldType.Text = "GoForward Link" Or FieldType.Text = "User Link" Or FieldType.Text = "WaitTillPageRefreshed") Then
                MsgBox("Please Enter either Field ID or Field Name")
                FieldName.Focus()
                Exit Sub
            End If
        ElseIf Len(FieldType.Text) <= 0 Then
            MsgBox("Please Select the Field Type")
            FieldType.Focus()
            Exit Sub
        End If

        ' Every later write targets ActiveCell.Col, so all six rows land on the column at the
        ' insert position.
        Form2.Grid1.InsertCol(Form2.Grid1.ActiveCell.Col, 1)
        ' InitGrid is called only while the grid has one fixed row or fewer.
        If Form2.Grid1.FixedRows <= 1 Then
            Call InitGrid()
        End If
        UnSetLockCol()
        If FieldType.Text = "Button" Then
            Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Input"
            Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "Button"
            Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
            Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
        ElseIf FieldType.Text = "CheckBox" Then 
			Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Input"
			Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "Checkbox"
			
			Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
			Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
            ' The column becomes a checkbox column, while its first six rows still hold the field
            ' description.
            Form2.Grid1.Column(Form2.Grid1.ActiveCell.Col).CellType = FlexCell.CellTypeEnum.CheckBox
        ElseIf FieldType.Text = "Radio" Then 
			Dim I As Integer
			
			Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Input"
			
			Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "Radio"
			
			Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
			Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
            ' A radio group is shown as a combo box column, like Combo Box. Only rows 0 and 1
            ' differ: "Input"/"Radio" here against "-1,-1"/"Select".
            Form2.Grid1.Column(Form2.Grid1.ActiveCell.Col).CellType = FlexCell.CellTypeEnum.ComboBox
            ' The loop runs zero times for an empty list, leaving the column's drop-down with no
            ' items.
            For I = 0 To List1.Items.Count - 1
                Form2.Grid1.ComboBox(Form2.Grid1.ActiveCell.Col).Items.Add(List1.Items(I).ToString)
            Next
        ElseIf FieldType.Text = "Combo Box" Then 
			Dim I As Integer
			
			Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "-1,-1"
			
			Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "Select"
			
			Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
			Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
            Form2.Grid1.Column(Form2.Grid1.ActiveCell.Col).CellType = FlexCell.CellTypeEnum.ComboBox
            For I = 0 To List1.Items.Count - 1
                Form2.Grid1.ComboBox(Form2.Grid1.ActiveCell.Col).Items.Add(List1.Items(I).ToString)
            Next
        ElseIf FieldType.Text = "Link" Then 
			
			Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Link"
			
			Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "User Link"
			
			Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
			Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
            ' Rows 2 down to the last row are drawn blue and underlined, so the whole column below
            ' the header looks like a hyperlink.
            Form2.Grid1.Range(2, Form2.Grid1.ActiveCell.Col, Form2.Grid1.Rows - 1, Form2.Grid1.ActiveCell.Col).ForeColor = System.Drawing.Color.Blue
            Form2.Grid1.Range(2, Form2.Grid1.ActiveCell.Col, Form2.Grid1.Rows - 1, Form2.Grid1.ActiveCell.Col).FontUnderline = True
        ElseIf FieldType.Text = "GoBack Link" Or FieldType.Text = "GoForward Link" Then 
			
			Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Link"
			
			Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = "User Link"
			
			Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
			Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
            ' This overwrites the XPath written just above. For "GoBack Link", row 5 ends as
            ' "GoBack" whatever was typed in XPathFld.
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = IIf(FieldType.Text = "GoBack Link", "GoBack", "GoForward")
            Form2.Grid1.Range(2, Form2.Grid1.ActiveCell.Col, Form2.Grid1.Rows - 1, Form2.Grid1.ActiveCell.Col).ForeColor = System.Drawing.Color.Blue
            Form2.Grid1.Range(2, Form2.Grid1.ActiveCell.Col, Form2.Grid1.Rows - 1, Form2.Grid1.ActiveCell.Col).FontUnderline = True
        Else
            Form2.Grid1.Cell(0, Form2.Grid1.ActiveCell.Col).Text = "Input"
            Form2.Grid1.Cell(1, Form2.Grid1.ActiveCell.Col).Text = FieldType.Text
            Form2.Grid1.Cell(2, Form2.Grid1.ActiveCell.Col).Text = FieldID.Text
            Form2.Grid1.Cell(3, Form2.Grid1.ActiveCell.Col).Text = FieldName.Text
            Form2.Grid1.Cell(4, Form2.Grid1.ActiveCell.Col).Text = UFldName.Text
            Form2.Grid1.Cell(5, Form2.Grid1.ActiveCell.Col).Text = XPathFld.Text
        End If
        ' The dialog closes only after a successful insert. Validation failures exit earlier and
        ' leave it open with focus on the faulty field.
        Close()
    End Sub
	
	Private Sub CancelBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
		Me.Close()
	End Sub
	
	
	''' <summary>
	''' Sets rows 2 to the end of the active column to a white background and unlocks that column,
	''' so the inserted field can be edited.
	''' </summary>
	Private Sub UnSetLockCol()
		Form2.Grid1.Range(2, Form2.Grid1.ActiveCell.Col, Form2.Grid1.Rows - 1, Form2.Grid1.ActiveCell.Col).BackColor = System.Drawing.Color.White
		Form2.Grid1.Column(Form2.Grid1.ActiveCell.Col).Locked = False
	End Sub
	
	Private Sub HelpBtn_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs)
        Main.ShowHDLHelp()
	End Sub

End Class
