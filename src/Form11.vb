Partial Friend Class Form11
	Inherits System.Windows.Forms.Form
	
	'File Variables
	
	Dim NoOfCols As Short
	Dim CNames() As String
	Dim IsFileValid As Boolean
	Dim SFormat As String 'Seperator Format
	
	'This is to store the columnames state
	
	Dim FirstColLine As Boolean
	Dim DelimChar As String 'This stores Delimiting Character
	
	Private Sub BckButt_Click()
		Me.Close()
		Form2.Show()
	End Sub

    Private Sub ChkNames_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkNames.CheckStateChanged
        If Len(TextPreview.Text) > 0 Then
            Call LoadTextFile() 'Reload
        End If
    End Sub
	
	Private Sub CnclButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles CnclButt.Click
		Me.Close()
	End Sub
	
	Private Sub Command1_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        cdOpen.Title = "Open Delimited File"
        cdOpen.Filter = "Comma Seperated Values (*.csv)|*.csv" _
        & "|Tab Delimited Files (*.tab)|*.tab" _
        & "|Text Files (*.txt)|*.txt" _
        & "|All Files (*.*)|*.*"

        cdOpen.ShowDialog()

        If Len(cdOpen.FileName) <> 0 Then
            TxtFile.Text = cdOpen.FileName
            Call LoadTextFile() 'Try to load text file
        End If
	End Sub

    Private Sub Form11_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub Form11_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel

        ' Only a close with reason None asks for confirmation; other reasons close without a
        ' prompt.
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.None Then

            If MsgBox("Are you sure you want to close this session", MsgBoxStyle.YesNo, "Cancel Session") = MsgBoxResult.Yes Then
                'Continue 
                Me.Close()
            Else
                Cancel = True 'Stop form unload.
            End If

        End If
        eventArgs.Cancel = Cancel
    End Sub
	
	Private Sub Form11_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		SFormat = ","
		TQ.Items.Add("Double Qoutes """)
		TQ.Items.Add("Single Quote '")
		TQ.Items.Add("<none>")
		' Matches Main.TextQ set below. TextPreview is still empty, so no reload happens.
		TQ.SelectedIndex = 0
		Main.TextQ = """"
	End Sub
	
	Private Sub HLPBUTT_Click()
	End Sub
	
	Private Sub Option1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option1.CheckedChanged
		If eventSender.Checked Then
			Dim Index As Short = Option1.GetIndex(eventSender)
			OthChr.Enabled = False
			Select Case Index
				Case 0
					SFormat = ","
				Case 1
					SFormat = vbTab
				Case 2
					SFormat = ";"
				Case 3
					SFormat = OthChr.Text
					OthChr.Enabled = True
			End Select
			'Reload the text file if necessary
            If Len(TextPreview.Text) > 0 Then
                ' An empty Other delimiter is not used for a reload; the user is sent to OthChr
                ' instead.
                If Index = 3 And Len(OthChr.Text) = 0 Then
                    MsgBox("Please enter Delimiting Char", MsgBoxStyle.Critical, "Stop")
                    OthChr.Focus()
                    Exit Sub
                End If
                Call LoadTextFile()
            End If
		End If
	End Sub
	
	Private Sub OthChr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OthChr.TextChanged
		SFormat = OthChr.Text
		If Len(TextPreview.Text) Then Call LoadTextFile()
	End Sub
	
	Private Sub HelpButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles HelpButt.Click
		Call ShowHDLHelp()
	End Sub
	
	Private Sub TQ_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TQ.SelectedIndexChanged
		If TQ.SelectedIndex = 0 Then
			Main.TextQ = """"
		ElseIf TQ.SelectedIndex = 1 Then 
			Main.TextQ = "'"
		ElseIf TQ.SelectedIndex = 2 Then 
			' An empty qualifier makes the preview split with plain Split.
			Main.TextQ = ""
		Else
			' Any other index, such as -1, uses the combo's own text as the qualifier.
			Main.TextQ = TQ.Text
		End If
		If Len(TextPreview.Text) > 0 Then LoadTextFile() 'Reload File
	End Sub
	
	Private Sub LoadTextFile()
		Dim S As String
		Dim C As Integer
		Dim TFileNo As Short
		Dim E As Boolean
		'This read the first lines of a text file
		TFileNo = FreeFile
		FileOpen(TFileNo, TxtFile.Text, OpenMode.Input)
		TextPreview.Text = ""
		C = 0
		E = True
		IsFileValid = True
		' C counts characters without line breaks, and the preview stops once 5000 are read, or
		' once the first line fails the qualifier check. Example: 1000-character lines give five
		' lines. Only the first line is passed with Init True.
		While Not EOF(TFileNo) And C < 5000 And IsFileValid
			S = LineInput(TFileNo)
			TextPreview.Text = TextPreview.Text & IIf(Len(TextPreview.Text) = 0, "", vbCrLf) & S
			C = C + Len(S)
			DelimitedPreview(S, E)
			E = False
			S = ""
		End While
		FileClose(TFileNo)
	End Sub
	
	''' <summary>
	''' Fills the preview grid. Row 0 holds column names and data follows, up to row 99, because the
	''' grid is reset to 100 rows. The first line sets NoOfCols and CNames; if it fails the
	''' qualifier check, IsFileValid goes False and Next refuses the file.
	''' </summary>
	Private Sub DelimitedPreview(ByVal Tline As String, ByVal Init As Boolean)
		Dim C() As String
		Dim N As Short
		Dim M As Short
		Dim OK As Boolean
		OK = True
		
		If Init Then 'This mean the header or first column names
			ColGrid.Clear()
			ColGrid.Rows = 100
			ColGrid.Cols = 0
			If Main.TextQ = "" Then
				C = Split(Tline, SFormat)
			Else
				Call MyTrim(Tline, C, OK, SFormat)
			End If
			'If there is text qualifier then checks for valid format
			If Len(Main.TextQ) = 0 Then
				NoOfCols = UBound(C) + 1
			Else
				If OK Then
					NoOfCols = UBound(C) + 1
					'If there is no valid error
				Else
					IsFileValid = False
					MsgBox("Invalid Text ")
					Exit Sub
				End If
			End If
			ColGrid.Cols = NoOfCols
			ColGrid.Row = 0
			ReDim CNames(UBound(C))
			For N = 0 To UBound(C)
				ColGrid.Col = N
				If ChkNames.CheckState = System.Windows.Forms.CheckState.Checked Then
					ColGrid.Text = C(N)
					CNames(N) = ChopQ(C(N), Main.TextQ)
				Else
					ColGrid.Text = "Col" & Trim(Str(N + 1))
					CNames(N) = "Col" & Trim(Str(N + 1))
					
					' Without names the first line is data, so it goes into row 1 under the
					' generated names Col1, Col2 and so on.
					ColGrid.Row = 1
					ColGrid.Col = N
					ColGrid.Text = ChopQ(C(N), Main.TextQ)
					ColGrid.Row = 0
				End If
			Next 
		Else
			If ColGrid.Row < 99 Then
				' Row 1 already holds the first line when names are generated, so the second line
				' goes to row 2.
				If ColGrid.Row = 0 And ChkNames.CheckState = System.Windows.Forms.CheckState.Unchecked Then
					ColGrid.Row = ColGrid.Row + 2
				Else
					ColGrid.Row = ColGrid.Row + 1
				End If
				If Len(Main.TextQ) = 0 Then
					C = Split(Tline, SFormat)
				Else
					Call MyTrim(Tline, C, OK, SFormat)
				End If
				
				If OK Then 'Normal Data
					' A single-field line is shown in a widened column 0. Fields beyond NoOfCols
					' are dropped, and shorter lines fill only the leading columns.
					If UBound(C) = 0 Then
						'Only one column must be a comment line
						ColGrid.Col = 0
						ColGrid.Text = C(0)
						ColGrid.ColWidth(0) = 5000
						Exit Sub
					ElseIf UBound(C) + 1 <= NoOfCols Then 
						M = UBound(C)
					Else
						M = NoOfCols - 1
					End If
					For N = 0 To M
						ColGrid.Col = N
						ColGrid.Text = ChopQ(C(N), Main.TextQ)
					Next 
				End If
			End If
		End If
	End Sub
	
	Private Sub NXTButt_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles NxtButt.Click
		
		' IsFileValid starts False, so Next is refused until a file has been previewed.
		If Not IsFileValid Then
			MsgBox("Invalid File", MsgBoxStyle.Critical, "Stop")
			Exit Sub
		End If
		
		If Len(SFormat) = 0 Then
			MsgBox("Please enter Delimiting Char", MsgBoxStyle.Critical, "Stop")
			OthChr.Focus()
			Exit Sub
		End If
		
		If ChkNames.CheckState = System.Windows.Forms.CheckState.Checked Then
			FirstColLine = True
		Else
			FirstColLine = False
		End If
		DelimChar = SFormat
		Call LoadFileInGrid()
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Appends after the last row holding any non-blank cell. Row 0 and column 0 are neither
	''' scanned nor written, and data goes to columns 1 onward.
	''' </summary>
	Private Sub LoadFileInGrid()
		'THIS READS THROUGH THE WHOLE FILE TO LOAD IN FORM
		'NOTE, THIS PROCEDURE is Designded to be fail safe and will not overwrite data
		' in the table it only appends to the end of last column
		
		Dim C() As String
		Dim TFileNo As Short
		Dim FirstLine As Boolean
		Dim OverWriteCols As Boolean
		Dim S As String
        Dim LastRow As Integer
        Dim Row As Double
        Dim Col As Integer
		
		Dim N As Short
		Dim TColCount As Integer
		'This read the first lines of a text file
		TFileNo = FreeFile
		OverWriteCols = True
		FileOpen(TFileNo, TxtFile.Text, OpenMode.Input)
		'Finds out last written row in the table
        LastRow = 0
		' Col walks rows here and N walks columns. With no filled rows, LastRow stays 0 and
		' writing starts at row 1.
		For Col = 1 To Form2.Grid1.Rows - 1
			For N = 1 To Form2.Grid1.Cols - 1
				If Len(Trim(Form2.Grid1.Cell(Col, N).Text)) > 0 Then LastRow = Col
			Next 
		Next 
		
		Row = LastRow + 1 'Next Line
		TColCount = 0
		While Not EOF(TFileNo)
			S = LineInput(TFileNo)
			' FirstLine receives MyTrim's success flag, so lines whose qualifiers do not close
			' correctly are skipped without a message.
			Call MyTrim(S, C, FirstLine, DelimChar)
			If FirstLine Then
				If Row >= Form2.Grid1.Rows Then Form2.Grid1.Rows = Form2.Grid1.Rows + 100
                ' The column check runs once, on the first parsed line, which is the header line
                ' when FirstColLine is set. Example: Cols 5 gives data columns 1 to 4; a six-field
                ' line has UBound 5 > 3, and expanding sets Cols to 7.
                If OverWriteCols Then
                    If UBound(C) > Form2.Grid1.Cols - 2 Then
                        If MsgBox("The File Contains more columns than the Fields in the Form. Do you want to expand the spreadsheet?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            FileClose(TFileNo)
                            ' Declining ends the import before any cell is written.
                            Exit Sub
                        Else
                            Form2.Grid1.Cols = UBound(C) + 2
                            OverWriteCols = False
                        End If
                    Else
                        OverWriteCols = False
                    End If

                End If

                'Can't load first line because it is columns names
                If TColCount = 0 And FirstColLine Then
                    ' TColCount is 0 only until the first parsed line, so just that one line is
                    ' dropped as names.
                    TColCount = TColCount + 1
                Else
                    For Col = 0 To UBound(C)
                        If Col < Form2.Grid1.Cols - 1 Then
                            Form2.Grid1.Cell(Row, Col + 1).Text = ChopQ(C(Col), Main.TextQ)
                        Else
                            ' Lines wider than the first still grow the grid one column at a time.
                            Form2.Grid1.Cols = Form2.Grid1.Cols + 1
                            Form2.Grid1.Cell(Row, Col + 1).Text = ChopQ(C(Col), Main.TextQ)
                        End If
                    Next Col
                    Row = Row + 1
                    TColCount = TColCount + 1
                End If
			End If
			
		End While
		FileClose(TFileNo)

    End Sub


    ''' <summary>
    ''' Removes every occurrence of TxtQ, not just the enclosing pair, so qualifiers inside a value
    ''' are lost too. An empty TxtQ leaves the text as it is.
    ''' </summary>
    Function ChopQ(ByVal Txt As String, ByVal TxtQ As String) As String
		ChopQ = Replace(Txt, TxtQ, "")
	End Function
	
	''' <summary>
	''' Splits one line on DF, keeping a field whole when it starts with Main.TextQ so delimiters
	''' inside the qualifiers stay in it. Qualifiers stay in the output; ChopQ strips them later.
	''' Example with DF "," and qualifier ": "a,b",c gives "a,b" (quotes kept) and c.
	''' </summary>
	Sub MyTrim(ByVal Txt As String, ByRef C() As String, ByRef SuccessFlag As Boolean, ByVal DF As String)
		Dim N As Integer
		Dim J As Integer
		Dim K As Integer
		Dim T As Integer
		'THIS BREAKS THE ROW TEXT INTO SEPARATE COLUMNS
		Dim D() As String
		
		N = 1
		J = 0
		ReDim D(0)
		SuccessFlag = True
		
		While N <= Len(Txt)
			K = InStr(N, Txt, DF)
			If K Then
				'If J then is because there are more columns
				If J Then
					ReDim Preserve D(J)
				End If
				D(J) = Mid(Txt, N, K - N)
				'Check if uses text qualifier to ignore commas within quotes
				If Len(Main.TextQ) > 0 And Strings.Left(D(J), 1) = Main.TextQ Then
					' The closing qualifier must be the last character or be followed directly by
					' DF. Anything else sets SuccessFlag False and stops parsing the line.
					K = InStr(N + 1, Txt, Main.TextQ)
					If K Then
						
						If K = Len(Txt) Then
							D(J) = Mid(Txt, N, K - (N - 1))
						ElseIf K < Len(Txt) Then 
							'Move to next character
							
							If Mid(Txt, K + 1, 1) <> DF Then
								SuccessFlag = False
								Exit While
							Else
								D(J) = Mid(Txt, N, K - (N - 1))
							End If
						End If
					Else
						SuccessFlag = False
						Exit While
					End If
					' Skips past the closing qualifier and the delimiter that follows it.
					N = K + 2
				Else
					N = K + 1
				End If
			Else
				'This must be the End of line or last column
				If J Then ReDim Preserve D(J)
				D(J) = Mid(Txt, N, Len(Txt) - (N - 1))
				N = Len(Txt) + 1
			End If
			J = J + 1 'Index For Next Column
		End While
		
		' A trailing delimiter yields one extra empty field, so "a,b," gives three fields.
		If Strings.Right(Txt, 1) = DF Then
			If J Then ReDim Preserve D(J)
			D(J) = ""
		End If
		
		ReDim C(UBound(D))
		For T = 0 To UBound(D)
			C(T) = D(T)
		Next 
	End Sub
End Class
