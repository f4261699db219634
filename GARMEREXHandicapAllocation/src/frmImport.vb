' A dialog for choosing tees and a score range to import. Tees appear as rows in a multi-select
' grid, filtered by course and gender, and scores are chosen either by a date range or by a count,
' with a running score count shown. CoursesLoad, TeesLoad, CalculateScoreCount and
' ImportScoresAndTees do nothing here, so a derived form must supply the data and the import while
' this class wires the controls to call them. The shared m_bLoading flag stops control events
' raised while the form is being filled from triggering reloads or recounts.
Imports C1.Win.C1FlexGrid

Imports GARMEREX.Infrastructure.FlexGrid
Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.Controls

Partial Public Class frmImport

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' SetupForm is overridable and runs from this constructor, so a derived override executes
        ' before the derived class's own field initializers and constructor body have run.
        Call SetupForm()

    End Sub

    ''' <summary>
    ''' Must equal the number of TeeGridColumns members, because SetupGrid sizes the grid with it
    ''' and each enum value is used directly as a column index.
    ''' </summary>
    Protected Const mc_nCols As Integer = 6
    ''' <summary>
    ''' With no fixed columns, each value is its column's index: Name is 0 and Key is 5.
    ''' </summary>
    Protected Enum TeeGridColumns
        Name
        RatingSlope
        ID
        Slope
        Side
        Key
    End Enum

    ''' <summary>
    ''' Starts True so events raised by InitializeComponent, before SetupForm finishes, are ignored.
    ''' </summary>
    Protected m_bLoading As Boolean = True

    ''' <summary>
    ''' Last seen course and gender. The change handlers reload only when the new selection differs
    ''' from these, so picking Male first, matching the default, causes no reload.
    ''' </summary>
    Private m_nCourseID As Integer = 0
    Private m_nGender As TeeGender = TeeGender.Male

    Private Sub EnableOK()
        cmdOK.Enabled = (grdTee.Rows.Selected.Count > 0)
    End Sub

    Protected Overridable Sub SetupForm()
        Call SetWaitCursor(True)

        If Not g_objHelp Is Nothing Then
            hlp.HelpNamespace = g_objHelp.HelpFile
            hlp.SetShowHelp(Me, True)
            hlp.SetHelpNavigator(Me, HelpNavigator.TableOfContents)
        End If

        Call SetupGrid()

        ' Handlers called by the control setup below only record values; the single explicit
        ' CalculateScoreCount call produces the first count.
        m_bLoading = True

        cboGender.LoadFromEnum(GetType(TeeGender), True)

        Call CoursesLoad()
        Call TeesLoad()

        ' The end date cannot be later than today, and the range defaults to the two calendar
        ' months before today.
        dtEnd.MaxDate = System.DateTime.Now.Date
        dtEnd.Value = System.DateTime.Now.Date
        dtBegin.Value = System.DateTime.Now.AddMonths(-2)

        Call SetupScoreSelection()

        Call CalculateScoreCount()

        m_bLoading = False

        Call SetWaitCursor(False)
    End Sub
    ''' <summary>
    ''' Only the inputs for the active selection mode are editable.
    ''' </summary>
    Private Sub SetupScoreSelection()
        dtBegin.Enabled = rbDateRange.Checked
        dtEnd.Enabled = rbDateRange.Checked
        lblTo.Enabled = rbDateRange.Checked
        txtCount.Enabled = rbCount.Checked
    End Sub
    Private Sub SetupGrid()
        With grdTee
            ' One fixed header row, so data rows start at index 1, and TeesClear trims back to
            ' this count.
            .Rows.Count = 1
            .Rows.Fixed = 1
            .Cols.Fixed = 0
            .Cols.Count = mc_nCols
            .ExtendLastCol = True
            ' ListBox mode allows several whole rows to be selected, which TeeID and cmdOK_Click
            ' read through Rows.Selected.
            .SelectionMode = SelectionModeEnum.ListBox
            .AutoSearch = AutoSearchEnum.FromTop
            .AllowEditing = False
            .AllowDragging = AllowDraggingEnum.None
            .AllowDrop = False
            .AllowFreezing = AllowFreezingEnum.None
            .AllowMerging = AllowMergingEnum.None
            .AllowResizing = AllowResizingEnum.Both
            .AllowSorting = AllowSortingEnum.None

            With .Styles.Focus
                .BackColor = Color.FromKnownColor(KnownColor.Highlight)
                .ForeColor = Color.FromKnownColor(KnownColor.HighlightText)
            End With

            With .Cols(TeeGridColumns.Name)
                .DataType = GetType(String)
                .Caption = "Name"
            End With

            ' The hidden ID, Slope, Side and Key columns carry the data that TeeID reads and
            ' matches against.
            With .Cols(TeeGridColumns.ID)
                .DataType = GetType(Integer)
                .Visible = False
            End With

            With .Cols(TeeGridColumns.RatingSlope)
                .DataType = GetType(String)
                .Caption = "Rating/Slope"
                .Width = 120
                .TextAlign = TextAlignEnum.RightCenter
                .TextAlignFixed = TextAlignEnum.RightCenter
            End With

            With .Cols(TeeGridColumns.Slope)
                .DataType = GetType(Integer)
                .Visible = False
            End With

            With .Cols(TeeGridColumns.Side)
                .DataType = GetType(Integer)
                .Visible = False
            End With

            With .Cols(TeeGridColumns.Key)
                .DataType = GetType(String)
                .Visible = False
            End With

            Call SizeOneColumn(grdTee, TeeGridColumns.Name)

        End With
    End Sub

    ''' <summary>
    ''' Saves and restores m_bLoading instead of clearing it, so a call made during SetupForm leaves
    ''' the flag True and the add never causes a reload.
    ''' </summary>
    Protected Sub CourseAdd(ByVal szName As String, ByVal nID As Integer)
        Dim bLoading As Boolean = m_bLoading

        m_bLoading = True

        cboCourse.AddItem(szName, nID.ToString())

        m_bLoading = bLoading
    End Sub

    ''' <summary>
    ''' Returns the course ID stored as the item value. With nothing selected the getter falls
    ''' through and yields 0. The setter ignores IDs that are not in the list.
    ''' </summary>
    Protected Property CourseSelected() As Integer
        Get
            If cboCourse.SelectedIndex >= 0 Then
                Return Convert.ToInt32(cboCourse.Value)
            End If
        End Get
        Set(ByVal Value As Integer)
            If Not cboCourse.FindItem(Value.ToString()) Is Nothing Then
                cboCourse.Value = Value.ToString()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The combo values must be TeeGender names, because the getter parses them with Enum.Parse,
    ''' which throws on an unmatched value.
    ''' </summary>
    Protected Property GenderSelected() As TeeGender

        Get
            Return CType([Enum].Parse(GetType(TeeGender), (cboGender.Value)), TeeGender)
        End Get
        Set(ByVal Value As TeeGender)
            cboGender.Value = Value.ToString()
        End Set
    End Property

    Protected WriteOnly Property ScoreCount() As Integer
        Set(ByVal Value As Integer)
            lblScoreCount.Text = Value.ToString()
        End Set
    End Property

    Protected Property ScoreSelectionDateRange() As Boolean
        Get
            Return rbDateRange.Checked
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                rbDateRange.Checked = True
            Else
                rbCount.Checked = True
            End If
        End Set
    End Property

    Protected Property ScoreSelectionDateBegin() As System.DateTime
        Get
            Return dtBegin.Value
        End Get
        Set(ByVal Value As System.DateTime)
            dtBegin.Value = Value
        End Set
    End Property

    Protected Property ScoreSelectionDateEnd() As System.DateTime
        Get
            Return dtEnd.Value
        End Get
        Set(ByVal Value As System.DateTime)
            dtEnd.Value = Value
        End Set
    End Property

    ''' <summary>
    ''' Empty text yields 0. Non-numeric text makes Convert.ToInt32 throw.
    ''' </summary>
    Protected Property ScoreSelectionCountGroup() As Integer
        Get
            If General.StringEmpty(txtCount.Text) Then
                Return 0
            Else
                Return Convert.ToInt32(txtCount.Text)
            End If
        End Get
        Set(ByVal Value As Integer)
            txtCount.Text = Value.ToString()
        End Set
    End Property

    ''' <summary>
    ''' The getter builds the selection from each selected row's hidden ID and Side. The setter
    ''' clears the selection and then reselects rows whose hidden Key matches each "ID-Side" key in
    ''' the value, skipping keys with no row.
    ''' </summary>
    Protected Property TeeID() As TeesSelected

        Get
            Dim rws As RowCollection = grdTee.Rows.Selected
            Dim udtTee As TeesSelected
            Dim nCount As Integer
            Dim rw As Row

            If Not rws Is Nothing AndAlso rws.Count > 0 Then

                For Each rw In rws
                    If rw.Selected Then
                        udtTee.Add(Convert.ToInt32(rw(TeeGridColumns.ID)), CType(CInt(rw(TeeGridColumns.Side)), Scorecard.DisplaySide))
                        nCount += 1
                    End If
                Next
            End If

            Return udtTee
        End Get
        Set(ByVal Value As TeesSelected)
            grdTee.Redraw = False

            SelectAll(grdTee, False)

            Dim nIndex As Integer
            Dim nRow As Integer

            For nIndex = 0 To Value.Count - 1
                ' The search starts at the first data row. FindRow returns -1 on no match, which
                ' the check below filters out.
                nRow = grdTee.FindRow(Value.Key(nIndex), grdTee.Rows.Fixed, TeeGridColumns.Key, False)

                If nRow >= grdTee.Rows.Fixed Then
                    grdTee.Rows(nRow).Selected = True
                End If
            Next

            grdTee.Redraw = True
        End Set
    End Property

    ''' <summary>
    ''' Lets a derived TeesLoad suspend painting while it adds many rows.
    ''' </summary>
    Protected Sub TeesRedraw(ByVal bRedraw As Boolean)
        grdTee.Redraw = bRedraw
    End Sub

    Protected Sub TeesClear()
        ' Drops all data rows and keeps the header.
        grdTee.Rows.Count = grdTee.Rows.Fixed
    End Sub

    ''' <summary>
    ''' Appends a tee row already selected, so every loaded tee starts selected. Rating 71.3, slope
    ''' 128 and a side whose integer value is 1 give "71.3/128" and Key "12-1" for ID 12. The "00.0"
    ''' format pads a 9.5 rating to "09.5".
    ''' </summary>
    Protected Sub TeesAdd(ByVal nID As Integer, ByVal szName As String, ByVal decRating As Decimal, ByVal nSlope As Integer, ByVal nSide As Scorecard.DisplaySide)
        Dim nIndex As Integer = grdTee.Rows.Count
        grdTee.Rows.Count += 1

        With grdTee
            .Item(nIndex, TeeGridColumns.ID) = nID
            .Item(nIndex, TeeGridColumns.Name) = szName
            .Item(nIndex, TeeGridColumns.RatingSlope) = String.Format("{0}/{1}", decRating.ToString("00.0"), nSlope)
            .Item(nIndex, TeeGridColumns.Slope) = nSlope
            .Item(nIndex, TeeGridColumns.Side) = Convert.ToInt32(nSide)
            .Item(nIndex, TeeGridColumns.Key) = String.Format("{0}-{1}", nID, Convert.ToInt32(nSide))

            .Rows(nIndex).Selected = True
        End With
    End Sub

    ''' <summary>
    ''' These hooks are empty here. The base ImportScoresAndTees returns the Boolean default False,
    ''' so OK closes the dialog only if a derived class overrides it.
    ''' </summary>
    Protected Overridable Sub CoursesLoad()
    End Sub
    Protected Overridable Sub TeesLoad()
    End Sub
    Protected Overridable Sub CalculateScoreCount()
    End Sub
    Protected Overridable Function ImportScoresAndTees() As Boolean
    End Function

    Private Sub cboCourse_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCourse.SelectedIndexChanged
        ' The stored ID updates even while loading, so later changes are compared with the real
        ' current course.
        If cboCourse.SelectedIndex >= 0 AndAlso Not m_nCourseID = CourseSelected Then
            m_nCourseID = CourseSelected

            If Not m_bLoading Then
                Call TeesLoad()
                Call CalculateScoreCount()
            End If
        End If
    End Sub
    Private Sub cboGender_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGender.SelectedIndexChanged
        If cboGender.SelectedIndex >= 0 AndAlso Not GenderSelected = m_nGender Then
            m_nGender = GenderSelected

            If Not m_bLoading Then
                Call TeesLoad()
                Call CalculateScoreCount()
            End If
        End If
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Repeats the check behind EnableOK in case OK is reached with no rows selected.
        If grdTee.Rows.Selected.Count = 0 Then
            MessageBox.Show("Please select 1 or more tees and try again.", gc_szApplication, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' The dialog stays open when the import reports failure.
        If ImportScoresAndTees() Then
            Me.DialogResult = DialogResult.OK
        End If

    End Sub
    ''' <summary>
    ''' CheckedChanged fires on the button losing its check as well, so only the newly checked
    ''' button acts, giving one recount per switch.
    ''' </summary>
    Private Sub rbDateRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbDateRange.CheckedChanged
        If rbDateRange.Checked Then
            Call SetupScoreSelection()
            If Not m_bLoading Then
                Call CalculateScoreCount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors rbDateRange_CheckedChanged for count mode.
    ''' </summary>
    Private Sub rbCount_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCount.CheckedChanged
        If rbCount.Checked Then
            Call SetupScoreSelection()
            If Not m_bLoading Then
                Call CalculateScoreCount()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both date pickers trigger a recount after loading, because the range feeds the score count.
    ''' </summary>
    Private Sub dtBegin_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtBegin.ValueChanged
        If Not m_bLoading Then
            Call CalculateScoreCount()
        End If
    End Sub

    Private Sub dtEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtEnd.ValueChanged
        If Not m_bLoading Then
            Call CalculateScoreCount()
        End If
    End Sub

    ''' <summary>
    ''' The count text is read through ScoreSelectionCountGroup, which throws on non-numeric text.
    ''' </summary>
    Private Sub txtCount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCount.TextChanged
        If Not m_bLoading Then
            Call CalculateScoreCount()
        End If
    End Sub

    Private Sub grdTee_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdTee.SelChange

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Context help is used only when a help object exists. The event stays unhandled otherwise.
    ''' </summary>
    Private Sub frmImport_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        If Not g_objHelp Is Nothing Then hlpevent.Handled = g_objHelp.ShowContextHelp(Me)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Selecting rows, including the selection TeesAdd makes, runs this. OK enablement always
    ''' updates, but the recount waits until loading ends.
    ''' </summary>
    Private Sub grdTee_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles grdTee.AfterSelChange
        Call EnableOK()

        If Not m_bLoading Then
            Call CalculateScoreCount()
        End If
    End Sub


End Class
