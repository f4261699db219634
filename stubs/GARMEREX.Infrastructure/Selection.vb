' Stand-in for the maker's shared library GARMEREX.Infrastructure, namespace Controls.Grid: the two-list
' picker GARMEREXSelection (Available and Selected lists with move buttons) and its collections.
Namespace GARMEREX.Infrastructure.Controls.Grid

    Public Enum GARMEREXSelectionTextAlign
        Left
        Right
        Center
    End Enum

    Public Enum GARMEREXSelectionAllowSort
        None
        Both
        BothOnlyAvailable
    End Enum

    Public Enum GARMEREXSelectionKeyActionEnter
        None
        MoveItem
        MoveFocusNext
    End Enum

    Public Class SelectionColumn
        Private m_nTextAlign As GARMEREXSelectionTextAlign
        Private m_bVisible As Boolean = True
        Private m_objOwner As GARMEREXSelection

        Public ReadOnly Property DataType As Type
        Public ReadOnly Property Caption As String

        Friend Sub New(ByVal objOwner As GARMEREXSelection, ByVal objType As Type, ByVal szCaption As String)
            m_objOwner = objOwner
            DataType = objType
            Caption = szCaption
        End Sub

        Public Property TextAlign As GARMEREXSelectionTextAlign
            Get
                Return m_nTextAlign
            End Get
            Set(ByVal value As GARMEREXSelectionTextAlign)
                m_nTextAlign = value
                m_objOwner.RebuildLists()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_bVisible
            End Get
            Set(ByVal value As Boolean)
                m_bVisible = value
                m_objOwner.RebuildLists()
            End Set
        End Property
    End Class

    Public Class SelectionColumnCollection
        Inherits ObjectModel.ReadOnlyCollection(Of SelectionColumn)
        Private m_objOwner As GARMEREXSelection

        Friend Sub New(ByVal objOwner As GARMEREXSelection)
            MyBase.New(New List(Of SelectionColumn))
            m_objOwner = objOwner
        End Sub

        Public Function Add(ByVal objType As Type, Optional ByVal szCaption As String = "") As SelectionColumn
            Dim col As New SelectionColumn(m_objOwner, objType, szCaption)
            Items.Add(col)
            m_objOwner.RebuildLists()
            Return col
        End Function
    End Class

    ''' <summary>One row: its cell values by column index.</summary>
    Public Class SelectionItem
        Private m_aValues() As Object
        Friend ReadOnly Ordinal As Integer

        Friend Sub New(ByVal aValues() As Object, ByVal nOrdinal As Integer)
            m_aValues = aValues
            Ordinal = nOrdinal
        End Sub

        Default Public ReadOnly Property Item(ByVal nCol As Integer) As Object
            Get
                Return m_aValues(nCol)
            End Get
        End Property
    End Class

    ''' <summary>The rows of one list, kept in the order they were first added.</summary>
    Public Class SelectionItemCollection
        Inherits ObjectModel.ReadOnlyCollection(Of SelectionItem)
        Private m_objOwner As GARMEREXSelection

        Friend Sub New(ByVal objOwner As GARMEREXSelection)
            MyBase.New(New List(Of SelectionItem))
            m_objOwner = objOwner
        End Sub

        ''' <summary>Adds the rows of a (column, row) array; bClear empties the list first.</summary>
        Public Sub Add(ByVal aItems(,) As Object, ByVal bClear As Boolean)
            If bClear Then Items.Clear()
            For nRow As Integer = 0 To aItems.GetUpperBound(1)
                Dim aValues(aItems.GetUpperBound(0)) As Object
                For nCol As Integer = 0 To aItems.GetUpperBound(0)
                    aValues(nCol) = aItems(nCol, nRow)
                Next
                Insert(New SelectionItem(aValues, m_objOwner.NextOrdinal()))
            Next
            m_objOwner.ListsChanged()
        End Sub

        Public Sub Clear()
            Items.Clear()
            m_objOwner.ListsChanged()
        End Sub

        Friend Sub Insert(ByVal item As SelectionItem)
            Dim n As Integer = 0
            While n < Items.Count AndAlso Items(n).Ordinal < item.Ordinal
                n += 1
            End While
            Items.Insert(n, item)
        End Sub

        Friend Sub Remove(ByVal item As SelectionItem)
            Items.Remove(item)
        End Sub
    End Class

    ''' <summary>Two lists, Available and Selected, with buttons (and double-click) that move rows between them.</summary>
    Public Class GARMEREXSelection
        Inherits UserControl

        ''' <summary>Raised on every change of the lists, Add included.</summary>
        Public Event Change(ByVal sender As Object, ByVal e As EventArgs)

        Private m_nOrdinal As Integer
        Private m_bRedraw As Boolean = True
        Private m_bAutoResize As Boolean = True
        Private m_bShowMoveAllButtons As Boolean
        Private m_bShowMoveButtons As Boolean = True

        Private WithEvents lvwAvailable As New ListView
        Private WithEvents lvwSelected As New ListView
        Private lblAvailable As New Label
        Private lblSelected As New Label
        Private WithEvents cmdAdd As New Button
        Private WithEvents cmdRemove As New Button
        Private WithEvents cmdAddAll As New Button
        Private WithEvents cmdRemoveAll As New Button

        Public ReadOnly Property Columns As SelectionColumnCollection
        Public ReadOnly Property Available As SelectionItemCollection
        Public ReadOnly Property Selected As SelectionItemCollection
        ''' <summary>Kept only: the lists stay in the order the rows were added.</summary>
        Public Property AllowSorting As GARMEREXSelectionAllowSort
        ''' <summary>Enter in a list: MoveItem moves its selected rows across, MoveFocusNext goes to the next control.</summary>
        Public Property KeyActionEnter As GARMEREXSelectionKeyActionEnter
        ''' <summary>Most rows the Selected list may hold; 0 = no limit.</summary>
        Public Property SelectionLimit As Integer
        ''' <summary>Kept only: the rows keep the order in which they were added.</summary>
        Public Property ShowUpDownButtons As Boolean

        Public Sub New()
            Columns = New SelectionColumnCollection(Me)
            Available = New SelectionItemCollection(Me)
            Selected = New SelectionItemCollection(Me)
            lblAvailable.Text = "Available"
            lblSelected.Text = "Selected"
            cmdAdd.Text = ">"
            cmdRemove.Text = "<"
            cmdAddAll.Text = ">>"
            cmdRemoveAll.Text = "<<"
            For Each lvw As ListView In New ListView() {lvwAvailable, lvwSelected}
                lvw.View = View.Details
                lvw.FullRowSelect = True
                lvw.HideSelection = False
                lvw.HeaderStyle = ColumnHeaderStyle.Nonclickable
            Next
            Controls.AddRange(New Control() {lblAvailable, lvwAvailable, cmdAdd, cmdRemove, cmdAddAll, cmdRemoveAll, lblSelected, lvwSelected})
            LayoutParts()
        End Sub

        ''' <summary>False suspends painting of the lists; True resumes it.</summary>
        Public Property Redraw As Boolean
            Get
                Return m_bRedraw
            End Get
            Set(ByVal value As Boolean)
                If value = m_bRedraw Then Return
                m_bRedraw = value
                For Each lvw As ListView In New ListView() {lvwAvailable, lvwSelected}
                    If value Then lvw.EndUpdate() Else lvw.BeginUpdate()
                Next
            End Set
        End Property

        ''' <summary>True: the visible columns share the list width.</summary>
        Public Property AutoResize As Boolean
            Get
                Return m_bAutoResize
            End Get
            Set(ByVal value As Boolean)
                m_bAutoResize = value
                LayoutParts()
            End Set
        End Property

        Public Property ButtonStyle As FlatStyle
            Get
                Return cmdAdd.FlatStyle
            End Get
            Set(ByVal value As FlatStyle)
                For Each cmd As Button In New Button() {cmdAdd, cmdRemove, cmdAddAll, cmdRemoveAll}
                    cmd.FlatStyle = value
                Next
            End Set
        End Property

        Public Property CaptionFont As Font
            Get
                Return lblAvailable.Font
            End Get
            Set(ByVal value As Font)
                lblAvailable.Font = value
                lblSelected.Font = value
            End Set
        End Property

        Public Property ShowMoveAllButtons As Boolean
            Get
                Return m_bShowMoveAllButtons
            End Get
            Set(ByVal value As Boolean)
                m_bShowMoveAllButtons = value
                LayoutParts()
            End Set
        End Property

        Public Property ShowMoveButtons As Boolean
            Get
                Return m_bShowMoveButtons
            End Get
            Set(ByVal value As Boolean)
                m_bShowMoveButtons = value
                LayoutParts()
            End Set
        End Property

        Friend Function NextOrdinal() As Integer
            m_nOrdinal += 1
            Return m_nOrdinal
        End Function

        Friend Sub ListsChanged()
            RebuildLists()
            RaiseEvent Change(Me, EventArgs.Empty)
        End Sub

        ' Fills both ListViews from the collections, showing the visible columns only. A ListView always
        ' aligns its first column left, so an empty zero-width column comes first.
        Friend Sub RebuildLists()
            Dim aAlign() As HorizontalAlignment = {HorizontalAlignment.Left, HorizontalAlignment.Right, HorizontalAlignment.Center}
            For Each lvw As ListView In New ListView() {lvwAvailable, lvwSelected}
                lvw.Items.Clear()
                lvw.Columns.Clear()
                lvw.Columns.Add("", 0)
                For Each c As SelectionColumn In Columns
                    If c.Visible Then lvw.Columns.Add(c.Caption, 60, aAlign(c.TextAlign))
                Next
                For Each item As SelectionItem In If(lvw Is lvwAvailable, Available, Selected)
                    Dim lvi As New ListViewItem("")
                    For n As Integer = 0 To Columns.Count - 1
                        If Columns(n).Visible Then lvi.SubItems.Add(If(item(n) Is Nothing, "", item(n).ToString()))
                    Next
                    lvi.Tag = item
                    lvw.Items.Add(lvi)
                Next
            Next
            SizeColumns()
        End Sub

        Private Sub SizeColumns()
            If Not m_bAutoResize Then Return
            For Each lvw As ListView In New ListView() {lvwAvailable, lvwSelected}
                If lvw.Columns.Count < 2 Then Continue For
                Dim nWidth As Integer = (lvw.ClientSize.Width - SystemInformation.VerticalScrollBarWidth - 4) \ (lvw.Columns.Count - 1)
                For n As Integer = 1 To lvw.Columns.Count - 1
                    lvw.Columns(n).Width = Math.Max(20, nWidth)
                Next
            Next
        End Sub

        ' Captions on top, the two lists left and right, the shown buttons stacked between them.
        Private Sub LayoutParts()
            If lvwAvailable Is Nothing Then Return
            Const nGap As Integer = 4, nButton As Integer = 32, nCaption As Integer = 18
            Dim nList As Integer = Math.Max(0, (ClientSize.Width - nButton - 2 * nGap) \ 2)
            Dim nHeight As Integer = Math.Max(0, ClientSize.Height - nCaption)
            lblAvailable.SetBounds(0, 0, nList, nCaption)
            lvwAvailable.SetBounds(0, nCaption, nList, nHeight)
            lblSelected.SetBounds(nList + nButton + 2 * nGap, 0, nList, nCaption)
            lvwSelected.SetBounds(nList + nButton + 2 * nGap, nCaption, nList, nHeight)
            cmdAdd.Visible = m_bShowMoveButtons
            cmdRemove.Visible = m_bShowMoveButtons
            cmdAddAll.Visible = m_bShowMoveAllButtons
            cmdRemoveAll.Visible = m_bShowMoveAllButtons
            Dim aShown As New List(Of Button)
            If m_bShowMoveButtons Then aShown.AddRange(New Button() {cmdAdd, cmdRemove})
            If m_bShowMoveAllButtons Then aShown.AddRange(New Button() {cmdAddAll, cmdRemoveAll})
            Dim nTop As Integer = nCaption + (nHeight - aShown.Count * 28) \ 2
            For Each cmd As Button In aShown
                cmd.SetBounds(nList + nGap, nTop, nButton, 24)
                nTop += 28
            Next
            SizeColumns()
        End Sub

        ' On layout, not on resize: a form's scaling resizes this control before its parts.
        Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
            MyBase.OnLayout(e)
            LayoutParts()
        End Sub

        ' Moves the chosen rows (all rows when bAll) from one list to the other, keeping SelectionLimit.
        Private Sub MoveItems(ByVal bToSelected As Boolean, ByVal bAll As Boolean)
            Dim lvw As ListView = If(bToSelected, lvwAvailable, lvwSelected)
            Dim colFrom As SelectionItemCollection = If(bToSelected, Available, Selected)
            Dim colTo As SelectionItemCollection = If(bToSelected, Selected, Available)
            Dim bMoved As Boolean
            For Each lvi As ListViewItem In lvw.Items
                If Not (bAll OrElse lvi.Selected) Then Continue For
                If bToSelected AndAlso SelectionLimit > 0 AndAlso Selected.Count >= SelectionLimit Then Exit For
                Dim item As SelectionItem = DirectCast(lvi.Tag, SelectionItem)
                colFrom.Remove(item)
                colTo.Insert(item)
                bMoved = True
            Next
            If bMoved Then ListsChanged()
        End Sub

        Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAdd.Click, lvwAvailable.DoubleClick
            MoveItems(True, False)
        End Sub

        Private Sub cmdRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemove.Click, lvwSelected.DoubleClick
            MoveItems(False, False)
        End Sub

        Private Sub cmdAddAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdAddAll.Click
            MoveItems(True, True)
        End Sub

        Private Sub cmdRemoveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRemoveAll.Click
            MoveItems(False, True)
        End Sub

        Private Sub lvw_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lvwAvailable.KeyDown, lvwSelected.KeyDown
            If e.KeyCode <> Keys.Enter Then Return
            If KeyActionEnter = GARMEREXSelectionKeyActionEnter.MoveItem Then
                MoveItems(sender Is lvwAvailable, False)
                e.Handled = True
            ElseIf KeyActionEnter = GARMEREXSelectionKeyActionEnter.MoveFocusNext AndAlso Parent IsNot Nothing Then
                Parent.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
            End If
        End Sub

    End Class

End Namespace
