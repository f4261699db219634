' Lets the user choose which course handicap values belong to group A or group B. On construction
' it builds a three-column selection grid and fills it. Handicaps in neither group go in the
' available list, and those already in this dialog's group go in the selected list. It then shows
' the total score count of the selected handicaps. Handicaps held by the other group appear in
' neither list. Grid changes refresh the count once loading ends, and OK rewrites this group from
' the selected items.
Imports System
Imports System.ComponentModel
Imports System.Data

Imports GARMEREX.Infrastructure.Utilities

''' <summary>
''' Summary description for frmELDETIAMethodCustom.
''' </summary>
Public Class frmELDETIAMethodCustom

    Private m_nGroup As Group

    ''' <summary>
    ''' Values are column indexes and must follow the order columns are added in SetupGrid: 0
    ''' formatted text, 1 raw handicap, 2 score count.
    ''' </summary>
    Private Enum GARMEREXGridColumns
        CH
        CHRaw
        Count
    End Enum

    ''' <summary>
    ''' Must match the number of GARMEREXGridColumns values; it sizes the first dimension of the
    ''' item arrays.
    ''' </summary>
    Private Const mc_nCols As Integer = 3

    ''' <summary>
    ''' Starts True so Change events raised while the grid is filled don't recount; SetupForm clears
    ''' it at the end.
    ''' </summary>
    Private m_bLoading As Boolean = True

    Public Enum Group
        A
        B
    End Enum

    Public Sub New(ByVal nGroup As Group)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SetupForm(nGroup)

    End Sub

    Private Sub SetupForm(ByVal nGroup As Group)

        m_bLoading = True

        SetWaitCursor(True)

        m_nGroup = nGroup

        'F1 Help
        hlp.HelpNamespace = g_objHelp.HelpFile

        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.Topic)

        ' Order matters: columns must exist before rows are added, and the count reads the filled
        ' Selected list.
        SetupGrid()

        PopulateGrid()

        SetScoreCount()

        m_bLoading = False

        SetWaitCursor(False)

    End Sub

    Private Sub SetupGrid()

        With Me.gsCH
            Dim col As GARMEREX.Infrastructure.Controls.Grid.SelectionColumn

            col = .Columns.Add(GetType(System.String), "C.H.")
            col.TextAlign = GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelectionTextAlign.Right

            ' The hidden integer columns keep the raw handicap for Save and the count for
            ' SetScoreCount.
            col = .Columns.Add(GetType(System.Int32))
            col.Visible = False

            col = .Columns.Add(GetType(System.Int32))
            col.Visible = False

        End With

    End Sub

    Private Sub PopulateGrid()

        With Me.gsCH

            .Redraw = False

            Dim a_Scores() As CData.ScoresCH
            a_Scores = g_objData.ScoresUniqueCH

            If a_Scores IsNot Nothing Then

                Dim tblThisGroup As DataTable
                Dim tblOtherGroup As DataTable

                ' Swap the tables so tblThisGroup always means this dialog's group and tblOtherGroup
                ' the other one, whichever group was passed in.
                If m_nGroup = Group.A Then
                    tblThisGroup = g_objData.GroupA
                    tblOtherGroup = g_objData.GroupB
                Else
                    tblThisGroup = g_objData.GroupB
                    tblOtherGroup = g_objData.GroupA
                End If

                Dim nAvailable As Integer
                Dim nSelected As Integer

                Dim aAvailableItems(,) As Object
                Dim aSelectedItems(,) As Object

                Dim rowThisGroup As DataRow
                Dim rowOtherGroup As DataRow

                For Each score As CData.ScoresCH In a_Scores

                    ' Rows.Find takes the primary key values as an array, here just the handicap.
                    Dim a_ListKey(0) As Object
                    a_ListKey(0) = score.CH

                    rowThisGroup = tblThisGroup.Rows.Find(a_ListKey)
                    rowOtherGroup = tblOtherGroup.Rows.Find(a_ListKey)

                    ' Three cases: a handicap in this group is selected, one in neither group is
                    ' available, and one only in the other group is dropped.
                    If rowThisGroup Is Nothing Then

                        If rowOtherGroup Is Nothing Then
                            ' ReDim Preserve can only grow the last dimension, so rows sit on the
                            ' second index; after three matches the array is sized (2, 2).
                            ReDim Preserve aAvailableItems(mc_nCols - 1, nAvailable)
                            aAvailableItems(GARMEREXGridColumns.CHRaw, nAvailable) = score.CH
                            aAvailableItems(GARMEREXGridColumns.CH, nAvailable) = General.CourseHandicapFormat(score.CH)
                            aAvailableItems(GARMEREXGridColumns.Count, nAvailable) = score.Count
                            nAvailable = nAvailable + 1
                        End If

                    Else

                        ReDim Preserve aSelectedItems(mc_nCols - 1, nSelected)
                        aSelectedItems(GARMEREXGridColumns.CHRaw, nSelected) = score.CH
                        aSelectedItems(GARMEREXGridColumns.CH, nSelected) = General.CourseHandicapFormat(score.CH)
                        aSelectedItems(GARMEREXGridColumns.Count, nSelected) = score.Count
                        nSelected = nSelected + 1

                    End If

                Next

                ' The arrays stay Nothing when no rows matched, so Add is skipped.
                If nAvailable > 0 Then
                    .Available.Add(aAvailableItems, False)
                End If

                If nSelected > 0 Then
                    .Selected.Add(aSelectedItems, False)
                End If

            End If

            .Redraw = True

        End With

    End Sub

    ''' <summary>
    ''' Sums the hidden Count column over the selected items; counts 4 and 7 show 11, and an empty
    ''' selection shows 0.
    ''' </summary>
    Private Sub SetScoreCount()

        Dim nScores As Integer

        Dim item As Infrastructure.Controls.Grid.SelectionItem

        For Each item In Me.gsCH.Selected

            If item(GARMEREXGridColumns.Count) IsNot Nothing Then
                nScores = nScores + Convert.ToInt32(item(GARMEREXGridColumns.Count))
            End If

        Next

        lblScores.Text = nScores.ToString

    End Sub

    Private Function Save() As Boolean

        Try

            SetWaitCursor(True)

            pnlButtons.Enabled = False

            ' An empty selection is refused before anything is cleared, so the stored group is
            ' untouched.
            If Me.gsCH.Selected.Count = 0 Then

                MessageBox.Show("Please select 1 or more Course Handicaps and try again.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Return False

            Else

                Dim item As Infrastructure.Controls.Grid.SelectionItem
                Dim nCH As Integer

                If m_nGroup = Group.A Then

                    ' Clearing first, then re-adding, leaves the group holding exactly the
                    ' selected handicaps, so deselected ones are removed.
                    g_objData.GroupAClear()

                    For Each item In Me.gsCH.Selected
                        nCH = Convert.ToInt32(item(GARMEREXGridColumns.CHRaw))
                        g_objData.GroupAAdd(nCH)
                    Next

                Else

                    g_objData.GroupBClear()

                    For Each item In Me.gsCH.Selected
                        nCH = Convert.ToInt32(item(GARMEREXGridColumns.CHRaw))
                        g_objData.GroupBAdd(nCH)
                    Next

                End If

            End If

            ' Reached only after a group was rebuilt, since the empty case returns above.
            g_objData.Update()

            Return True

        Finally
            ' Runs on the early return and on exceptions too; an exception still reaches
            ' cmdOK_Click, which then leaves the dialog open.
            SetWaitCursor(False)
            pnlButtons.Enabled = True
        End Try

    End Function

    Private Sub frmELDETIAMethodCustom_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)

        Application.DoEvents()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub gsCH_Change(ByVal sender As Object, ByVal e As System.EventArgs) Handles gsCH.Change
        If m_bLoading Then Exit Sub
        SetScoreCount()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' DialogResult is set only when Save succeeds, so a refused or failed save keeps the
        ' dialog open.
        If Save() Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
