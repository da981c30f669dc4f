' Stand-in for the FlexCell grid control (FlexCell.Grid), which is not available here: a small working
' replacement written from the program's calls.
' The data lives in a model of its own (a list of rows of cell records); a DataGridView in virtual mode
' shows it, one grid row/column per DataGridView row/column, and reads values and styles from the model.
Imports System.IO
Imports System.Text
Imports System.Globalization

Namespace FlexCell

    Public Enum CellTypeEnum
        TextBox = 0
        CheckBox = 1
        ComboBox = 2
    End Enum

    Public Class Grid
        Inherits UserControl

        Public Class CellChangeEventArgs
            Inherits EventArgs
            Public ReadOnly Row As Integer
            Public ReadOnly Col As Integer
            Public Sub New(ByVal row As Integer, ByVal col As Integer)
                Me.Row = row
                Me.Col = col
            End Sub
        End Class

        Public Class EditRowEventArgs
            Inherits EventArgs
            Public ReadOnly Row As Integer
            Public Sub New(ByVal row As Integer)
                Me.Row = row
            End Sub
        End Class

        Public Event CellChange(ByVal Sender As Object, ByVal e As Grid.CellChangeEventArgs)
        Public Event EditRow(ByVal Sender As Object, ByVal e As Grid.EditRowEventArgs)

        ' ---- model ----
        Friend Class CellData
            Public Text As String = ""
            Public Back As Integer          ' ARGB, 0 = none of its own
            Public Fore As Integer          ' ARGB, 0 = none of its own
            Public FontName As String       ' Nothing = default font's name
            Public FontSize As Single       ' 0 = default font's size
            Public Style As Integer         ' FontStyle bits added to the default font's style
        End Class

        Friend Class ColData
            Public Width As Integer = -1    ' -1 = default width
            Public Locked As Boolean
            Public CellType As CellTypeEnum = CellTypeEnum.TextBox
            Public Combo As New GridComboBox()
        End Class

        Private Const FileHeader As String = "FlexCellStandIn" & vbTab & "1"
        Private Const DefaultColWidth As Integer = 72
        Private Const DefaultRowHeight As Integer = 20

        Private cells As New List(Of CellData())
        Private rowHeights As New List(Of Integer)      ' -1 = default height
        Private colInfo As New List(Of ColData)
        Private nCols As Integer
        Private mFixedRows As Integer = 1
        Private mDisplayRowNumber As Boolean
        Private mDefaultFont As Font
        Private fontCache As New Dictionary(Of String, Font)

        Private mBackColorBkg As Color = Color.FromArgb(128, 128, 128)
        Private mBackColorFixed As Color = Color.FromArgb(212, 208, 200)
        Private mBackColorFixedSel As Color = Color.FromArgb(180, 180, 180)
        Private mBackColorSel As Color = Color.FromArgb(182, 189, 210)
        Private mGridColor As Color = Color.FromArgb(192, 192, 192)

        ' ---- view ----
        Private WithEvents dgv As GridView
        Private customRows As New List(Of Integer)      ' view rows whose row state was changed from the template
        Private syncing As Boolean
        Private repaintPending As Boolean
        Private editPushed As Boolean

        Private Class GridView
            Inherits DataGridView
            Public Sub New()
                DoubleBuffered = True
            End Sub
            Public ReadOnly Property HScrollHeight() As Integer
                Get
                    Return If(HorizontalScrollBar.Visible, HorizontalScrollBar.Height, 0)
                End Get
            End Property

        End Class

        Public Sub New()
            dgv = New GridView()
            dgv.Dock = DockStyle.Fill
            dgv.VirtualMode = True
            dgv.RowHeadersVisible = False
            dgv.ColumnHeadersVisible = False
            dgv.AllowUserToAddRows = False
            dgv.AllowUserToDeleteRows = False
            dgv.AllowUserToOrderColumns = False
            dgv.AllowUserToResizeRows = False
            dgv.SelectionMode = DataGridViewSelectionMode.CellSelect
            dgv.MultiSelect = True
            dgv.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            dgv.ShowCellToolTips = False
            dgv.RowTemplate.Height = DefaultRowHeight
            dgv.RowTemplate.MinimumHeight = 2
            dgv.BackgroundColor = mBackColorBkg
            dgv.GridColor = mGridColor
            dgv.BorderStyle = BorderStyle.None
            Controls.Add(dgv)
            Controls.Add(topStrip)
            Controls.Add(leftStrip)
            SetCount(2, 2)
            SyncView()
        End Sub

        ' ================= properties =================

        Public Property Rows() As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Rows")
                SetCount(value, nCols)
                SyncRows()
            End Set
        End Property

        Public Property Cols() As Integer
            Get
                Return nCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("Cols")
                SetCount(cells.Count, value)
                SyncView()
            End Set
        End Property

        Public Property FixedRows() As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentOutOfRangeException("FixedRows")
                mFixedRows = value
                SyncRows()
            End Set
        End Property

        Public Property DisplayRowNumber() As Boolean
            Get
                Return mDisplayRowNumber
            End Get
            Set(ByVal value As Boolean)
                mDisplayRowNumber = value
                Repaint()
            End Set
        End Property

        Public Property BackColorBkg() As Color
            Get
                Return mBackColorBkg
            End Get
            Set(ByVal value As Color)
                mBackColorBkg = value
                dgv.BackgroundColor = value
            End Set
        End Property

        Public Property BackColorFixed() As Color
            Get
                Return mBackColorFixed
            End Get
            Set(ByVal value As Color)
                mBackColorFixed = value
                Repaint()
            End Set
        End Property

        Public Property BackColorFixedSel() As Color
            Get
                Return mBackColorFixedSel
            End Get
            Set(ByVal value As Color)
                mBackColorFixedSel = value
                Repaint()
            End Set
        End Property

        Public Property BackColorSel() As Color
            Get
                Return mBackColorSel
            End Get
            Set(ByVal value As Color)
                mBackColorSel = value
                Repaint()
            End Set
        End Property

        Public Property GridColor() As Color
            Get
                Return mGridColor
            End Get
            Set(ByVal value As Color)
                mGridColor = value
                dgv.GridColor = value
            End Set
        End Property

        ' kept for the designer; check boxes are drawn by the view
        Public Property CheckedImage() As Image
        Public Property UncheckedImage() As Image

        ''' <summary>The font of cells that have none of their own (the control's Font until set).</summary>
        Public Shadows Property DefaultFont() As Font
            Get
                If mDefaultFont IsNot Nothing Then Return mDefaultFont
                Return Me.Font
            End Get
            Set(ByVal value As Font)
                mDefaultFont = value
                fontCache.Clear()
                Repaint()
            End Set
        End Property

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            fontCache.Clear()
            Repaint()
        End Sub

        ' ================= accessors =================

        Public Function Cell(ByVal row As Integer, ByVal col As Integer) As Cell
            CheckCell(row, col)
            Return New Cell(Me, row, col)
        End Function

        Public Function Range(ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer) As Range
            CheckCell(row1, col1)
            CheckCell(row2, col2)
            Return New Range(Me, Math.Min(row1, row2), Math.Min(col1, col2), Math.Max(row1, row2), Math.Max(col1, col2))
        End Function

        Public ReadOnly Property Selection() As Selection
            Get
                Return New Selection(Me)
            End Get
        End Property

        Public ReadOnly Property ActiveCell() As ActiveCell
            Get
                Return New ActiveCell(Me)
            End Get
        End Property

        Public Function Column(ByVal col As Integer) As Column
            CheckCell(0, col, False)
            Return New Column(Me, col)
        End Function

        Public Function Row(ByVal rowIndex As Integer) As Row
            CheckCell(rowIndex, 0, True, False)
            Return New Row(Me, rowIndex)
        End Function

        Public Function ComboBox(ByVal col As Integer) As GridComboBox
            CheckCell(0, col, False)
            Return colInfo(col).Combo
        End Function

        ' ================= structure =================

        Public Sub InsertCol(ByVal col As Integer, ByVal count As Integer)
            If col < 0 OrElse col > nCols OrElse count < 0 Then Throw New ArgumentOutOfRangeException("col")
            For r As Integer = 0 To cells.Count - 1
                Dim old() As CellData = cells(r)
                Dim arr(nCols + count - 1) As CellData
                Array.Copy(old, 0, arr, 0, col)
                Array.Copy(old, col, arr, col + count, nCols - col)
                cells(r) = arr
            Next
            For i As Integer = 1 To count
                colInfo.Insert(col, New ColData())
            Next
            nCols += count
            SyncView()
        End Sub

        Friend Sub DeleteCols(ByVal col1 As Integer, ByVal col2 As Integer)
            Dim count As Integer = col2 - col1 + 1
            For r As Integer = 0 To cells.Count - 1
                Dim old() As CellData = cells(r)
                Dim arr(nCols - count - 1) As CellData
                Array.Copy(old, 0, arr, 0, col1)
                Array.Copy(old, col2 + 1, arr, col1, nCols - col2 - 1)
                cells(r) = arr
            Next
            colInfo.RemoveRange(col1, count)
            nCols -= count
            SyncView()
        End Sub

        Friend Sub InsertRowsAt(ByVal row As Integer, ByVal count As Integer)
            For i As Integer = 1 To count
                cells.Insert(row, New CellData(nCols - 1) {})
                rowHeights.Insert(row, -1)
            Next
            SyncRows()
        End Sub

        Friend Sub DeleteRows(ByVal row1 As Integer, ByVal row2 As Integer)
            cells.RemoveRange(row1, row2 - row1 + 1)
            rowHeights.RemoveRange(row1, row2 - row1 + 1)
            SyncRows()
        End Sub

        Private Sub SetCount(ByVal newRows As Integer, ByVal newColCount As Integer)
            If newColCount <> nCols Then
                For r As Integer = 0 To cells.Count - 1
                    Dim arr() As CellData = cells(r)
                    ReDim Preserve arr(newColCount - 1)
                    cells(r) = arr
                Next
                While colInfo.Count < newColCount
                    colInfo.Add(New ColData())
                End While
                If colInfo.Count > newColCount Then colInfo.RemoveRange(newColCount, colInfo.Count - newColCount)
                nCols = newColCount
            End If
            While cells.Count < newRows
                cells.Add(New CellData(nCols - 1) {})
                rowHeights.Add(-1)
            End While
            If cells.Count > newRows Then
                cells.RemoveRange(newRows, cells.Count - newRows)
                rowHeights.RemoveRange(newRows, rowHeights.Count - newRows)
            End If
        End Sub

        ''' <summary>A fresh blank document with the current Rows and Cols.</summary>
        Public Sub NewFile()
            Dim r As Integer = cells.Count, c As Integer = nCols
            cells.Clear()
            rowHeights.Clear()
            colInfo.Clear()
            nCols = 0
            mFixedRows = 1
            SetCount(r, c)
            SyncView()
            ResetCurrentCell()
        End Sub

        ' ================= model helpers used by the accessor classes =================

        Friend Sub CheckCell(ByVal row As Integer, ByVal col As Integer, Optional ByVal checkRow As Boolean = True, Optional ByVal checkCol As Boolean = True)
            If checkRow AndAlso (row < 0 OrElse row >= cells.Count) Then Throw New ArgumentOutOfRangeException("row", "Row " & row & " is out of range")
            If checkCol AndAlso (col < 0 OrElse col >= nCols) Then Throw New ArgumentOutOfRangeException("col", "Column " & col & " is out of range")
        End Sub

        Friend Function GetData(ByVal row As Integer, ByVal col As Integer, ByVal create As Boolean) As CellData
            Dim cd As CellData = cells(row)(col)
            If cd Is Nothing AndAlso create Then
                cd = New CellData()
                cells(row)(col) = cd
            End If
            Return cd
        End Function

        Friend Function IsFixed(ByVal row As Integer, ByVal col As Integer) As Boolean
            Return row < mFixedRows OrElse col = 0
        End Function

        Friend Function GetText(ByVal row As Integer, ByVal col As Integer) As String
            Dim cd As CellData = cells(row)(col)
            If cd Is Nothing Then Return ""
            Return cd.Text
        End Function

        ''' <summary>Sets a cell's text; returns True when it changed.</summary>
        Friend Function SetText(ByVal row As Integer, ByVal col As Integer, ByVal value As String) As Boolean
            If value Is Nothing Then value = ""
            Dim cd As CellData = cells(row)(col)
            If cd Is Nothing Then
                If value.Length = 0 Then Return False
                cd = GetData(row, col, True)
            End If
            If cd.Text = value Then Return False
            cd.Text = value
            Repaint()
            Return True
        End Function

        Friend Function BackArgb(ByVal row As Integer, ByVal col As Integer) As Integer
            Dim cd As CellData = cells(row)(col)
            If cd IsNot Nothing AndAlso cd.Back <> 0 Then Return cd.Back
            If IsFixed(row, col) Then Return mBackColorFixed.ToArgb()
            Return -1   ' white
        End Function

        Friend Function ForeArgb(ByVal row As Integer, ByVal col As Integer) As Integer
            Dim cd As CellData = cells(row)(col)
            If cd IsNot Nothing AndAlso cd.Fore <> 0 Then Return cd.Fore
            Return Color.Black.ToArgb()
        End Function

        Friend Function CellFont(ByVal row As Integer, ByVal col As Integer) As Font
            Return MakeFont(cells(row)(col))
        End Function

        Private Function MakeFont(ByVal cd As CellData) As Font
            Dim df As Font = DefaultFont
            If cd Is Nothing OrElse (cd.FontName Is Nothing AndAlso cd.FontSize = 0 AndAlso cd.Style = 0) Then Return df
            Dim name As String = If(cd.FontName, df.Name)
            Dim size As Single = If(cd.FontSize > 0, cd.FontSize, df.SizeInPoints)
            Dim style As FontStyle = CType(df.Style Or cd.Style, FontStyle)
            Dim key As String = name & "|" & size.ToString(CultureInfo.InvariantCulture) & "|" & CInt(style)
            Dim f As Font = Nothing
            If Not fontCache.TryGetValue(key, f) Then
                f = New Font(name, size, style, GraphicsUnit.Point)
                fontCache(key) = f
            End If
            Return f
        End Function

        Friend Sub SetFont(ByVal row As Integer, ByVal col As Integer, ByVal name As String, ByVal size As Single, ByVal style As Integer)
            Dim cd As CellData = GetData(row, col, True)
            Dim df As Font = DefaultFont
            If name IsNot Nothing AndAlso name = df.Name Then name = Nothing
            If size = df.SizeInPoints Then size = 0
            cd.FontName = name
            cd.FontSize = size
            cd.Style = style And Not CInt(df.Style)
            Repaint()
        End Sub

        Friend Function GetColData(ByVal col As Integer) As ColData
            Return colInfo(col)
        End Function

        Friend Function GetRowHeight(ByVal row As Integer) As Integer
            Return If(rowHeights(row) < 0, DefaultRowHeight, rowHeights(row))
        End Function

        Friend Sub SetRowHeight(ByVal row As Integer, ByVal value As Integer)
            rowHeights(row) = Math.Max(0, value)
            SyncRows()
        End Sub

        Friend Function GetColWidth(ByVal col As Integer) As Integer
            Return If(colInfo(col).Width < 0, DefaultColWidth, colInfo(col).Width)
        End Function

        Friend Sub RaiseCellChange(ByVal row As Integer, ByVal col As Integer)
            RaiseEvent CellChange(Me, New CellChangeEventArgs(row, col))
        End Sub

        ' ================= view sync =================

        ''' <summary>Asks for one repaint of the view after the current batch of model changes.</summary>
        Friend Sub Repaint()
            If dgv Is Nothing OrElse Not dgv.IsHandleCreated Then Return
            If dgv.IsCurrentCellInEditMode AndAlso Not syncing Then
                Dim cc As DataGridViewCell = dgv.CurrentCell
                If cc IsNot Nothing AndAlso Not TypeOf cc Is DataGridViewCheckBoxCell Then dgv.RefreshEdit()
            End If
            If repaintPending Then Return
            repaintPending = True
            dgv.BeginInvoke(New MethodInvoker(AddressOf DoRepaint))
        End Sub

        Private Sub DoRepaint()
            repaintPending = False
            dgv.Invalidate()
            If topStrip.Visible Then topStrip.Invalidate()
            If leftStrip.Visible Then leftStrip.Invalidate()
        End Sub

        Private Function NewViewColumn(ByVal t As CellTypeEnum) As DataGridViewColumn
            Dim col As DataGridViewColumn
            Select Case t
                Case CellTypeEnum.CheckBox
                    col = New DataGridViewCheckBoxColumn()
                Case CellTypeEnum.ComboBox
                    Dim cb As New DataGridViewComboBoxColumn()
                    cb.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
                    cb.FlatStyle = FlatStyle.Flat
                    col = cb
                Case Else
                    col = New DataGridViewTextBoxColumn()
            End Select
            col.SortMode = DataGridViewColumnSortMode.NotSortable
            col.MinimumWidth = 2
            Return col
        End Function

        Private Function ViewType(ByVal col As DataGridViewColumn) As CellTypeEnum
            If TypeOf col Is DataGridViewCheckBoxColumn Then Return CellTypeEnum.CheckBox
            If TypeOf col Is DataGridViewComboBoxColumn Then Return CellTypeEnum.ComboBox
            Return CellTypeEnum.TextBox
        End Function

        ''' <summary>Brings the view's columns (count, types, widths, flags) and then its rows in line with the model.</summary>
        Friend Sub SyncView()
            Dim keep As Point = dgv.CurrentCellAddress   ' replacing a column loses the active cell; put it back after
            syncing = True
            Try
                If nCols = 0 Then dgv.RowCount = 0
                While dgv.Columns.Count > nCols
                    dgv.Columns.RemoveAt(dgv.Columns.Count - 1)
                End While
                For c As Integer = 0 To nCols - 1
                    Dim cd As ColData = colInfo(c)
                    Dim t As CellTypeEnum = If(c = 0, CellTypeEnum.TextBox, cd.CellType)
                    If c >= dgv.Columns.Count Then
                        dgv.Columns.Add(NewViewColumn(t))
                    ElseIf ViewType(dgv.Columns(c)) <> t Then
                        If dgv.CurrentCell IsNot Nothing AndAlso dgv.CurrentCell.ColumnIndex = c Then dgv.CurrentCell = Nothing
                        dgv.Columns.RemoveAt(c)
                        dgv.Columns.Insert(c, NewViewColumn(t))
                    End If
                    Dim vc As DataGridViewColumn = dgv.Columns(c)
                    Dim w As Integer = GetColWidth(c)
                    If w <= 0 Then
                        If dgv.CurrentCell IsNot Nothing AndAlso dgv.CurrentCell.ColumnIndex = c Then dgv.CurrentCell = Nothing
                        vc.Visible = False
                    Else
                        vc.Visible = True
                        If vc.Width <> w Then vc.Width = w
                    End If
                    vc.ReadOnly = (c = 0) OrElse cd.Locked
                    If t = CellTypeEnum.ComboBox Then SyncComboItems(c)
                Next
                If nCols > 0 Then dgv.Columns(0).Frozen = True
            Finally
                syncing = False
            End Try
            SyncRows()
            If dgv.CurrentCell Is Nothing AndAlso keep.Y >= 0 AndAlso keep.Y < cells.Count AndAlso keep.X >= 0 AndAlso keep.X < nCols _
                AndAlso GetRowHeight(keep.Y) > 0 AndAlso GetColWidth(keep.X) > 0 Then SetActive(keep.Y, keep.X)
        End Sub

        Private Sub SyncComboItems(ByVal c As Integer)
            Dim vc As DataGridViewComboBoxColumn = TryCast(dgv.Columns(c), DataGridViewComboBoxColumn)
            If vc Is Nothing Then Return
            Dim items As List(Of String) = colInfo(c).Combo.Items
            Dim same As Boolean = (vc.Items.Count = items.Count)
            If same Then
                For i As Integer = 0 To items.Count - 1
                    If CStr(vc.Items(i)) <> items(i) Then same = False : Exit For
                Next
            End If
            If Not same Then
                vc.Items.Clear()
                For Each s As String In items
                    vc.Items.Add(s)
                Next
            End If
        End Sub

        ''' <summary>Row count, then the few rows that differ from the template: fixed rows and rows with a height of their own.</summary>
        Private Sub SyncRows()
            If dgv.Columns.Count = 0 Then Return
            syncing = True
            Try
                If dgv.RowCount <> cells.Count Then dgv.RowCount = cells.Count
                Dim fixedN As Integer = Math.Min(mFixedRows, cells.Count)
                Dim needed As New List(Of Integer)
                For r As Integer = 0 To cells.Count - 1
                    If r < fixedN OrElse rowHeights(r) >= 0 Then needed.Add(r)
                Next
                ' rows that no longer need anything special go back to the template
                For Each r As Integer In customRows
                    If r < dgv.RowCount AndAlso Not needed.Contains(r) Then
                        Dim vr As DataGridViewRow = dgv.Rows(r)
                        If vr.Frozen Then vr.Frozen = False
                        vr.ReadOnly = False
                        vr.Visible = True
                        vr.Height = DefaultRowHeight
                        For c As Integer = 1 To dgv.Columns.Count - 1
                            If Not TypeOf dgv.Columns(c) Is DataGridViewTextBoxColumn AndAlso vr.Cells(c).GetType() IsNot dgv.Columns(c).CellTemplate.GetType() Then
                                vr.Cells(c) = CType(dgv.Columns(c).CellTemplate.Clone(), DataGridViewCell)
                            End If
                        Next
                    End If
                Next
                For Each r As Integer In needed
                    Dim vr As DataGridViewRow = dgv.Rows(r)
                    Dim h As Integer = GetRowHeight(r)
                    If h <= 0 Then
                        If dgv.CurrentCell IsNot Nothing AndAlso dgv.CurrentCell.RowIndex = r Then dgv.CurrentCell = Nothing
                        vr.Visible = False
                    Else
                        vr.Visible = True
                        If vr.Height <> h Then vr.Height = h
                    End If
                    If r < fixedN Then
                        vr.ReadOnly = True
                        For c As Integer = 1 To dgv.Columns.Count - 1
                            If Not TypeOf vr.Cells(c) Is DataGridViewTextBoxCell Then
                                Dim tc As New DataGridViewTextBoxCell()
                                tc.ValueType = GetType(String)
                                vr.Cells(c) = tc
                            End If
                        Next
                    End If
                Next
                If fixedN > 0 Then dgv.Rows(fixedN - 1).Frozen = True
                customRows = needed
            Finally
                syncing = False
            End Try
            Repaint()
            LayoutFrozen()
        End Sub

        Private Sub ResetCurrentCell()
            If Not dgv.IsHandleCreated Then Return
            Try
                If mFixedRows < cells.Count AndAlso nCols > 1 AndAlso GetRowHeight(mFixedRows) > 0 AndAlso GetColWidth(1) > 0 Then
                    dgv.CurrentCell = dgv(1, mFixedRows)
                End If
            Catch ex As Exception
            End Try
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            ' the view picks its own first cell once shown; put the active cell on the first non-fixed cell after that
            BeginInvoke(New MethodInvoker(AddressOf ResetCurrentCell))
        End Sub

        ' ---- frozen fixed rows / column 0 under Mono ----
        ' Mono's DataGridView ignores Frozen and scrolls every row and column. There, once the view is
        ' scrolled past the fixed rows (or to the right of column 0), the view is moved down (right) and a
        ' painted strip above (left of) it shows the fixed rows (column 0). On .NET the fields below do not
        ' exist and Frozen does the job.
        Private Shared fFirstRow As Reflection.FieldInfo = GetType(DataGridView).GetField("first_row_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Private Shared fFirstCol As Reflection.FieldInfo = GetType(DataGridView).GetField("first_col_index", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Private WithEvents topStrip As New Strip()
        Private WithEvents leftStrip As New Strip()
        Private stripRow As Integer, stripCol As Integer, layingOut As Boolean

        Private Class Strip
            Inherits Control
            Public Sub New()
                SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
                Visible = False
            End Sub
        End Class

        Private Sub LayoutFrozen()
            If fFirstRow Is Nothing OrElse fFirstCol Is Nothing OrElse layingOut Then Return
            layingOut = True
            Try
                stripRow = CInt(fFirstRow.GetValue(dgv))
                stripCol = CInt(fFirstCol.GetValue(dgv))
                Dim fixedN As Integer = Math.Min(mFixedRows, cells.Count)
                Dim h As Integer = 0, w As Integer = 0
                If stripRow > 0 AndAlso stripRow >= fixedN Then
                    For r As Integer = 0 To fixedN - 1
                        h += GetRowHeight(r)
                    Next
                End If
                If stripCol > 0 AndAlso nCols > 0 Then w = GetColWidth(0)
                Dim cs As Size = ClientSize
                dgv.Dock = DockStyle.None
                Dim b As New Rectangle(w, h, Math.Max(0, cs.Width - w), Math.Max(0, cs.Height - h))
                If dgv.Bounds <> b Then dgv.Bounds = b
                topStrip.Bounds = New Rectangle(0, 0, cs.Width, h)
                leftStrip.Bounds = New Rectangle(0, h, w, Math.Max(0, cs.Height - h - dgv.HScrollHeight))
                topStrip.Visible = h > 0
                leftStrip.Visible = w > 0
                topStrip.Invalidate()
                leftStrip.Invalidate()
            Finally
                layingOut = False
            End Try
        End Sub

        Private Sub dgv_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles dgv.Scroll
            If fFirstRow IsNot Nothing AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf LayoutFrozen))
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            LayoutFrozen()
        End Sub

        ''' <summary>The columns a strip shows, left to right: (column, x, width).</summary>
        Private Function StripColumns(ByVal withCol0 As Boolean) As List(Of Integer())
            Dim list As New List(Of Integer())
            Dim x As Integer = 0
            If withCol0 AndAlso leftStrip.Visible Then list.Add(New Integer() {0, 0, leftStrip.Width}) : x = leftStrip.Width
            For c As Integer = If(leftStrip.Visible, Math.Max(1, stripCol), stripCol) To nCols - 1
                Dim w As Integer = GetColWidth(c)
                If w <= 0 Then Continue For
                list.Add(New Integer() {c, x, w})
                x += w
                If x > topStrip.Width Then Exit For
            Next
            Return list
        End Function

        Private Function StripRows(ByVal top As Boolean) As List(Of Integer())
            Dim list As New List(Of Integer())
            Dim y As Integer = 0
            Dim last As Integer = If(top, Math.Min(mFixedRows, cells.Count) - 1, cells.Count - 1)
            For r As Integer = If(top, 0, stripRow) To last
                Dim h As Integer = GetRowHeight(r)
                If h <= 0 Then Continue For
                list.Add(New Integer() {r, y, h})
                y += h
                If y > leftStrip.Height AndAlso Not top Then Exit For
            Next
            Return list
        End Function

        Private Sub PaintStripCell(ByVal g As Graphics, ByVal r As Integer, ByVal c As Integer, ByVal rc As Rectangle)
            Using b As New SolidBrush(Color.FromArgb(BackArgb(r, c)))
                g.FillRectangle(b, rc)
            End Using
            Using p As New Pen(mGridColor)
                g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
            Dim s As String = GetText(r, c)
            If c = 0 AndAlso mDisplayRowNumber AndAlso r >= mFixedRows AndAlso s.Length = 0 Then s = CStr(r - mFixedRows + 1)
            TextRenderer.DrawText(g, s, CellFont(r, c), New Rectangle(rc.X + 2, rc.Y, rc.Width - 5, rc.Height - 1), Color.FromArgb(ForeArgb(r, c)), _
                TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
        End Sub

        Private Sub topStrip_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles topStrip.Paint
            e.Graphics.Clear(mBackColorBkg)
            Dim cols As List(Of Integer()) = StripColumns(True)
            For Each rw As Integer() In StripRows(True)
                For Each cl As Integer() In cols
                    PaintStripCell(e.Graphics, rw(0), cl(0), New Rectangle(cl(1), rw(1), cl(2), rw(2)))
                Next
            Next
        End Sub

        Private Sub leftStrip_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles leftStrip.Paint
            e.Graphics.Clear(mBackColorBkg)
            For Each rw As Integer() In StripRows(False)
                PaintStripCell(e.Graphics, rw(0), 0, New Rectangle(0, rw(1), leftStrip.Width, rw(2)))
            Next
        End Sub

        ' A click on the top strip picks that column in the first row on show; on the left strip, that whole row.
        Private Sub topStrip_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles topStrip.MouseDown
            For Each cl As Integer() In StripColumns(True)
                If e.X >= cl(1) AndAlso e.X < cl(1) + cl(2) Then SetActive(stripRow, cl(0)) : Exit For
            Next
        End Sub

        Private Sub leftStrip_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles leftStrip.MouseDown
            For Each rw As Integer() In StripRows(False)
                If e.Y >= rw(1) AndAlso e.Y < rw(1) + rw(2) Then SetSelection(rw(0), Math.Max(1, stripCol), rw(0), 1, rw(0), nCols - 1) : Exit For
            Next
        End Sub

        Private Sub Strip_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles topStrip.MouseUp, leftStrip.MouseUp
            Dim s As Control = CType(sender, Control)
            OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + s.Left, e.Y + s.Top, e.Delta))
        End Sub

        ' ---- view events ----

        Private Sub dgv_CellValueNeeded(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgv.CellValueNeeded
            If e.RowIndex < 0 OrElse e.RowIndex >= cells.Count OrElse e.ColumnIndex >= nCols Then Return
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            Dim s As String = GetText(r, c)
            If c = 0 AndAlso mDisplayRowNumber AndAlso r >= mFixedRows AndAlso s.Length = 0 Then s = CStr(r - mFixedRows + 1)
            If IsFixed(r, c) Then
                e.Value = s
                Return
            End If
            Select Case colInfo(c).CellType
                Case CellTypeEnum.CheckBox
                    e.Value = (s = "1" OrElse String.Compare(s, "true", True) = 0)
                Case CellTypeEnum.ComboBox
                    If s.Length = 0 Then e.Value = Nothing Else e.Value = s
                Case Else
                    e.Value = s
            End Select
        End Sub

        Private Sub dgv_CellValuePushed(ByVal sender As Object, ByVal e As DataGridViewCellValueEventArgs) Handles dgv.CellValuePushed
            If e.RowIndex < 0 OrElse e.RowIndex >= cells.Count OrElse e.ColumnIndex >= nCols Then Return
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            If IsFixed(r, c) Then Return
            Dim s As String
            If colInfo(c).CellType = CellTypeEnum.CheckBox AndAlso Not TypeOf e.Value Is String Then
                s = If(e.Value IsNot Nothing AndAlso CBool(e.Value), "1", "0")
            ElseIf e.Value Is Nothing OrElse e.Value Is DBNull.Value Then
                s = ""
            Else
                s = CStr(e.Value)
            End If
            syncing = True      ' the edit already shows this value: no RefreshEdit from Repaint
            Dim changed As Boolean = SetText(r, c, s)
            syncing = False
            If changed Then
                editPushed = True
                RaiseCellChange(r, c)
            End If
        End Sub

        Private Sub dgv_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles dgv.CellFormatting
            If e.RowIndex < 0 OrElse e.RowIndex >= cells.Count OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= nCols Then Return
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            Dim fore As Color = Color.FromArgb(ForeArgb(r, c))
            e.CellStyle.BackColor = Color.FromArgb(BackArgb(r, c))
            e.CellStyle.ForeColor = fore
            e.CellStyle.Font = CellFont(r, c)
            e.CellStyle.SelectionBackColor = If(IsFixed(r, c), mBackColorFixedSel, mBackColorSel)
            e.CellStyle.SelectionForeColor = fore
        End Sub

        Private Sub dgv_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles dgv.CellPainting
            ' Text and combo box cells draw their own text: Mono's view drops a line that is a little taller
            ' than the cell, does not show every font, and shows no text in a combo box cell (its drop-down
            ' button, part of the same content, is drawn here too); check boxes are painted by the view as usual.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.RowIndex >= cells.Count OrElse e.ColumnIndex >= nCols Then Return
            Dim type As CellTypeEnum = If(IsFixed(e.RowIndex, e.ColumnIndex), CellTypeEnum.TextBox, colInfo(e.ColumnIndex).CellType)
            If type = CellTypeEnum.CheckBox Then Return
            If dgv.IsCurrentCellInEditMode AndAlso dgv.CurrentCellAddress = New Point(e.ColumnIndex, e.RowIndex) Then Return
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All And Not DataGridViewPaintParts.ContentForeground)
            Dim buttonWidth As Integer = If(type = CellTypeEnum.ComboBox, SystemInformation.VerticalScrollBarWidth, 0)
            If buttonWidth > 0 Then ControlPaint.DrawComboButton(e.Graphics, New Rectangle(e.CellBounds.Right - buttonWidth - 2, e.CellBounds.Y + 2, buttonWidth, e.CellBounds.Height - 5), ButtonState.Normal)
            Dim s As String = TryCast(e.FormattedValue, String)
            If Not String.IsNullOrEmpty(s) Then
                Dim sel As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
                Dim rc As New Rectangle(e.CellBounds.X + 2, e.CellBounds.Y, e.CellBounds.Width - 5 - buttonWidth, e.CellBounds.Height - 1)
                TextRenderer.DrawText(e.Graphics, s, e.CellStyle.Font, rc, If(sel, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), _
                    TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix)
            End If
            e.Handled = True
        End Sub

        Private Sub dgv_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgv.CellBeginEdit
            Dim r As Integer = e.RowIndex, c As Integer = e.ColumnIndex
            If r < 0 OrElse r >= cells.Count OrElse c >= nCols OrElse IsFixed(r, c) OrElse colInfo(c).Locked Then
                e.Cancel = True
                Return
            End If
            If colInfo(c).CellType = CellTypeEnum.ComboBox Then SyncComboItems(c)
        End Sub

        Private Sub dgv_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellEndEdit
            If editPushed Then
                editPushed = False
                RaiseEvent EditRow(Me, New EditRowEventArgs(e.RowIndex))
            End If
        End Sub

        Private Sub dgv_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgv.CurrentCellDirtyStateChanged
            ' check boxes and combo picks take effect at once, not when the cell is left
            Dim cc As DataGridViewCell = dgv.CurrentCell
            If dgv.IsCurrentCellDirty AndAlso (TypeOf cc Is DataGridViewCheckBoxCell OrElse TypeOf cc Is DataGridViewComboBoxCell) Then
                dgv.CommitEdit(DataGridViewDataErrorContexts.Commit)
                If editPushed Then
                    editPushed = False
                    RaiseEvent EditRow(Me, New EditRowEventArgs(cc.RowIndex))
                End If
            End If
        End Sub

        Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgv.CellContentClick
            ' Mono raises no dirty-state change for check boxes: commit the tick here
            If TypeOf dgv.CurrentCell Is DataGridViewCheckBoxCell AndAlso dgv.IsCurrentCellInEditMode Then
                dgv.EndEdit()
            End If
        End Sub

        Private Sub dgv_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles dgv.EditingControlShowing
            RemoveHandler e.Control.KeyDown, AddressOf EditingControl_KeyDown
            AddHandler e.Control.KeyDown, AddressOf EditingControl_KeyDown
            Dim cb As System.Windows.Forms.ComboBox = TryCast(e.Control, System.Windows.Forms.ComboBox)
            If cb IsNot Nothing Then
                RemoveHandler cb.SelectionChangeCommitted, AddressOf EditingCombo_Committed
                AddHandler cb.SelectionChangeCommitted, AddressOf EditingCombo_Committed
            End If
        End Sub

        Private Sub EditingControl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            ' Mono's view does not end an edit on Enter: commit and go down one row
            If e.KeyCode <> Keys.Enter OrElse e.Modifiers <> Keys.None OrElse Not dgv.IsCurrentCellInEditMode Then Return
            Dim cc As DataGridViewCell = dgv.CurrentCell
            e.Handled = True
            dgv.EndEdit()
            If cc IsNot Nothing AndAlso cc.RowIndex + 1 < dgv.RowCount Then SetActive(cc.RowIndex + 1, cc.ColumnIndex)
        End Sub

        Private Sub EditingCombo_Committed(ByVal sender As Object, ByVal e As EventArgs)
            If dgv.IsCurrentCellInEditMode Then
                dgv.NotifyCurrentCellDirty(True)
                dgv.EndEdit()
            End If
        End Sub

        Private Sub dgv_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles dgv.DataError
            e.ThrowException = False
        End Sub

        Private Sub dgv_ColumnWidthChanged(ByVal sender As Object, ByVal e As DataGridViewColumnEventArgs) Handles dgv.ColumnWidthChanged
            If syncing OrElse e.Column.Index >= nCols OrElse Not e.Column.Visible Then Return
            colInfo(e.Column.Index).Width = e.Column.Width
            LayoutFrozen()
        End Sub

        Private Sub dgv_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgv.CellMouseDown
            ' a right click outside the selection moves the active cell there, as a left click would
            If e.Button <> MouseButtons.Right OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            Dim s As Selection = Selection
            If e.RowIndex >= s.FirstRow AndAlso e.RowIndex <= s.LastRow AndAlso e.ColumnIndex >= s.FirstCol AndAlso e.ColumnIndex <= s.LastCol Then Return
            Try
                dgv.CurrentCell = dgv(e.ColumnIndex, e.RowIndex)
            Catch ex As Exception
            End Try
        End Sub

        Private Sub dgv_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgv.MouseUp
            OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + dgv.Left, e.Y + dgv.Top, e.Delta))
        End Sub

        ' ---- selection as the view has it ----

        Friend Sub GetActive(ByRef row As Integer, ByRef col As Integer)
            Dim cc As DataGridViewCell = dgv.CurrentCell
            If cc IsNot Nothing AndAlso cc.RowIndex >= 0 AndAlso cc.RowIndex < cells.Count AndAlso cc.ColumnIndex < nCols Then
                row = cc.RowIndex
                col = cc.ColumnIndex
            Else
                row = mFixedRows
                col = 1
            End If
        End Sub

        Friend Sub GetSelection(ByRef r1 As Integer, ByRef c1 As Integer, ByRef r2 As Integer, ByRef c2 As Integer)
            GetActive(r1, c1)
            r2 = r1 : c2 = c1
            For Each sc As DataGridViewCell In dgv.SelectedCells
                If sc.RowIndex >= 0 AndAlso sc.RowIndex < cells.Count AndAlso sc.ColumnIndex < nCols Then
                    r1 = Math.Min(r1, sc.RowIndex) : r2 = Math.Max(r2, sc.RowIndex)
                    c1 = Math.Min(c1, sc.ColumnIndex) : c2 = Math.Max(c2, sc.ColumnIndex)
                End If
            Next
        End Sub

        Friend Sub SetActive(ByVal row As Integer, ByVal col As Integer)
            If Not dgv.IsHandleCreated OrElse row < 0 OrElse col < 0 OrElse row >= cells.Count OrElse col >= nCols Then Return
            Try
                dgv.CurrentCell = dgv(col, row)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>Makes (row, col) the active cell and selects the rectangle r1..r2 x c1..c2 around it.</summary>
        Friend Sub SetSelection(ByVal row As Integer, ByVal col As Integer, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            SetActive(row, col)
            If Not dgv.IsHandleCreated Then Return
            For r As Integer = Math.Max(0, r1) To Math.Min(r2, cells.Count - 1)
                For c As Integer = Math.Max(0, c1) To Math.Min(c2, nCols - 1)
                    Try
                        dgv(c, r).Selected = True
                    Catch ex As Exception
                    End Try
                Next
            Next
        End Sub

        ' ================= files =================

        Private Shared Function Esc(ByVal s As String) As String
            If s Is Nothing Then Return ""
            Return s.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
        End Function

        Private Shared Function Unesc(ByVal s As String) As String
            If s.IndexOf("\"c) < 0 Then Return s
            Dim sb As New StringBuilder(s.Length)
            Dim i As Integer = 0
            While i < s.Length
                Dim ch As Char = s(i)
                If ch = "\"c AndAlso i + 1 < s.Length Then
                    i += 1
                    Select Case s(i)
                        Case "t"c : sb.Append(vbTab)
                        Case "r"c : sb.Append(vbCr)
                        Case "n"c : sb.Append(vbLf)
                        Case Else : sb.Append(s(i))
                    End Select
                Else
                    sb.Append(ch)
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function

        ''' <summary>Saves the whole document: G rows cols fixedRows / K col width locked type items... / H row height / C row col text back fore font size style.</summary>
        Public Sub SaveFile(ByVal path As String)
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Dim sb As New StringBuilder()
            sb.Append(FileHeader).Append(vbCrLf)
            sb.Append("G" & vbTab & cells.Count & vbTab & nCols & vbTab & mFixedRows).Append(vbCrLf)
            For c As Integer = 0 To nCols - 1
                Dim cd As ColData = colInfo(c)
                If cd.Width >= 0 OrElse cd.Locked OrElse cd.CellType <> CellTypeEnum.TextBox OrElse cd.Combo.Items.Count > 0 Then
                    sb.Append("K" & vbTab & c & vbTab & cd.Width & vbTab & If(cd.Locked, "1", "0") & vbTab & CInt(cd.CellType))
                    For Each s As String In cd.Combo.Items
                        sb.Append(vbTab).Append(Esc(s))
                    Next
                    sb.Append(vbCrLf)
                End If
            Next
            For r As Integer = 0 To cells.Count - 1
                If rowHeights(r) >= 0 Then sb.Append("H" & vbTab & r & vbTab & rowHeights(r)).Append(vbCrLf)
            Next
            For r As Integer = 0 To cells.Count - 1
                Dim arr() As CellData = cells(r)
                For c As Integer = 0 To nCols - 1
                    Dim cd As CellData = arr(c)
                    If cd Is Nothing Then Continue For
                    If cd.Text.Length = 0 AndAlso cd.Back = 0 AndAlso cd.Fore = 0 AndAlso cd.FontName Is Nothing AndAlso cd.FontSize = 0 AndAlso cd.Style = 0 Then Continue For
                    sb.Append("C" & vbTab & r & vbTab & c & vbTab & Esc(cd.Text) & vbTab & cd.Back & vbTab & cd.Fore & vbTab & Esc(cd.FontName) & vbTab & cd.FontSize.ToString(inv) & vbTab & cd.Style).Append(vbCrLf)
                Next
            Next
            File.WriteAllText(path, sb.ToString(), New UTF8Encoding(False))
        End Sub

        ''' <summary>Loads a file written by SaveFile, replacing the whole grid; anything else throws.</summary>
        Public Sub OpenFile(ByVal path As String)
            Dim inv As CultureInfo = CultureInfo.InvariantCulture
            Dim lines() As String = File.ReadAllLines(path, Encoding.UTF8)
            ' Only files that start with this class's own header line are loaded. A grid file
            ' saved by the FlexCell library itself uses that library's own format and is refused
            ' here with InvalidDataException.
            If lines.Length < 2 OrElse lines(0) <> FileHeader Then Throw New InvalidDataException("Not a grid file: " & path)
            Dim g() As String = lines(1).Split(ControlChars.Tab)
            If g.Length < 4 OrElse g(0) <> "G" Then Throw New InvalidDataException("Bad grid file: " & path)
            Dim nr As Integer = Integer.Parse(g(1), inv), nc As Integer = Integer.Parse(g(2), inv)
            Dim newCells As New List(Of CellData())(nr)
            Dim newHeights As New List(Of Integer)(nr)
            Dim newColInfo As New List(Of ColData)(nc)
            For r As Integer = 0 To nr - 1
                newCells.Add(New CellData(nc - 1) {})
                newHeights.Add(-1)
            Next
            For c As Integer = 0 To nc - 1
                newColInfo.Add(New ColData())
            Next
            For i As Integer = 2 To lines.Length - 1
                If lines(i).Length = 0 Then Continue For
                Dim f() As String = lines(i).Split(ControlChars.Tab)
                Select Case f(0)
                    Case "K"
                        Dim cd As ColData = newColInfo(Integer.Parse(f(1), inv))
                        cd.Width = Integer.Parse(f(2), inv)
                        cd.Locked = (f(3) = "1")
                        cd.CellType = CType(Integer.Parse(f(4), inv), CellTypeEnum)
                        For j As Integer = 5 To f.Length - 1
                            cd.Combo.Items.Add(Unesc(f(j)))
                        Next
                    Case "H"
                        newHeights(Integer.Parse(f(1), inv)) = Integer.Parse(f(2), inv)
                    Case "C"
                        Dim cd As New CellData()
                        cd.Text = Unesc(f(3))
                        cd.Back = Integer.Parse(f(4), inv)
                        cd.Fore = Integer.Parse(f(5), inv)
                        If f(6).Length > 0 Then cd.FontName = Unesc(f(6))
                        cd.FontSize = Single.Parse(f(7), inv)
                        cd.Style = Integer.Parse(f(8), inv)
                        newCells(Integer.Parse(f(1), inv))(Integer.Parse(f(2), inv)) = cd
                    Case Else
                        Throw New InvalidDataException("Bad record in grid file, line " & (i + 1))
                End Select
            Next
            cells = newCells
            rowHeights = newHeights
            colInfo = newColInfo
            nCols = nc
            mFixedRows = Integer.Parse(g(3), inv)
            SyncView()
            ResetCurrentCell()
        End Sub

        ''' <summary>Writes the cells as CSV; without the fixed rows and/or column 0 when asked; trailing empty rows left out.</summary>
        Public Sub ExportToCSV(ByVal fileName As String, ByVal exportFixedRows As Boolean, ByVal exportFixedCols As Boolean)
            Dim r0 As Integer = If(exportFixedRows, 0, mFixedRows)
            Dim c0 As Integer = If(exportFixedCols, 0, 1)
            Dim lastRow As Integer = r0 - 1
            For r As Integer = cells.Count - 1 To r0 Step -1
                For c As Integer = c0 To nCols - 1
                    If GetText(r, c).Length > 0 Then lastRow = r : Exit For
                Next
                If lastRow >= r0 Then Exit For
            Next
            Dim sb As New StringBuilder()
            For r As Integer = r0 To lastRow
                For c As Integer = c0 To nCols - 1
                    If c > c0 Then sb.Append(","c)
                    Dim s As String = GetText(r, c)
                    If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    sb.Append(s)
                Next
                sb.Append(vbCrLf)
            Next
            File.WriteAllText(fileName, sb.ToString(), New UTF8Encoding(False))
        End Sub
    End Class

    ' ================= accessor objects =================

    Public Class Cell
        Private g As Grid, r As Integer, c As Integer

        Friend Sub New(ByVal grid As Grid, ByVal row As Integer, ByVal col As Integer)
            g = grid : r = row : c = col
        End Sub

        Public Property Text() As String
            Get
                Return g.GetText(r, c)
            End Get
            Set(ByVal value As String)
                g.SetText(r, c, value)
            End Set
        End Property

        Public Property BackColor() As Color
            Get
                Return Color.FromArgb(g.BackArgb(r, c))
            End Get
            Set(ByVal value As Color)
                g.GetData(r, c, True).Back = value.ToArgb()
                g.Repaint()
            End Set
        End Property

        Public Property ForeColor() As Color
            Get
                Return Color.FromArgb(g.ForeArgb(r, c))
            End Get
            Set(ByVal value As Color)
                g.GetData(r, c, True).Fore = value.ToArgb()
                g.Repaint()
            End Set
        End Property

        Public Property Font() As Font
            Get
                Return g.CellFont(r, c)
            End Get
            Set(ByVal value As Font)
                If value Is Nothing Then
                    g.SetFont(r, c, Nothing, 0, 0)
                Else
                    g.SetFont(r, c, value.Name, value.SizeInPoints, CInt(value.Style))
                End If
            End Set
        End Property

        Public Property FontName() As String
            Get
                Return Font.Name
            End Get
            Set(ByVal value As String)
                Dim f As Font = Font
                g.SetFont(r, c, value, f.SizeInPoints, CInt(f.Style))
            End Set
        End Property

        Public Property FontSize() As Single
            Get
                Return Font.SizeInPoints
            End Get
            Set(ByVal value As Single)
                Dim f As Font = Font
                g.SetFont(r, c, f.Name, value, CInt(f.Style))
            End Set
        End Property
    End Class

    Public Class Range
        Private g As Grid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer

        Friend Sub New(ByVal grid As Grid, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            g = grid : r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub

        Private Sub ForEachCell(ByVal action As Action(Of Grid.CellData))
            For r As Integer = r1 To r2
                For c As Integer = c1 To c2
                    action(g.GetData(r, c, True))
                Next
            Next
            g.Repaint()
        End Sub

        Public WriteOnly Property BackColor() As Color
            Set(ByVal value As Color)
                ForEachCell(Sub(cd) cd.Back = value.ToArgb())
            End Set
        End Property

        Public WriteOnly Property ForeColor() As Color
            Set(ByVal value As Color)
                ForEachCell(Sub(cd) cd.Fore = value.ToArgb())
            End Set
        End Property

        Public WriteOnly Property FontUnderline() As Boolean
            Set(ByVal value As Boolean)
                ForEachCell(Sub(cd) cd.Style = If(value, cd.Style Or CInt(FontStyle.Underline), cd.Style And Not CInt(FontStyle.Underline)))
            End Set
        End Property

        ''' <summary>Deletes whole columns col1..col2 (all rows).</summary>
        Public Sub DeleteByCol()
            Dim ar As Integer, ac As Integer
            g.GetActive(ar, ac)
            g.DeleteCols(c1, c2)
            g.SetActive(ar, Math.Min(ac, g.Cols - 1))
        End Sub
    End Class

    Public Class Selection
        Private g As Grid
        Public ReadOnly FirstRow As Integer, FirstCol As Integer, LastRow As Integer, LastCol As Integer

        Friend Sub New(ByVal grid As Grid)
            g = grid
            g.GetSelection(FirstRow, FirstCol, LastRow, LastCol)
        End Sub

        ''' <summary>Empties the text of the selected (non-fixed) cells.</summary>
        Public Sub ClearAll()
            For r As Integer = FirstRow To Math.Min(LastRow, g.Rows - 1)
                For c As Integer = FirstCol To Math.Min(LastCol, g.Cols - 1)
                    If Not g.IsFixed(r, c) AndAlso g.SetText(r, c, "") Then g.RaiseCellChange(r, c)
                Next
            Next
        End Sub

        ''' <summary>Selected cells to the clipboard: cells separated by tabs, rows by CRLF.</summary>
        Public Sub CopyData()
            Dim sb As New StringBuilder()
            For r As Integer = FirstRow To LastRow
                If r > FirstRow Then sb.Append(vbCrLf)
                For c As Integer = FirstCol To LastCol
                    If c > FirstCol Then sb.Append(vbTab)
                    sb.Append(g.GetText(r, c))
                Next
            Next
            If sb.Length = 0 Then
                Clipboard.Clear()
            Else
                Clipboard.SetText(sb.ToString())
            End If
        End Sub

        Public Sub CutData()
            CopyData()
            ClearAll()
        End Sub

        ''' <summary>Writes clipboard text (tabs/CRLF) from the selection's top-left cell, growing the grid if needed.</summary>
        Public Sub PasteData()
            If Not Clipboard.ContainsText() Then Return
            Dim txt As String = Clipboard.GetText().Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            If txt.EndsWith(vbLf) Then txt = txt.Substring(0, txt.Length - 1)
            Dim lines() As String = txt.Split(ControlChars.Lf)
            Dim maxCols As Integer = 0
            For Each ln As String In lines
                maxCols = Math.Max(maxCols, ln.Split(ControlChars.Tab).Length)
            Next
            If g.Rows < FirstRow + lines.Length Then g.Rows = FirstRow + lines.Length
            If g.Cols < FirstCol + maxCols Then g.Cols = FirstCol + maxCols
            For i As Integer = 0 To lines.Length - 1
                Dim parts() As String = lines(i).Split(ControlChars.Tab)
                For j As Integer = 0 To parts.Length - 1
                    If g.SetText(FirstRow + i, FirstCol + j, parts(j)) Then g.RaiseCellChange(FirstRow + i, FirstCol + j)
                Next
            Next
        End Sub

        ''' <summary>Inserts as many empty columns as the selection spans, before its first column.</summary>
        Public Sub InsertCols()
            Dim ar As Integer, ac As Integer
            g.GetActive(ar, ac)
            g.InsertCol(FirstCol, LastCol - FirstCol + 1)
            g.SetSelection(ar, ac, FirstRow, FirstCol, LastRow, LastCol)
        End Sub

        ''' <summary>Inserts as many empty rows as the selection spans, before its first row.</summary>
        Public Sub InsertRows()
            Dim ar As Integer, ac As Integer
            g.GetActive(ar, ac)
            g.InsertRowsAt(FirstRow, LastRow - FirstRow + 1)
            g.SetSelection(ar, ac, FirstRow, FirstCol, LastRow, LastCol)
        End Sub

        ''' <summary>Deletes the selected rows (fixed rows are kept).</summary>
        Public Sub DeleteByRow()
            Dim first As Integer = Math.Max(FirstRow, g.FixedRows)
            If first > LastRow OrElse first >= g.Rows Then Return
            Dim ac As Integer, ar As Integer
            g.GetActive(ar, ac)
            g.DeleteRows(first, Math.Min(LastRow, g.Rows - 1))
            g.SetActive(Math.Min(first, g.Rows - 1), ac)
        End Sub
    End Class

    Public Class ActiveCell
        Private g As Grid
        Public ReadOnly Row As Integer, Col As Integer

        Friend Sub New(ByVal grid As Grid)
            g = grid
            g.GetActive(Row, Col)
        End Sub

        Public Property Text() As String
            Get
                g.CheckCell(Row, Col)
                Return g.GetText(Row, Col)
            End Get
            Set(ByVal value As String)
                g.CheckCell(Row, Col)
                g.SetText(Row, Col, value)
            End Set
        End Property
    End Class

    Public Class Column
        Private g As Grid, c As Integer

        Friend Sub New(ByVal grid As Grid, ByVal col As Integer)
            g = grid : c = col
        End Sub

        ''' <summary>Width in pixels; 0 hides the column.</summary>
        Public Property Width() As Integer
            Get
                Return g.GetColWidth(c)
            End Get
            Set(ByVal value As Integer)
                g.GetColData(c).Width = Math.Max(0, value)
                g.SyncView()
            End Set
        End Property

        Public Property Locked() As Boolean
            Get
                Return g.GetColData(c).Locked
            End Get
            Set(ByVal value As Boolean)
                g.GetColData(c).Locked = value
                g.SyncView()
            End Set
        End Property

        Public Property CellType() As CellTypeEnum
            Get
                Return g.GetColData(c).CellType
            End Get
            Set(ByVal value As CellTypeEnum)
                g.GetColData(c).CellType = value
                g.SyncView()
            End Set
        End Property

        ''' <summary>Sets the width to fit the widest cell text of the column.</summary>
        Public Sub AutoFit()
            Dim w As Integer = 20
            For r As Integer = 0 To g.Rows - 1
                Dim s As String = g.GetText(r, c)
                If s.Length > 0 Then w = Math.Max(w, TextRenderer.MeasureText(s, g.CellFont(r, c)).Width + 8)
            Next
            Width = w
        End Sub
    End Class

    Public Class Row
        Private g As Grid, r As Integer

        Friend Sub New(ByVal grid As Grid, ByVal row As Integer)
            g = grid : r = row
        End Sub

        ''' <summary>Height in pixels; 0 hides the row.</summary>
        Public Property Height() As Integer
            Get
                Return g.GetRowHeight(r)
            End Get
            Set(ByVal value As Integer)
                g.SetRowHeight(r, value)
            End Set
        End Property
    End Class

    ''' <summary>The drop-down list of a ComboBox column.</summary>
    Public Class GridComboBox
        Public ReadOnly Items As New List(Of String)
    End Class

End Namespace
