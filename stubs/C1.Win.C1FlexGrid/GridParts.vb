' Stand-in for ComponentOne C1FlexGrid (C1.Win.C1FlexGrid): the grid's rows, columns, cell styles
' and enumerations.
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Rows and columns keep their items in lists and grow or shrink to a set Count, and each
    ''' change calls back into the owning grid (RowsChanged, RowRemoved, SelectionChanged or
    ''' Invalidate) so it can redraw. Selection is a flag on each Row, and Selected copies the
    ''' flagged non-fixed rows into a detached collection whose grid is Nothing. A cell style takes
    ''' any unset color from its based-on style. The style collection starts with five named styles
    ''' and can read more colors from a tab-separated spec.
    ''' </summary>
    Public Class RowCollection
        Implements IEnumerable

        Private m_objGrid As C1FlexGrid
        Friend m_colRows As New List(Of Row)
        Private m_nFixed As Integer

        ' objGrid is Nothing for the list that Selected returns.
        Friend Sub New(objGrid As C1FlexGrid)
            m_objGrid = objGrid
        End Sub

        ' Setting it adds empty rows at the end or removes rows from the end.
        Public Property Count As Integer
            Get
                Return m_colRows.Count
            End Get
            Set(value As Integer)
                Dim bSelected As Boolean
                Do While m_colRows.Count > Math.Max(value, 0)
                    bSelected = bSelected Or m_colRows(m_colRows.Count - 1).m_bSelected
                    m_colRows.RemoveAt(m_colRows.Count - 1)
                Loop
                Do While m_colRows.Count < value
                    m_colRows.Add(New Row(m_objGrid))
                Loop
                m_objGrid.RowsChanged(bSelected)
            End Set
        End Property

        ' Header rows at the top, never scrolled or selected.
        Public Property Fixed As Integer
            Get
                Return m_nFixed
            End Get
            Set(value As Integer)
                m_nFixed = value
                If Count < value Then Count = value Else m_objGrid.RowsChanged(False)
            End Set
        End Property

        Default Public ReadOnly Property Item(nRow As Integer) As Row
            Get
                Return m_colRows(nRow)
            End Get
        End Property

        ' The selected rows below the fixed ones.
        Public ReadOnly Property Selected As RowCollection
            Get
                Dim objSelected As New RowCollection(Nothing)
                For nRow As Integer = m_nFixed To m_colRows.Count - 1
                    If m_colRows(nRow).m_bSelected Then objSelected.m_colRows.Add(m_colRows(nRow))
                Next
                Return objSelected
            End Get
        End Property

        Public Sub Remove(nRow As Integer)
            Dim bSelected As Boolean = m_colRows(nRow).m_bSelected
            m_colRows.RemoveAt(nRow)
            m_objGrid.RowRemoved(nRow, bSelected)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return m_colRows.GetEnumerator()
        End Function
    End Class

    Public Class Row
        Private m_objGrid As C1FlexGrid
        Private m_objData() As Object = {}
        Private m_nHeight As Integer = -1
        Friend m_bSelected As Boolean

        Friend Sub New(objGrid As C1FlexGrid)
            m_objGrid = objGrid
        End Sub

        ' A cell holds any object.
        Default Public Property Item(nCol As Integer) As Object
            Get
                If nCol < m_objData.Length Then Return m_objData(nCol)
                Return Nothing
            End Get
            Set(value As Object)
                If nCol >= m_objData.Length Then ReDim Preserve m_objData(nCol)
                m_objData(nCol) = value
                m_objGrid.Invalidate()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return m_bSelected
            End Get
            Set(value As Boolean)
                If value <> m_bSelected Then
                    m_bSelected = value
                    m_objGrid.SelectionChanged()
                End If
            End Set
        End Property

        ' In pixels; the grid's default height until set.
        Public Property Height As Integer
            Get
                Return If(m_nHeight < 0, m_objGrid.DefaultRowHeight, m_nHeight)
            End Get
            Set(value As Integer)
                m_nHeight = value
                m_objGrid.RowsChanged(False)
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private m_objGrid As C1FlexGrid
        Private m_colCols As New List(Of Column)
        Private m_nFixed As Integer

        Friend Sub New(objGrid As C1FlexGrid)
            m_objGrid = objGrid
        End Sub

        Public Property Count As Integer
            Get
                Return m_colCols.Count
            End Get
            Set(value As Integer)
                Do While m_colCols.Count > Math.Max(value, 0)
                    m_colCols.RemoveAt(m_colCols.Count - 1)
                Loop
                Do While m_colCols.Count < value
                    m_colCols.Add(New Column())
                Loop
                m_objGrid.Invalidate()
            End Set
        End Property

        ' Columns at the left drawn in the fixed style.
        Public Property Fixed As Integer
            Get
                Return m_nFixed
            End Get
            Set(value As Integer)
                m_nFixed = value
                If Count < value Then Count = value
                m_objGrid.Invalidate()
            End Set
        End Property

        Default Public ReadOnly Property Item(nCol As Integer) As Column
            Get
                Return m_colCols(nCol)
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Visible As Boolean = True
        Public Property DataType As Type
        Public Property AllowMerging As Boolean
        Public Property Width As Integer = 60
        ' Shown in header row 0; a vbCrLf gives two lines.
        Public Property Caption As String = ""
        ' .NET format string for the column's values.
        Public Property Format As String
        Public Property TextAlign As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public Property TextAlignFixed As TextAlignEnum = TextAlignEnum.GeneralCenter
        Public Property Style As CellStyle
    End Class

    ''' <summary>
    ''' This stub's style holds only BackColor and ForeColor, while the C1FlexGrid CellStyle also
    ''' carries font, alignment, border and other settings.
    ''' </summary>
    Public Class CellStyle
        Private m_objBase As CellStyle
        Private m_clrBack As Color = Color.Empty
        Private m_clrFore As Color = Color.Empty

        Friend Sub New(objBase As CellStyle)
            m_objBase = objBase
        End Sub

        ' Color.Empty means the based-on style's (or the grid's) color.
        Public Property BackColor As Color
            Get
                If m_clrBack.IsEmpty AndAlso m_objBase IsNot Nothing Then Return m_objBase.BackColor
                Return m_clrBack
            End Get
            Set(value As Color)
                m_clrBack = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                If m_clrFore.IsEmpty AndAlso m_objBase IsNot Nothing Then Return m_objBase.ForeColor
                Return m_clrFore
            End Get
            Set(value As Color)
                m_clrFore = value
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private m_colStyles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            Me.New("")
        End Sub

        ' szSpec: tab-separated "Name{BackColor:Color;ForeColor:Color;...}" entries; other keys are ignored.
        Public Sub New(szSpec As String)
            Add("Normal", Nothing)
            Add("Focus", Nothing)
            Add("EmptyArea", Nothing)
            Add("Fixed", Nothing).BackColor = SystemColors.Control
            Me("Fixed").ForeColor = SystemColors.ControlText
            Add("Highlight", Nothing).BackColor = SystemColors.Highlight
            Me("Highlight").ForeColor = SystemColors.HighlightText
            For Each szEntry As String In If(szSpec, "").Split(ControlChars.Tab)
                Dim nBrace As Integer = szEntry.IndexOf("{"c)
                If nBrace <= 0 OrElse Not szEntry.EndsWith("}") Then Continue For
                Dim cs As CellStyle = If(Me(szEntry.Substring(0, nBrace)), Add(szEntry.Substring(0, nBrace), Nothing))
                For Each szPair As String In szEntry.Substring(nBrace + 1, szEntry.Length - nBrace - 2).Split(";"c)
                    Dim nColon As Integer = szPair.IndexOf(":"c)
                    If nColon <= 0 Then Continue For
                    Dim szKey As String = szPair.Substring(0, nColon).Trim()
                    If szKey = "BackColor" OrElse szKey = "ForeColor" Then
                        Dim clr As Color = CType(New ColorConverter().ConvertFromInvariantString(szPair.Substring(nColon + 1).Trim()), Color)
                        If szKey = "BackColor" Then cs.BackColor = clr Else cs.ForeColor = clr
                    End If
                Next
            Next
        End Sub

        ' Nothing when no style has that name.
        Default Public ReadOnly Property Item(szName As String) As CellStyle
            Get
                Dim cs As CellStyle = Nothing
                m_colStyles.TryGetValue(szName, cs)
                Return cs
            End Get
        End Property

        Public ReadOnly Property Normal As CellStyle
            Get
                Return Me("Normal")
            End Get
        End Property

        ' The current cell; with no BackColor set it looks like Highlight.
        Public ReadOnly Property Focus As CellStyle
            Get
                Return Me("Focus")
            End Get
        End Property

        ' A new style (replacing one of the same name) whose unset colors come from objBasedOn.
        Public Function Add(szName As String, objBasedOn As CellStyle) As CellStyle
            Dim cs As New CellStyle(objBasedOn)
            m_colStyles(szName) = cs
            Return cs
        End Function
    End Class

    ''' <summary>
    ''' Each enumeration here has only some of the members of its C1FlexGrid counterpart; for
    ''' example, the library's SelectionModeEnum also has range modes such as CellRange and
    ''' RowRange.
    ''' </summary>
    Public Enum SelectionModeEnum
        [Default]
        Cell
        Row
        ListBox
    End Enum

    Public Enum AutoSearchEnum
        None
        FromTop
    End Enum

    Public Enum AllowDraggingEnum
        None
    End Enum

    Public Enum AllowFreezingEnum
        None
    End Enum

    Public Enum AllowMergingEnum
        None
    End Enum

    Public Enum AllowResizingEnum
        None
        Both
    End Enum

    Public Enum AllowSortingEnum
        None
        SingleColumn
    End Enum

    ''' <summary>
    ''' C1FlexGrid's TextAlignEnum also has Top and Bottom variants and other General alignments,
    ''' which this stub leaves out.
    ''' </summary>
    Public Enum TextAlignEnum
        LeftCenter
        CenterCenter
        RightCenter
        GeneralCenter
    End Enum

    Public Enum HighLightEnum
        Never
        Always
    End Enum

    Public Enum FocusRectEnum
        None
        Light
    End Enum

End Namespace
