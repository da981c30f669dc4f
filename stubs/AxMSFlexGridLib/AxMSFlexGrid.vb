' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid), which is not
' available here: a small working replacement written from the program's calls. It holds a
' rectangle of text cells, a current cell (Row, Col) and shows them read-only; row 0 is drawn as
' a header row.
Imports System.ComponentModel

Namespace AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly View As New DataGridView()
        Private ReadOnly Cells As New List(Of List(Of String))
        Private mCols As Integer = 2
        Private mRow, mCol As Integer
        Private ReadOnly Widths As New Dictionary(Of Integer, Integer)

        Public Sub New()
            View.Dock = DockStyle.Fill
            View.ReadOnly = True
            View.AllowUserToAddRows = False
            View.AllowUserToDeleteRows = False
            View.RowHeadersVisible = False
            View.ColumnHeadersVisible = False
            View.BackgroundColor = Color.White
            Controls.Add(View)
            Rows = 2
        End Sub

        ''' <summary>
        ''' Only stored: the designer settings saved in this state are never applied, and BeginInit
        ''' and EndInit are empty. The real AxHost-based MSFlexGrid control restores its persisted
        ''' properties from this state.
        ''' </summary>
        Public Property OcxState As AxHost.State

        Public Property Rows As Integer
            Get
                Return Cells.Count
            End Get
            Set(value As Integer)
                While Cells.Count > Math.Max(value, 0)
                    Cells.RemoveAt(Cells.Count - 1)
                End While
                While Cells.Count < value
                    Cells.Add(New List(Of String)(New String(mCols - 1) {}))
                End While
                Redraw()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return mCols
            End Get
            Set(value As Integer)
                mCols = Math.Max(value, 0)
                For Each line As List(Of String) In Cells
                    While line.Count > mCols
                        line.RemoveAt(line.Count - 1)
                    End While
                    While line.Count < mCols
                        line.Add(Nothing)
                    End While
                Next
                Redraw()
            End Set
        End Property

        Public Property Row As Integer
            Get
                Return mRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= Rows Then Throw New ArgumentOutOfRangeException("Row")
                mRow = value
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return mCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= mCols Then Throw New ArgumentOutOfRangeException("Col")
                mCol = value
            End Set
        End Property

        ''' <summary>Text of the current cell (Row, Col).</summary>
        Public Overrides Property Text As String
            Get
                If mRow >= Rows OrElse mCol >= mCols Then Return ""
                Return If(Cells(mRow)(mCol), "")
            End Get
            Set(value As String)
                If mRow >= Rows OrElse mCol >= mCols Then Throw New ArgumentOutOfRangeException("Text")
                Cells(mRow)(mCol) = value
                If mRow < View.RowCount AndAlso mCol < View.ColumnCount Then View.Rows(mRow).Cells(mCol).Value = value
            End Set
        End Property

        ''' <summary>Column width in twips.</summary>
        Public Property ColWidth(index As Integer) As Integer
            Get
                If Widths.ContainsKey(index) Then Return Widths(index)
                Return 1500
            End Get
            Set(value As Integer)
                Widths(index) = value
                If index < View.ColumnCount Then View.Columns(index).Width = Math.Max(value \ 15, 2)
            End Set
        End Property

        ''' <summary>Empties every cell; the shape stays.</summary>
        Public Sub Clear()
            For Each line As List(Of String) In Cells
                For i As Integer = 0 To line.Count - 1
                    line(i) = Nothing
                Next
            Next
            Redraw()
        End Sub

        Private Sub Redraw()
            View.SuspendLayout()
            View.Rows.Clear()
            View.ColumnCount = mCols
            For c As Integer = 0 To mCols - 1
                View.Columns(c).Width = Math.Max(ColWidth(c) \ 15, 2)
                View.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            If mCols > 0 Then
                For Each line As List(Of String) In Cells
                    View.Rows.Add(line.Cast(Of Object).ToArray())
                Next
                ' Only row 0 gets the fixed-cell colour. In the real MSFlexGrid, column 0 is also
                ' fixed by default (FixedCols is 1) and is shaded the same way.
                If View.RowCount > 0 Then View.Rows(0).DefaultCellStyle.BackColor = SystemColors.Control
            End If
            View.ResumeLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
