' Provides a dialog for entering golf hole-by-hole scores with a course handicap, listing saved
' scores in a grid that can be deleted, printed or filled with random test data. SetupForm builds
' the grid from the hole count, loads existing scores through PopulateGridRow, and hands per-hole
' pars and yards to the scorecard control. Save, AddScores and the delete routines change
' g_objData and the grid in step: each new or removed data row is mirrored by a grid row that
' keeps the DataRow in the hidden ID column. m_bChanged tracks unsaved scorecard edits so that
' closing the form can prompt to save them.
Option Strict On
Option Explicit On 

Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Imports Microsoft.VisualBasic
Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.Controls

Public Class frmAddScores
    ''' <summary>
    ''' Column order of the grid, so each member's value is its column index: CH=0, ID=1,
    ''' Hole1..Hole9=2..10, Front=11, Hole10..Hole18=12..20, Back=21, Total=22. Front sits between
    ''' Hole9 and Hole10, so a hole's column cannot be found by adding the hole number to a base
    ''' index.
    ''' </summary>
    Private Enum GARMEREXGridColumns
        CH
        ID
        Hole1
        Hole2
        Hole3
        Hole4
        Hole5
        Hole6
        Hole7
        Hole8
        Hole9
        Front
        Hole10
        Hole11
        Hole12
        Hole13
        Hole14
        Hole15
        Hole16
        Hole17
        Hole18
        Back
        Total
    End Enum

    ''' <summary>
    ''' Column count for 18 holes, covering CH through Total (indexes 0 to 22).
    ''' </summary>
    Private Const mc_nCols As Int32 = 23
    ''' <summary>
    ''' Column count for 9 holes, covering CH through Front (indexes 0 to 11); Front is then
    ''' captioned "Total".
    ''' </summary>
    Private Const mc_nCols9 As Int32 = 12

    ''' <summary>
    ''' Set when the scorecard score changes; cleared by Save, Clear and by answering No in
    ''' PromptChanges.
    ''' </summary>
    Private m_bChanged As Boolean
    ''' <summary>
    ''' Par per hole, index 0 being hole 1; stays Nothing when TeeHoles has no rows, and AddScores
    ''' then assumes par 4.
    ''' </summary>
    Private m_nPars() As Integer

    Public Sub New()
        MyBase.New()

        '''''''''''''''''''''''''''''''''''''''''
        'This call is needed by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ''''''''''''''''''''''''''''''''''''''''

        SetupForm()

    End Sub

    ''' <summary>
    ''' The grid is built and filled before the pars are read, so PopulateGrid depends only on the
    ''' stored scores.
    ''' </summary>
    Private Sub SetupForm()

        SetWaitCursor(True)

        hlp.HelpNamespace = g_objHelp.HelpFile

        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

        SetupGrid()

        PopulateGrid()
        EnableButtons()

        If g_objData.TeeHoles() IsNot Nothing Then
            'must get information about par and yads and such.
            Dim nHoles As CData.HolesUsed
            Dim nPars(), nYards() As Integer
            Dim dr As DataRow
            Dim nIndex As Integer

            ' The HolesUsed value is used directly as the number of holes, both for array sizes
            ' and for the 1-based range check below.
            nHoles = g_objData.Holes
            ReDim nPars(nHoles - 1)
            ReDim nYards(nHoles - 1)
            For Each dr In g_objData.TeeHoles.Rows
                ' Hole numbers are 1-based, so hole 1 goes to index 0; rows whose hole falls
                ' outside 1..nHoles are skipped, and holes with no row or a null value keep 0.
                nIndex = (Convert.ToInt32(dr(CData.DataColumnTeeHoleHole)) - 1)
                If (nIndex >= 0) AndAlso (nIndex < nHoles) Then
                    If Not dr.IsNull(CData.DataColumnTeeHolePar) Then nPars(nIndex) = Convert.ToInt32(dr(CData.DataColumnTeeHolePar))
                    If Not dr.IsNull(CData.DataColumnTeeHoleYards) Then nYards(nIndex) = Convert.ToInt32(dr(CData.DataColumnTeeHoleYards))
                End If
            Next dr

            If nHoles = CData.HolesUsed.Holes18 Then
                scCard.Side = Scorecard.DisplaySide.Side18
            Else
                scCard.Side = Scorecard.DisplaySide.Front
            End If
            scCard.Pars = nPars
            scCard.Yards = nYards
            ' m_nPars is only set when at least one tee hole row exists, so AddScores falls back
            ' to par 4 otherwise.
            If g_objData.TeeHoles().Rows.Count > 0 Then m_nPars = nPars
        End If
        SetWaitCursor(False)

    End Sub

    ''' <summary>
    ''' Lays out one fixed header row and either 23 or 12 columns; grid editing is disabled, so
    ''' scores only enter through the scorecard control.
    ''' </summary>
    Private Sub SetupGrid()
        Dim colGARMEREX As Column
        Dim nCols() As GARMEREXGridColumns
        Dim csGARMEREX As CellStyle
        Dim nCurCol As GARMEREXGridColumns

        With grdScore
            .Rows.Count = 1
            .Rows.Fixed = 1
            If g_objData.Holes = CData.HolesUsed.Holes18 Then
                .Cols.Count = mc_nCols
            Else
                .Cols.Count = mc_nCols9
            End If
            .Cols.Fixed = 0
            .ExtendLastCol = True
            .SelectionMode = SelectionModeEnum.Row
            .AutoSearch = AutoSearchEnum.FromTop
            .AllowEditing = False
            .AllowDragging = AllowDraggingEnum.None
            .AllowDrop = False
            .AllowFreezing = AllowFreezingEnum.None
            .AllowMerging = AllowMergingEnum.None
            .AllowResizing = AllowResizingEnum.None
            .AllowSorting = AllowSortingEnum.SingleColumn

            With .Styles.Focus
                .BackColor = Color.FromKnownColor(KnownColor.Highlight)
                .ForeColor = Color.FromKnownColor(KnownColor.HighlightText)
            End With

            'DataRow
            With .Cols(CInt(GARMEREXGridColumns.ID))
                .Visible = False
                ' Hidden column holding the source DataRow, which DeleteSelected uses to find the
                ' row to remove from the Scores table.
                .DataType = GetType(DataRow)
                .AllowMerging = False
            End With

            'CH
            With .Cols(CInt(GARMEREXGridColumns.CH))
                .Width = 40
                .Caption = "C.H."
                .DataType = GetType(Int32)
                ' Positive;negative;zero sections: the negative section has no minus sign, so a
                ' course handicap of -3 is shown as +3 and 12 as 12.
                .Format = "0;+0;0"
                .Width = 100
            End With

            For nCurCol = GARMEREXGridColumns.Hole1 To GARMEREXGridColumns.Hole9
                With .Cols(CInt(nCurCol))
                    .Visible = True
                    .DataType = GetType(Int32)
                    ' Captions run 1 to 9 from the enum offset, e.g. Hole4 gives (5 - 2) + 1 = 4.
                    .Caption = ((nCurCol - GARMEREXGridColumns.Hole1) + 1).ToString
                    .TextAlignFixed = TextAlignEnum.CenterCenter
                    .TextAlign = TextAlignEnum.RightCenter
                    If g_objData.Holes = CData.HolesUsed.Holes18 Then
                        .Width = 23
                    Else
                        .Width = 46
                    End If
                End With
            Next nCurCol

            If g_objData.Holes = CData.HolesUsed.Holes18 Then
                For nCurCol = GARMEREXGridColumns.Hole10 To GARMEREXGridColumns.Hole18
                    With .Cols(CInt(nCurCol))
                        .Visible = True
                        .DataType = GetType(Int32)
                        .Caption = ((nCurCol - GARMEREXGridColumns.Hole10) + 10).ToString
                        .TextAlignFixed = TextAlignEnum.CenterCenter
                        .TextAlign = TextAlignEnum.RightCenter
                        .AllowMerging = False
                        .Width = 23
                    End With
                Next nCurCol
            End If

            ' One shared green style marks the subtotal and total columns.
            csGARMEREX = .Styles.Add("Total", .Styles.Normal)
            csGARMEREX.BackColor = Color.LightGreen

            If g_objData.Holes = CData.HolesUsed.Holes18 Then
                ReDim nCols(2)
                nCols(0) = GARMEREXGridColumns.Front
                nCols(1) = GARMEREXGridColumns.Back
                nCols(2) = GARMEREXGridColumns.Total
            Else
                ReDim nCols(0)
                nCols(0) = GARMEREXGridColumns.Front
            End If

            For Each nCurCol In nCols
                colGARMEREX = .Cols(CInt(nCurCol))
                colGARMEREX.DataType = GetType(Int32)
                colGARMEREX.Visible = True
                colGARMEREX.AllowMerging = False
                If g_objData.Holes = CData.HolesUsed.Holes18 Then
                    ' For 18 holes the enum names become the captions Front, Back and Total.
                    colGARMEREX.Caption = nCurCol.ToString
                Else
                    colGARMEREX.Caption = "Total"
                End If
                colGARMEREX.Style = csGARMEREX
                If g_objData.Holes = CData.HolesUsed.Holes18 Then
                    colGARMEREX.Width = 30
                Else
                    colGARMEREX.Width = 60
                End If
                colGARMEREX.TextAlignFixed = TextAlignEnum.CenterCenter
                colGARMEREX.TextAlign = TextAlignEnum.RightCenter
            Next nCurCol

            GARMEREX.Infrastructure.FlexGrid.Functions.SizeOneColumn(grdScore, GARMEREXGridColumns.CH)

        End With

    End Sub

    ''' <summary>
    ''' Sizes the grid once for all score rows and then fills them in table order, with redraw off
    ''' to avoid repainting per row.
    ''' </summary>
    Private Sub PopulateGrid()
        Dim dr As DataRow
        Dim nRow As Int32
        If (g_objData.Scores() IsNot Nothing) Then
            With grdScore
                .Redraw = False
                nRow = .Rows.Fixed
                .Rows.Count = (.Rows.Fixed + g_objData.Scores.Rows.Count)
                For Each dr In g_objData.Scores.Rows
                    PopulateGridRow(nRow, dr)
                    nRow += 1
                Next dr
                .AutoSizeRows()
                .Redraw = True
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes one score row into grid row nPos and computes its subtotals; any blank hole blanks
    ''' its side's subtotal and the overall total. For example front scores 4,5,3,4,4,5,3,4,4 give
    ''' Front 36, but if hole 12 is null then Back and Total are left empty.
    ''' </summary>
    Private Sub PopulateGridRow(ByVal nPos As Int32, ByVal dr As DataRow)
        Dim bAllBlank, bFrontBlank, bBackBlank As Boolean
        Dim nTotal, nTotalFront, nTotalBack As Int32
        Dim gcGARMEREX As GARMEREXGridColumns
        Dim nHole As Int32
        Dim cHole As String
        Dim nScore As Int32
        Dim nHoles As CData.HolesUsed

        nHoles = g_objData.Holes
        With grdScore.Rows(nPos)
            If dr.IsNull(CData.DataColumnScoreCH) Then
                .Item(CInt(GARMEREXGridColumns.CH)) = Nothing
            Else
                .Item(CInt(GARMEREXGridColumns.CH)) = Convert.ToInt32(dr(CData.DataColumnScoreCH))
            End If
            .Item(CInt(GARMEREXGridColumns.ID)) = dr

            'loop through the holes
            For nHole = 1 To nHoles
                ' Parses "Hole{n}" into the enum to get the column, because Front at index 11
                ' means hole 10 maps to column 12, not 11.
                gcGARMEREX = CType([Enum].Parse(GetType(GARMEREXGridColumns), String.Format("Hole{0}", nHole)), GARMEREXGridColumns)
                ' DataColumnScoreValue is a format string whose {0} takes the hole number to build
                ' that hole's column name.
                cHole = String.Format(CData.DataColumnScoreValue, nHole)
                If dr.IsNull(cHole) Then
                    bAllBlank = True
                    If nHole <= 9 Then
                        bFrontBlank = True
                    Else
                        bBackBlank = True
                    End If
                    .Item(CInt(gcGARMEREX)) = Nothing
                Else
                    nScore = Convert.ToInt32(dr(cHole))
                    If nHole <= 9 Then
                        nTotalFront += nScore
                    Else
                        nTotalBack += nScore
                    End If
                    nTotal += nScore
                    .Item(CInt(gcGARMEREX)) = nScore
                End If
            Next nHole

            If bFrontBlank Then
                .Item(CInt(GARMEREXGridColumns.Front)) = Nothing
            Else
                .Item(CInt(GARMEREXGridColumns.Front)) = nTotalFront
            End If
            ' Back and Total exist only in the 18-hole layout; for 9 holes the Front column alone
            ' serves as the total.
            If nHoles = CData.HolesUsed.Holes18 Then
                If bBackBlank Then
                    .Item(CInt(GARMEREXGridColumns.Back)) = Nothing
                Else
                    .Item(CInt(GARMEREXGridColumns.Back)) = nTotalBack
                End If

                If bAllBlank Then
                    .Item(CInt(GARMEREXGridColumns.Total)) = Nothing
                Else
                    .Item(CInt(GARMEREXGridColumns.Total)) = nTotal
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' Both a course handicap entry and a completed scorecard are required before a score can be
    ''' saved.
    ''' </summary>
    Private Function OKToAdd() As Boolean
        'return true if the cardcustomer is filled and the card is filled
        OKToAdd = Not StringEmpty(txtCH.Text)
        If OKToAdd Then OKToAdd = scCard.CardCompleted
    End Function

    Private Sub EnableButtons()
        ' Delete Selected is enabled only when the current row is a data row rather than the
        ' header or no row.
        cmdDeleteSelected.Enabled = (grdScore.Row >= grdScore.Rows.Fixed)
        cmdOK.Enabled = OKToAdd()
    End Sub
    ''' <summary>
    ''' Stores the scorecard as a new score, appends and selects it in the grid, then resets the
    ''' card and handicap for the next entry. Returns False with a warning when the card is
    ''' incomplete; if storing fails, the exception propagates after the finally block restores the
    ''' cursor and buttons.
    ''' </summary>
    Private Function Save() As Boolean
        If OKToAdd() Then
            Try
                SetWaitCursor(True)
                pnlButtons.Enabled = False

                Dim dr As DataRow
                Dim nScores() As Int32

                nScores = scCard.Scores
                dr = g_objData.ScoresAddOrEdit(0, Convert.ToInt32(txtCH.Value), nScores)
                g_objData.Update()

                'add the row to the grid
                With grdScore
                    .Redraw = False
                    .Rows.Count += 1
                    PopulateGridRow(.Rows.Count - 1, dr)
                    .Select(.Rows.Count - 1, 0)
                    .Redraw = True
                End With

                scCard.ClearScores()
                scCard.SetNextHole()
                txtCH.Text = Nothing
                txtCH.Focus()
                SetChanged(False)
                Save = True

            Finally
                SetWaitCursor(False)
                pnlButtons.Enabled = True
            End Try
        Else
            MessageBox.Show("Please complete the scorecard and try again.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Function

    ''' <summary>
    ''' Returns False only when the user cancels, or answers Yes but Save fails its completeness
    ''' check, which keeps the form open on close.
    ''' </summary>
    Private Function PromptChanges() As Boolean
        If m_bChanged Then
            Select Case MessageBox.Show("Would you like to save your changes?", gc_szApplication, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    Return Save()
                Case DialogResult.No
                    SetChanged(False)
                    Return True
                Case DialogResult.Cancel
                    Return False
            End Select
        Else
            Return True
        End If
    End Function

    Private Sub SetChanged(ByVal bChanged As Boolean)
        m_bChanged = bChanged
    End Sub

    ''' <summary>
    ''' Reads the DataRow from the hidden ID column before removing the grid row, since that
    ''' column's value is lost once the row is gone.
    ''' </summary>
    Private Sub DeleteSelected()
        Dim bSuccessful As Boolean

        Try
            If grdScore.Row >= grdScore.Rows.Fixed Then
                If MessageBox.Show("Would you like to delete the selected score?", gc_szApplication, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    pnlButtons.Enabled = False
                    SetWaitCursor(True)
                    bSuccessful = True

                    'remove from the dataset
                    g_objData.Scores.Rows.Remove(CType(grdScore.Item(grdScore.Row, CInt(GARMEREXGridColumns.ID)), DataRow))

                    'remove from the grid
                    grdScore.Rows.Remove(grdScore.Row)

                    g_objData.Update()
                End If
            End If
        Finally
            If bSuccessful Then
                pnlButtons.Enabled = True
                SetWaitCursor(False)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' After clearing the stored scores the grid keeps only its header row, and EnableButtons then
    ''' disables Delete Selected.
    ''' </summary>
    Private Sub DeleteAll()
        Dim bSuccessful As Boolean

        Try
            If MessageBox.Show("Would you like to delete all the scores?", gc_szApplication, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                bSuccessful = True
                pnlButtons.Enabled = False
                SetWaitCursor(True)

                g_objData.ScoresClear()
                g_objData.Update()

                grdScore.Rows.Count = grdScore.Rows.Fixed
                EnableButtons()
            End If
        Finally
            If bSuccessful Then
                pnlButtons.Enabled = True
                SetWaitCursor(False)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Generates the requested number of random scorecards as test data. Each hole score is drawn
    ''' around par: of 0..99, 0 gives par-2, 1-5 par-1, 6-54 par, 55-89 par+1, 90-98 par+2 and 99
    ''' par+3; with par 4 and a draw of 60 the hole scores 5.
    ''' </summary>
    Private Sub AddScores()
        Dim dblCount As Double
        Dim szCount As String
        Dim nLoop As Int32
        Dim nLoop2 As Int32
        Dim dr As DataRow
        Dim nPar As Int32
        Dim nChange As Int32
        Dim nScores() As Int32
        Dim nStartRow As Int32
        Dim nCH As Int32
        Dim nHoles As CData.HolesUsed

        nHoles = g_objData.Holes
        szCount = InputBox("Please enter the number of scores you would like to enter.", gc_szApplication, "100")
        ' Only integer text is accepted; non-numeric input or a cancelled prompt does nothing, and
        ' a count of zero or less adds no rows.
        If Double.TryParse(szCount, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.CurrentCulture, dblCount) Then
            Try
                SetWaitCursor(True)
                pnlButtons.Enabled = False
                If dblCount > 0 Then
                    With grdScore
                        .Redraw = False
                        Dim objRnd As New Random()
                        nStartRow = .Rows.Count
                        ' The grid is grown once by the full count and then filled from nStartRow,
                        ' the first new row.
                        .Rows.Count += Convert.ToInt32(dblCount)
                        For nLoop = 1 To Convert.ToInt32(dblCount)
                            'Random Scorecard

                            ReDim nScores(nHoles - 1)
                            For nLoop2 = 0 To nHoles - 1
                                If (m_nPars Is Nothing) OrElse (m_nPars.Length <= nLoop2) Then
                                    nPar = 4
                                Else
                                    nPar = m_nPars(nLoop2)
                                End If
                                nChange = objRnd.Next(0, 100)
                                If nChange = 0 Then
                                    nScores(nLoop2) = nPar - 2
                                ElseIf nChange < 6 Then
                                    nScores(nLoop2) = nPar - 1
                                ElseIf nChange < 55 Then
                                    nScores(nLoop2) = nPar
                                ElseIf nChange < 90 Then
                                    nScores(nLoop2) = nPar + 1
                                ElseIf nChange < 99 Then
                                    nScores(nLoop2) = nPar + 2
                                Else
                                    nScores(nLoop2) = nPar + 3
                                End If
                            Next nLoop2

                            'Random course handicap
                            nCH = objRnd.Next(-3, 40)
                            dr = g_objData.ScoresAddOrEdit(0, nCH, nScores)
                            PopulateGridRow(nStartRow, dr)
                            nStartRow += 1
                        Next nLoop
                        .Select(.Rows.Count - 1, 0)
                        .Redraw = True
                        ' The data is updated once after all generated rows are added rather than
                        ' per row.
                        g_objData.Update()
                    End With
                End If
            Finally
                pnlButtons.Enabled = True
                SetWaitCursor(False)
            End Try
        End If
    End Sub

    Private Sub txtCH_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCH.KeyPress
        ' Blocks the decimal point so the handicap stays a whole number for Convert.ToInt32 in
        ' Save.
        If e.KeyChar = "."c Then e.Handled = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub grdScore_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdScore.Resize
        If grdScore.Cols.Count > 0 Then
            GARMEREX.Infrastructure.FlexGrid.Functions.SizeOneColumn(grdScore, GARMEREXGridColumns.CH)
        End If
    End Sub

    ''' <summary>
    ''' A right-click on the button panel while Ctrl is held reveals the random-score button, then
    ''' calls the base form's FormSizeChanged as if the form had been resized.
    ''' </summary>
    Private Sub pnlButtons_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlButtons.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso _
        Control.ModifierKeys = Keys.Control Then
            cmdScores.Visible = True
            MyBase.FormSizeChanged(Me, Nothing)
        End If
    End Sub

    Private Sub cmdDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteSelected.Click
        DeleteSelected()
    End Sub

    Private Sub grdScore_RowColChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdScore.RowColChange
        EnableButtons()
    End Sub

    Private Sub scCard_EnterPressed(ByVal sender As Object, ByVal e As System.EventArgs) Handles scCard.EnterPressed
        ' Saves only when the card is complete, so pressing Enter on an incomplete card shows no
        ' warning.
        If OKToAdd() Then Save()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtCH.Text = Nothing
        scCard.ClearScores()
        SetChanged(False)
        EnableButtons()
    End Sub

    Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click
        DeleteAll()
    End Sub

    ''' <summary>
    ''' Any scorecard edit marks the form as changed, so closing prompts to save, and rechecks
    ''' whether OK can be enabled.
    ''' </summary>
    Private Sub scCard_ScoreChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles scCard.ScoreChanged
        SetChanged(True)
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Closing goes ahead only when PromptChanges allows it, and the grid is then emptied down to
    ''' its header row.
    ''' </summary>
    Private Sub frmAddScores_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not PromptChanges()
        If Not e.Cancel Then
            grdScore.Rows.Count = grdScore.Rows.Fixed
        End If
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Save()
    End Sub

    Private Sub cmdScores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScores.Click
        AddScores()
    End Sub

    Private Sub frmAddScores_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Marks help as handled according to what ShowContextHelp returns.
        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Application.DoEvents()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            ' Buttons stay disabled while the report is shown and are restored even if showing it
            ' throws.
            pnlButtons.Enabled = False

            ShowReport(New rptHBH(), "Hole By Hole Scores")

        Finally
            pnlButtons.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Typing a handicap can complete the conditions for OK, so the buttons are reevaluated.
    ''' </summary>
    Private Sub txtCH_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCH.TextChanged
        EnableButtons()
    End Sub

End Class
