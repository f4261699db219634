' Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid): an owner-drawn grid with fixed header
' rows, captions, formats, styles, Row/ListBox/Cell selection, sorting on a header click and the
' RowColChange, SelChange and AfterSelChange events.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Linq

Namespace C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public Event RowColChange As EventHandler
        Public Event SelChange As EventHandler
        Public Event AfterSelChange As RangeEventHandler

        Private m_objRows As RowCollection
        Private m_objCols As ColumnCollection
        Private m_objStyles As New CellStyleCollection()
        Private WithEvents m_vsb As New VScrollBar()
        Private m_bVsb As Boolean
        Private m_nMode As SelectionModeEnum = SelectionModeEnum.Default
        Private m_nRow As Integer = -1
        Private m_nCol As Integer
        Private m_nAnchor As Integer = -1
        Private m_nTop As Integer
        Private m_bRedraw As Boolean = True
        Private m_bInit As Boolean
        Private m_bRCPending, m_bSelPending As Boolean
        Private m_nSortCol As Integer = -1
        Private m_bSortDesc As Boolean
        Private m_szSearch As String = ""
        Private m_dtSearch As DateTime

        ''' <summary>
        ''' ColumnInfo is only stored and never read in this stub, whereas C1FlexGrid parses this
        ''' string to set up its columns.
        ''' </summary>
        Public Property ColumnInfo As String
        Public Property ExtendLastCol As Boolean
        Public Property AutoSearch As AutoSearchEnum = AutoSearchEnum.None
        ''' <summary>
        ''' AllowEditing is stored but never read here, so no cell editor ever opens, whereas
        ''' C1FlexGrid lets the user edit cells in place when it is True.
        ''' </summary>
        Public Property AllowEditing As Boolean
        ''' <summary>
        ''' AllowDragging, AllowFreezing, AllowMerging and AllowResizing are stored but never read
        ''' in this stub. Columns and rows cannot be dragged, frozen, merged or resized, whereas
        ''' C1FlexGrid acts on each of these settings.
        ''' </summary>
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.None
        Public Property AllowFreezing As AllowFreezingEnum = AllowFreezingEnum.None
        Public Property AllowMerging As AllowMergingEnum = AllowMergingEnum.None
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.None
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.None
        Public Property HighLight As HighLightEnum = HighLightEnum.Always
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Light

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            m_objRows = New RowCollection(Me)
            m_objCols = New ColumnCollection(Me)
            m_objRows.Count = 1
            m_objRows.Fixed = 1
            m_objCols.Count = 10
            m_objCols.Fixed = 1
            m_vsb.Visible = False
            m_vsb.Width = SystemInformation.VerticalScrollBarWidth
            Controls.Add(m_vsb)
            BackColor = SystemColors.Window
        End Sub

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp As CreateParams = MyBase.CreateParams
                cp.ExStyle = cp.ExStyle Or &H200  ' WS_EX_CLIENTEDGE: sunken border
                Return cp
            End Get
        End Property

        Public ReadOnly Property Rows As RowCollection
            Get
                Return m_objRows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return m_objCols
            End Get
        End Property

        Public Property Styles As CellStyleCollection
            Get
                Return m_objStyles
            End Get
            Set(value As CellStyleCollection)
                m_objStyles = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Only the Vertical flag has any effect here (see UpdateScroll). No horizontal scroll bar
        ''' is ever shown, so columns wider than the control are clipped, whereas C1FlexGrid scrolls
        ''' them horizontally.
        ''' </summary>
        Public Property ScrollBars As ScrollBars = System.Windows.Forms.ScrollBars.Both

        Public Property SelectionMode As SelectionModeEnum
            Get
                Return m_nMode
            End Get
            Set(value As SelectionModeEnum)
                m_nMode = value
                MoveCursor(m_nRow, m_nCol)
                Changed()
            End Set
        End Property

        ' While False nothing is painted and the selection events wait until it is set True again.
        Public Property Redraw As Boolean
            Get
                Return m_bRedraw
            End Get
            Set(value As Boolean)
                m_bRedraw = value
                If value Then UpdateScroll()
                Changed()
            End Set
        End Property

        ' The current (cursor) row, -1 when the grid has no data rows.
        Public ReadOnly Property Row As Integer
            Get
                Return m_nRow
            End Get
        End Property

        Default Public Property Item(nRow As Integer, nCol As Integer) As Object
            Get
                Return m_objRows(nRow)(nCol)
            End Get
            Set(value As Object)
                m_objRows(nRow)(nCol) = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_bInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_bInit = False
            UpdateScroll()
            Changed()
        End Sub

        ' Sets each row's height to fit the lines of its tallest cell.
        Public Sub AutoSizeRows()
            For nRow As Integer = 0 To m_objRows.Count - 1
                Dim nLines As Integer = 1
                For nCol As Integer = 0 To m_objCols.Count - 1
                    If m_objCols(nCol).Visible Then nLines = Math.Max(nLines, CellText(nRow, nCol).Split(ControlChars.Lf).Length)
                Next
                m_objRows(nRow).Height = nLines * Font.Height + 4
            Next
        End Sub

        ' Makes the cell current and selected, scrolls it into view and raises the events.
        Public Overloads Sub [Select](nRow As Integer, nCol As Integer)
            SelectRow(nRow, nCol, Keys.None)
        End Sub

        ' First row from nRowStart whose cell in nCol equals objValue (wrapping to the top when asked), else -1.
        Public Function FindRow(objValue As Object, nRowStart As Integer, nCol As Integer, bWrap As Boolean) As Integer
            For nRow As Integer = Math.Max(nRowStart, 0) To m_objRows.Count - 1
                If SameValue(m_objRows(nRow)(nCol), objValue) Then Return nRow
            Next
            If bWrap Then
                For nRow As Integer = m_objRows.Fixed To Math.Min(nRowStart, m_objRows.Count) - 1
                    If SameValue(m_objRows(nRow)(nCol), objValue) Then Return nRow
                Next
            End If
            Return -1
        End Function

        Private Shared Function SameValue(objA As Object, objB As Object) As Boolean
            If objA Is Nothing OrElse objB Is Nothing Then Return objA Is objB
            Return objA.Equals(objB) OrElse objA.ToString() = objB.ToString()
        End Function

        Friend ReadOnly Property DefaultRowHeight As Integer
            Get
                Return Font.Height + 4
            End Get
        End Property

        ' Called by the collections after rows were added, removed or changed.
        Friend Sub RowsChanged(bSelectionChanged As Boolean)
            If bSelectionChanged Then m_bSelPending = True
            Dim nRow As Integer = m_nRow
            If m_objRows.Count <= m_objRows.Fixed Then
                nRow = -1
            ElseIf nRow < m_objRows.Fixed Then
                nRow = m_objRows.Fixed
            ElseIf nRow >= m_objRows.Count Then
                nRow = m_objRows.Count - 1
            End If
            MoveCursor(nRow, m_nCol)
            UpdateScroll()
            Changed()
        End Sub

        Friend Sub RowRemoved(nRow As Integer, bSelected As Boolean)
            If nRow < m_nRow Then
                MoveCursor(m_nRow - 1, m_nCol)
            ElseIf nRow = m_nRow Then
                ' Another row now sits under the cursor.
                m_bRCPending = True
                m_bSelPending = True
            End If
            RowsChanged(bSelected)
        End Sub

        Friend Sub SelectionChanged()
            m_bSelPending = True
            Changed()
        End Sub

        Private Sub MoveCursor(nRow As Integer, nCol As Integer)
            If nRow <> m_nRow OrElse nCol <> m_nCol Then
                m_nRow = nRow
                m_nCol = nCol
                m_bRCPending = True
                If m_nMode <> SelectionModeEnum.ListBox Then m_bSelPending = True
            End If
            ' In Row mode the selection is the cursor row.
            If m_nMode = SelectionModeEnum.Row Then
                For nIndex As Integer = 0 To m_objRows.Count - 1
                    m_objRows(nIndex).m_bSelected = (nIndex = m_nRow)
                Next
            End If
        End Sub

        ' Repaints and raises the pending events unless painting is held off.
        Private Sub Changed()
            Invalidate()
            If Not m_bRedraw OrElse m_bInit Then Return
            If m_bRCPending Then
                m_bRCPending = False
                RaiseEvent RowColChange(Me, EventArgs.Empty)
            End If
            If m_bSelPending Then
                m_bSelPending = False
                RaiseEvent SelChange(Me, EventArgs.Empty)
                ' The RangeEventArgs passed here is empty, so handlers cannot read which cells
                ' were selected before and after, unlike C1FlexGrid, whose AfterSelChange
                ' arguments carry the old and new ranges.
                RaiseEvent AfterSelChange(Me, New RangeEventArgs())
            End If
        End Sub

        ' Selection by click or key: ListBox mode toggles with Control and extends with Shift.
        Private Sub SelectRow(nRow As Integer, nCol As Integer, nKeys As Keys)
            If nRow < m_objRows.Fixed OrElse nRow >= m_objRows.Count Then Return
            If m_nMode = SelectionModeEnum.ListBox Then
                If (nKeys And Keys.Shift) = Keys.Shift AndAlso m_nAnchor >= m_objRows.Fixed AndAlso m_nAnchor < m_objRows.Count Then
                    For nIndex As Integer = m_objRows.Fixed To m_objRows.Count - 1
                        m_objRows(nIndex).m_bSelected = (nIndex >= Math.Min(nRow, m_nAnchor) AndAlso nIndex <= Math.Max(nRow, m_nAnchor))
                    Next
                ElseIf (nKeys And Keys.Control) = Keys.Control Then
                    m_objRows(nRow).m_bSelected = Not m_objRows(nRow).m_bSelected
                    m_nAnchor = nRow
                Else
                    For nIndex As Integer = 0 To m_objRows.Count - 1
                        m_objRows(nIndex).m_bSelected = (nIndex = nRow)
                    Next
                    m_nAnchor = nRow
                End If
                m_bSelPending = True
            Else
                m_nAnchor = nRow
            End If
            MoveCursor(nRow, nCol)
            EnsureVisible(nRow)
            Changed()
        End Sub

        Private Function FixedHeight() As Integer
            Dim nHeight As Integer
            For nRow As Integer = 0 To Math.Min(m_objRows.Fixed, m_objRows.Count) - 1
                nHeight += m_objRows(nRow).Height
            Next
            Return nHeight
        End Function

        ' Shows the scroll bar when the scrollable rows do not fit and keeps the top row in range.
        Private Sub UpdateScroll()
            If m_objRows Is Nothing Then Return
            Dim nFixed As Integer = Math.Min(m_objRows.Fixed, m_objRows.Count)
            Dim nAvail As Integer = ClientSize.Height - FixedHeight()
            Dim nMaxTop As Integer = m_objRows.Count
            Dim nHeight As Integer
            Do While nMaxTop > nFixed AndAlso nHeight + m_objRows(nMaxTop - 1).Height <= nAvail
                nMaxTop -= 1
                nHeight += m_objRows(nMaxTop).Height
            Loop
            m_nTop = Math.Max(nFixed, Math.Min(m_nTop, nMaxTop))
            m_bVsb = nMaxTop > nFixed AndAlso (ScrollBars And System.Windows.Forms.ScrollBars.Vertical) <> 0
            m_vsb.SetBounds(ClientSize.Width - m_vsb.Width, 0, m_vsb.Width, ClientSize.Height)
            If m_bVsb Then
                Dim nPage As Integer = Math.Max(1, nAvail \ DefaultRowHeight)
                m_vsb.LargeChange = nPage
                m_vsb.Maximum = nMaxTop - nFixed + nPage - 1
                m_vsb.Value = m_nTop - nFixed
            End If
            m_vsb.Visible = m_bVsb
        End Sub

        Private Sub EnsureVisible(nRow As Integer)
            If nRow < m_objRows.Fixed Then Return
            If nRow < m_nTop Then
                m_nTop = nRow
            Else
                Dim nAvail As Integer = ClientSize.Height - FixedHeight()
                Dim nHeight As Integer
                For nIndex As Integer = m_nTop To nRow
                    nHeight += m_objRows(nIndex).Height
                Next
                Do While nHeight > nAvail AndAlso m_nTop < nRow
                    nHeight -= m_objRows(m_nTop).Height
                    m_nTop += 1
                Loop
            End If
            UpdateScroll()
        End Sub

        Private Sub m_vsb_ValueChanged(sender As Object, e As EventArgs) Handles m_vsb.ValueChanged
            m_nTop = m_objRows.Fixed + m_vsb.Value
            Invalidate()
        End Sub

        ' Left edge and shown width of each column; hidden columns get width 0.
        Private Sub ColLayout(ByRef nX() As Integer, ByRef nW() As Integer)
            Dim nWidth As Integer = ClientSize.Width - If(m_bVsb, m_vsb.Width, 0)
            Dim x As Integer
            Dim nLast As Integer = -1
            ReDim nX(m_objCols.Count)
            ReDim nW(m_objCols.Count)
            For nCol As Integer = 0 To m_objCols.Count - 1
                nX(nCol) = x
                If m_objCols(nCol).Visible Then
                    nW(nCol) = Math.Max(0, m_objCols(nCol).Width)
                    x += nW(nCol)
                    nLast = nCol
                End If
            Next
            nX(m_objCols.Count) = x
            If ExtendLastCol AndAlso nLast >= 0 AndAlso x < nWidth Then
                nW(nLast) += nWidth - x
                nX(m_objCols.Count) = nWidth
            End If
        End Sub

        ' Rows on screen as (row, top): the fixed rows, then the scrollable ones from m_nTop.
        Private Function ShownRows() As List(Of Point)
            Dim colShown As New List(Of Point)
            Dim nRow, y As Integer
            Do While nRow < m_objRows.Count AndAlso y < ClientSize.Height
                If nRow = m_objRows.Fixed Then nRow = Math.Max(nRow, m_nTop)
                If nRow >= m_objRows.Count Then Exit Do
                colShown.Add(New Point(nRow, y))
                y += m_objRows(nRow).Height
                nRow += 1
            Loop
            Return colShown
        End Function

        Private Sub HitTest(pt As Point, ByRef nRow As Integer, ByRef nCol As Integer)
            Dim nX() As Integer = Nothing, nW() As Integer = Nothing
            nRow = -1
            nCol = -1
            For Each ptRow As Point In ShownRows()
                If pt.Y >= ptRow.Y AndAlso pt.Y < ptRow.Y + m_objRows(ptRow.X).Height Then nRow = ptRow.X
            Next
            ColLayout(nX, nW)
            For nIndex As Integer = 0 To m_objCols.Count - 1
                If nW(nIndex) > 0 AndAlso pt.X >= nX(nIndex) AndAlso pt.X < nX(nIndex) + nW(nIndex) Then nCol = nIndex
            Next
        End Sub

        ' Text shown in a cell: the caption in header row 0, the value through the column's Format;
        ' empty for Nothing, DBNull and objects that are not plain values (such as a DataRow).
        Private Function CellText(nRow As Integer, nCol As Integer) As String
            Dim objCol As Column = m_objCols(nCol)
            Dim objValue As Object = m_objRows(nRow)(nCol)
            If nRow = 0 AndAlso m_objRows.Fixed > 0 AndAlso objValue Is Nothing Then Return If(objCol.Caption, "")
            If objValue Is Nothing OrElse IsDBNull(objValue) Then Return ""
            If Not String.IsNullOrEmpty(objCol.Format) AndAlso TypeOf objValue Is IFormattable Then Return DirectCast(objValue, IFormattable).ToString(objCol.Format, Nothing)
            If TypeOf objValue Is IConvertible Then Return objValue.ToString()
            Return ""
        End Function

        Private Function StyleColor(cs As CellStyle, bBack As Boolean) As Color
            Dim clr As Color = If(bBack, cs.BackColor, cs.ForeColor)
            If clr.IsEmpty Then clr = If(bBack, m_objStyles.Normal.BackColor, m_objStyles.Normal.ForeColor)
            If clr.IsEmpty Then clr = If(bBack, BackColor, ForeColor)
            Return clr
        End Function

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not m_bRedraw OrElse m_bInit Then Return
            Dim nX() As Integer = Nothing, nW() As Integer = Nothing
            Dim bCellMode As Boolean = (m_nMode = SelectionModeEnum.Cell OrElse m_nMode = SelectionModeEnum.Default)
            ColLayout(nX, nW)
            e.Graphics.Clear(StyleColor(m_objStyles("EmptyArea"), True))
            For Each ptRow As Point In ShownRows()
                Dim nHeight As Integer = m_objRows(ptRow.X).Height
                For nCol As Integer = 0 To m_objCols.Count - 1
                    If nW(nCol) > 0 Then DrawCell(e.Graphics, ptRow.X, nCol, New Rectangle(nX(nCol), ptRow.Y, nW(nCol), nHeight), bCellMode)
                Next
                If ptRow.X = m_nRow AndAlso Focused AndAlso FocusRect <> FocusRectEnum.None Then
                    If Not bCellMode Then
                        ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(0, ptRow.Y, nX(m_objCols.Count), nHeight))
                    ElseIf m_nCol >= 0 AndAlso m_nCol < m_objCols.Count AndAlso nW(m_nCol) > 0 Then
                        ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(nX(m_nCol), ptRow.Y, nW(m_nCol), nHeight))
                    End If
                End If
            Next
        End Sub

        Private Sub DrawCell(g As Graphics, nRow As Integer, nCol As Integer, rc As Rectangle, bCellMode As Boolean)
            Dim objCol As Column = m_objCols(nCol)
            Dim bFixed As Boolean = nRow < m_objRows.Fixed OrElse nCol < m_objCols.Fixed
            Dim bCursor As Boolean = (nRow = m_nRow AndAlso nCol = m_nCol)
            ' Only Never turns highlighting off. WithFocus acts like Always in this stub, so
            ' selected rows stay highlighted after the grid loses focus, whereas C1FlexGrid
            ' highlights them only while it has focus.
            Dim bSel As Boolean = Not bFixed AndAlso HighLight <> HighLightEnum.Never AndAlso If(bCellMode, bCursor, m_objRows(nRow).m_bSelected)
            Dim cs As CellStyle = If(bFixed, m_objStyles("Fixed"), If(objCol.Style, m_objStyles.Normal))
            If bSel Then cs = If(bCursor AndAlso Not m_objStyles.Focus.BackColor.IsEmpty, m_objStyles.Focus, m_objStyles("Highlight"))
            Using br As New SolidBrush(StyleColor(cs, True))
                g.FillRectangle(br, rc)
            End Using
            Dim objValue As Object = m_objRows(nRow)(nCol)
            Using sf As New StringFormat(StringFormatFlags.NoWrap), br As New SolidBrush(StyleColor(cs, False))
                sf.LineAlignment = StringAlignment.Center
                sf.Trimming = StringTrimming.EllipsisCharacter
                Select Case If(bFixed, objCol.TextAlignFixed, objCol.TextAlign)
                    Case TextAlignEnum.LeftCenter
                        sf.Alignment = StringAlignment.Near
                    Case TextAlignEnum.CenterCenter
                        sf.Alignment = StringAlignment.Center
                    Case TextAlignEnum.RightCenter
                        sf.Alignment = StringAlignment.Far
                    Case Else
                        ' General: numbers to the right, text to the left.
                        Dim nCode As TypeCode = If(objValue Is Nothing, TypeCode.Empty, Type.GetTypeCode(objValue.GetType()))
                        sf.Alignment = If(nCode >= TypeCode.SByte AndAlso nCode <= TypeCode.Decimal, StringAlignment.Far, StringAlignment.Near)
                End Select
                g.DrawString(CellText(nRow, nCol), Font, br, Rectangle.Inflate(rc, -2, 0), sf)
            End Using
            Using pen As New Pen(If(bFixed, SystemColors.ControlDark, SystemColors.Control))
                g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            End Using
        End Sub

        ' Sorts the scrollable rows by a column, ascending then descending on the next click of the
        ' same header; each row keeps all its cells.
        Private Sub SortBy(nCol As Integer)
            If nCol = m_nSortCol Then
                m_bSortDesc = Not m_bSortDesc
            Else
                m_nSortCol = nCol
                m_bSortDesc = False
            End If
            Dim colRows As List(Of Row) = m_objRows.m_colRows
            Dim nFixed As Integer = Math.Min(m_objRows.Fixed, colRows.Count)
            Dim objCur As Row = If(m_nRow >= 0, colRows(m_nRow), Nothing)
            Dim objCmp As IComparer(Of Object) = Comparer(Of Object).Create(AddressOf CompareValues)
            Dim colData As List(Of Row) = colRows.GetRange(nFixed, colRows.Count - nFixed)
            colData = If(m_bSortDesc, colData.OrderByDescending(Function(r) r(nCol), objCmp), colData.OrderBy(Function(r) r(nCol), objCmp)).ToList()
            colRows.RemoveRange(nFixed, colData.Count)
            colRows.AddRange(colData)
            If objCur IsNot Nothing Then MoveCursor(colRows.IndexOf(objCur), m_nCol)
            Changed()
        End Sub

        Private Shared Function CompareValues(objA As Object, objB As Object) As Integer
            Dim bNullA As Boolean = objA Is Nothing OrElse IsDBNull(objA)
            Dim bNullB As Boolean = objB Is Nothing OrElse IsDBNull(objB)
            If bNullA OrElse bNullB Then Return bNullB.CompareTo(bNullA)
            If objA.GetType() Is objB.GetType() AndAlso TypeOf objA Is IComparable Then Return DirectCast(objA, IComparable).CompareTo(objB)
            Return String.Compare(objA.ToString(), objB.ToString(), StringComparison.CurrentCulture)
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left Then Return
            Dim nRow, nCol As Integer
            HitTest(e.Location, nRow, nCol)
            If nRow < 0 OrElse nCol < 0 Then Return
            If nRow < m_objRows.Fixed Then
                If AllowSorting <> AllowSortingEnum.None AndAlso nCol >= m_objCols.Fixed Then SortBy(nCol)
            Else
                SelectRow(nRow, If(nCol < m_objCols.Fixed, m_nCol, nCol), ModifierKeys)
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If m_bVsb Then
                m_nTop -= Math.Sign(e.Delta) * 3
                UpdateScroll()
                Invalidate()
            End If
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim nRow As Integer = m_nRow
            Dim nPage As Integer = Math.Max(1, m_vsb.LargeChange)
            Select Case e.KeyCode
                Case Keys.Up
                    nRow -= 1
                Case Keys.Down
                    nRow += 1
                Case Keys.PageUp
                    nRow -= nPage
                Case Keys.PageDown
                    nRow += nPage
                Case Keys.Home
                    nRow = m_objRows.Fixed
                Case Keys.End
                    nRow = m_objRows.Count - 1
                Case Keys.Space
                    If m_nMode = SelectionModeEnum.ListBox Then SelectRow(m_nRow, m_nCol, Keys.Control)
                    Return
                ' Left and Right arrows and Tab fall through to here and are ignored, so the
                ' cursor column never moves by keyboard, whereas C1FlexGrid moves the cursor
                ' between columns with them.
                Case Else
                    Return
            End Select
            SelectRow(Math.Max(m_objRows.Fixed, Math.Min(nRow, m_objRows.Count - 1)), m_nCol, e.Modifiers And Keys.Shift)
            e.Handled = True
        End Sub

        ' AutoSearch FromTop: typed characters find the first row whose current-column text starts with them.
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If AutoSearch = AutoSearchEnum.None OrElse e.KeyChar <= " "c OrElse m_nCol < 0 OrElse m_nCol >= m_objCols.Count Then Return
            If (DateTime.Now - m_dtSearch).TotalSeconds > 1 Then m_szSearch = ""
            m_szSearch &= e.KeyChar
            m_dtSearch = DateTime.Now
            ' Every AutoSearch setting other than None scans from the first scrollable row.
            ' C1FlexGrid's FromCursor starts the search at the cursor row instead.
            For nRow As Integer = m_objRows.Fixed To m_objRows.Count - 1
                If CellText(nRow, m_nCol).StartsWith(m_szSearch, StringComparison.CurrentCultureIgnoreCase) Then
                    SelectRow(nRow, m_nCol, Keys.None)
                    Exit For
                End If
            Next
            e.Handled = True
        End Sub

    End Class

    ''' <summary>
    ''' This class has no members, unlike C1FlexGrid's RangeEventArgs, which exposes the old and new
    ''' cell ranges of the change.
    ''' </summary>
    Public Class RangeEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub RangeEventHandler(sender As Object, e As RangeEventArgs)

End Namespace
