Option Strict On
Option Explicit On

Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.FlexGrid
Imports C1.Win.C1FlexGrid

Public Class frmResults
    ''' <summary>
    ''' Each value is a grid column index. Hole is 0, the fixed column.
    ''' </summary>
    Private Enum GARMEREXGridColumns
        Hole                'hole number
        A
        B
        Diff
        Rank
        HDCP
        HDCP17bII
    End Enum

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupForm()

    End Sub

    ''' <summary>
    ''' One header row plus nine holes.
    ''' </summary>
    Const mc_nRows As Integer = 10
    ''' <summary>
    ''' This must equal the number of GARMEREXGridColumns values, since those values are used as
    ''' column indexes.
    ''' </summary>
    Const mc_nCols As Integer = 7
    Dim m_bOddFront As Boolean      'are the odd strokes on the front nine?
    Dim m_bRegression As Boolean    'are we doing a regression
    Dim m_nHoles As CData.HolesUsed = CData.HolesUsed.Holes18
    '    ******************************************************************
    '    SetupForm
    '    Purpose:    Setup help, grids and buttons and show the results
    '    ******************************************************************
    Private Sub SetupForm()
    
        m_nHoles = g_objData.Holes
        SetWaitCursor(True)
        'Help
        hlp.HelpNamespace = g_objHelp.HelpFile
        hlp.SetShowHelp(Me, True)
        hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

        ' This must be set before SetupGrid, which uses it for column widths, captions and
        ' visibility.
        m_bRegression = g_objData.ResultsRegression()

        ' The grids need their row and column counts before PopulateGrid writes into them.
        SetupGrid(grdFront)
        SetupGrid(grdBack)

        'show the apply button only if doing the 18 hole computation
        cmdApply.Visible = (m_nHoles = CData.HolesUsed.Holes18)

        'might have opened results after changing hole type
        FormSizeChanged(Me, Nothing)

        PopulateGrid()
        SetupApplyCaption()
        SetWaitCursor(False)
    End Sub
    '    ******************************************************************
    '    SetupApplyCaption
    '    Purpose:    Setup caption for button that applies odd strokes to other
    '                nine holes
    '    ******************************************************************
    Private Sub SetupApplyCaption()
        If m_bOddFront Then
            cmdApply.Text = "Apply Odd Strokes to Back Nine"
        Else
            cmdApply.Text = "Apply Odd Strokes to Front Nine"
        End If
    End Sub
    '    ******************************************************************
    '    PopulateGrid
    '    Purpose:    Display values
    '    ******************************************************************
    Private Sub PopulateGrid()
        Dim dt As DataTable = g_objData.Results()
        If Not dt Is Nothing Then
            Dim grd As C1FlexGrid
            Dim nRow As Integer
            For Each rowDT As DataRow In dt.Rows
                Dim nHole As Integer = System.Convert.ToInt32(rowDT(CData.DataColumnResultsHole))
                ' In the 9-hole layout only the front grid is shown, so all holes are expected to
                ' be 9 or less.
                If nHole <= 9 Then
                    grd = Me.grdFront
                Else
                    grd = Me.grdBack
                End If

                ' Rows 1 to 9 of each grid hold the holes, and row 0 is the header, so hole 12
                ' goes to row 12 - 9 = 3 of the back grid. A hole number above 18 would index past
                ' the last row.
                If nHole >= mc_nRows Then
                    nRow = nHole - 9
                Else
                    nRow = nHole
                End If

                With grd.Rows(nRow)
                    .Item(GARMEREXGridColumns.Hole) = nHole
                    ' Group averages may be null, as in a regression. The cell is then left as it
                    ' was.
                    If Not rowDT.IsNull(CData.DataColumnResultsGroupA) Then
                        .Item(GARMEREXGridColumns.A) = System.Convert.ToDouble(rowDT(CData.DataColumnResultsGroupA))
                    End If
                    If Not rowDT.IsNull(CData.DataColumnResultsGroupB) Then
                        .Item(GARMEREXGridColumns.B) = System.Convert.ToDouble(rowDT(CData.DataColumnResultsGroupB))
                    End If
                    ' Value, Rank, n17b11 and n17b12 are not checked for null, so every row must
                    ' carry them. Converting a DBNull here throws.
                    .Item(GARMEREXGridColumns.Diff) = System.Convert.ToDouble(rowDT(CData.DataColumnResultsValue))
                    .Item(GARMEREXGridColumns.Rank) = System.Convert.ToInt32(rowDT(CData.DataColumnResultsRank))
                    Dim n17b11 As Integer = System.Convert.ToInt32(rowDT(CData.DataColumnResults17b11))
                    ' Only hole 1 sets the flag: an odd 17-1b(i) value there means the odd strokes
                    ' are on the front nine. If no hole 1 row comes back, the flag keeps its
                    ' previous value.
                    If nHole = 1 Then
                        m_bOddFront = (n17b11 Mod 2) = 1
                    End If
                    .Item(GARMEREXGridColumns.HDCP) = n17b11
                    .Item(GARMEREXGridColumns.HDCP17bII) = System.Convert.ToInt32(rowDT(CData.DataColumnResults17b12))
                End With
            Next
        End If
    End Sub
    '    ******************************************************************
    '    SetupGrid
    '    Purpose:    Setup a grid
    '    Inputs:     grd - the grid to setup
    '    ******************************************************************
    Private Sub SetupGrid(ByVal grd As C1FlexGrid)

        With grd
            .Rows.Count = mc_nRows
            .Rows.Fixed = 1
            .Cols.Count = mc_nCols
            .Cols.Fixed = 1
            .ExtendLastCol = True
            .SelectionMode = SelectionModeEnum.Cell
            .AutoSearch = AutoSearchEnum.None
            .AllowEditing = False
            .AllowDragging = AllowDraggingEnum.None
            .AllowDrop = False
            .AllowFreezing = AllowFreezingEnum.None
            .AllowMerging = AllowMergingEnum.None
            .HighLight = HighLightEnum.Never
            .AllowResizing = AllowResizingEnum.None
            .AllowSorting = AllowSortingEnum.None
            .FocusRect = FocusRectEnum.None

            ' This height makes room for the two-line captions built with vbCrLf.
            .Rows(0).Height = 40

            'If we're doing a regression, we need some room for 3 digit numbers
            Dim nExtra As Integer
            If m_bRegression Then
                ' Extra pixels added to the visible column widths. The average columns are hidden
                ' in a regression.
                nExtra = 16
            End If
            'fixed columns
            With .Cols(GARMEREXGridColumns.Hole)
                .Width = 30 + nExtra
                .Caption = "Hole"
                .DataType = GetType(Integer)
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With

            With .Cols(GARMEREXGridColumns.A)
                .Width = 40
                .Caption = "Low" & vbCrLf & "Avg."
                .DataType = GetType(Double)
                .Format = "0.00"
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
                .Visible = Not m_bRegression
            End With
            With .Cols(GARMEREXGridColumns.B)
                .Width = 40
                .Caption = "High" & vbCrLf & "Avg."
                .DataType = GetType(Double)
                .Format = "0.00"
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
                .Visible = Not m_bRegression
            End With
            With .Cols(GARMEREXGridColumns.Diff)
                .Width = 45 + nExtra
                If m_bRegression Then
                    .Caption = "Regression" & vbCrLf & "Value"
                Else
                    .Caption = "Diff."
                End If
                .DataType = GetType(Double)
                .Format = "0.00"
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With
            With .Cols(GARMEREXGridColumns.Rank)
                .Width = 35 + nExtra
                .Caption = "Rank"
                .DataType = GetType(Integer)
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With
            With .Cols(GARMEREXGridColumns.HDCP)
                .Width = 30 + nExtra
                .Caption = "HDCP" & vbCrLf & "17-1b(i)"
                .DataType = GetType(Integer)
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With
            With .Cols(GARMEREXGridColumns.HDCP17bII)
                .Width = 30 + nExtra
                .Caption = "HDCP" & vbCrLf & "17-1b(ii)"
                .DataType = GetType(Integer)
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With

            Functions.SizeOneColumn(grd, GARMEREXGridColumns.HDCP)
        End With
    End Sub
    '    ******************************************************************
    '    ApplyOdd
    '    Purpose:    Apply the odd strokes to the other nine and redisplay
    '    ******************************************************************
    Private Sub ApplyOdd()
        'we don't worry about an error
        Try
            ' There is no Catch, so an error from ResultsApplyOdd still propagates. Finally
            ' restores the cursor and buttons either way. On failure the grid keeps its old values
            ' and the caption is not updated.
            SetWaitCursor(True)
            pnlButtons.Enabled = False
            g_objData.ResultsApplyOdd()
            PopulateGrid()
        Finally
            SetWaitCursor(False)
            pnlButtons.Enabled = True
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' When the form is shown modally, setting DialogResult closes it.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click
        ' The caption must be set after ApplyOdd, because PopulateGrid recomputes m_bOddFront from
        ' the new hole 1 allocation.
        ApplyOdd()
        SetupApplyCaption()
    End Sub

    Private Sub frmResults_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Application.DoEvents()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            ' Disabling the buttons stops a second click while the report is built. Finally
            ' re-enables them even if the report fails.
            pnlButtons.Enabled = False
            ShowReport(New rptHA, "Handicap Allocation")
        Finally
            pnlButtons.Enabled = True
        End Try
    End Sub

    Private Sub frmResults_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'If we're doing a 9 hole version, only the front grid is needed.
        'Make the label taller and move the grid below it.
        'The adjusted width is the front grid plus its margins.
        'The change in the form height is the change in the label height,
        '  so shift the bottom line down by that amount.
        If m_nHoles = CData.HolesUsed.Holes9 Then
            ' This is how much the label grows, plus 4. With the designer height of 32 it is 48 -
            ' 32 + 4 = 20. It must be read before the label height changes.
            Dim nHeightChange As Integer = 48 - lblMessage.Height + 4
            Dim nOldHeight As Integer = Me.Height
            lblMessage.Height = 48
            grdFront.Top = lblMessage.Top + lblMessage.Height
            ' The width is the grid plus an equal margin on each side, plus the window frame. With
            ' the designer values this is 4 * 2 + 292 = 300 plus the frame.
            Me.Width = grdFront.Left * 2 + grdFront.Width + (Me.Width - Me.ClientSize.Width)
            Me.Height = Me.Height + nHeightChange       'shift the bottom line that amount
            Me.CenterToScreen()
        End If
    End Sub
End Class
