' Imports courses, tees and hole-by-hole scores from the handicap program into g_objData, through
' a CGHPInterface connection. CoursesLoad opens the connection and fills the course list. TeesLoad
' lists the selected course's tees that match the chosen gender and holes setting.
' CalculateScoreCount counts the scores that match. ImportScoresAndTees writes the highest-slope
' selected tee, its holes and the matching scores. TeesLoad reads m_objCourses, and the import
' walks both m_objTees and m_objCourses, so it relies on the two load methods having filled them.
' The connection is disposed when the form closes.
#Region "Options"
Option Explicit On
Option Strict On
#End Region

#Region "Imports"
Imports GARMEREX.Infrastructure.COM
#End Region

Partial Public Class frmImportGHP
    Inherits frmImport

    Public Sub New()
        MyBase.New()

        '** This call is required by the Windows Form Designer.
        InitializeComponent()

        '** Add any initialization after the InitializeComponent() call
    End Sub

#Region "Members"
    ''' <summary>
    ''' Handicap-program connection. It is replaced on every CoursesLoad and disposed and cleared on
    ''' Closing, after which every method that checks it does nothing.
    ''' </summary>
    Private m_objGHP As CGHPInterface
    ''' <summary>
    ''' All tees of the selected course from the last TeeList call, before any gender or holes
    ''' filtering; ImportScoresAndTees searches this array for the selected tees.
    ''' </summary>
    Private m_objTees() As GHPInterface.GHPTeeInformation
    ''' <summary>
    ''' Courses from the last successful CoursesLoad; TeesLoad uses it to find a course club and
    ''' ImportScoresAndTees uses it to find a course name.
    ''' </summary>
    Private m_objCourses() As GHPInterface.GHPCourseInformation
#End Region

#Region "Events"
    ''' <summary>
    ''' Reconnects on every call; if the connection fails to load, the course list and m_objCourses
    ''' are left as they were.
    ''' </summary>
    Protected Overrides Sub CoursesLoad()
        Dim l_objCourse As GHPInterface.GHPCourseInformation

        SetupEOConnection()

        If Not m_objGHP Is Nothing AndAlso m_objGHP.LoadedOK Then
            ' CourseList gives Nothing when the handicap program holds no tees; that is an empty list.
            m_objCourses = If(m_objGHP.CourseList(False), New GHPInterface.GHPCourseInformation() {})
            For Each l_objCourse In m_objCourses
                CourseAdd(l_objCourse.FullName, l_objCourse.CourseID)
            Next

            ' Preselects the first course; with no courses nothing is selected and LoadedOK
            ' reports False.
            If m_objCourses.Length > 0 Then CourseSelected = m_objCourses(0).CourseID
        End If
    End Sub

    Protected Overrides Sub TeesLoad()
        Dim l_intCourseClubID As Integer
        Dim l_enmGender As TeeGender
        Dim l_enmHolesUsed As CData.HolesUsed
        Dim l_intCourseID As Integer
        Dim l_objCourse As GHPInterface.GHPCourseInformation
        Dim l_objTee As GHPInterface.GHPTeeInformation

        If Not m_objGHP Is Nothing AndAlso m_objGHP.LoadedOK Then
            '** Turn off redraw - since we are adding a massive # of tees
            TeesRedraw(False)

            '** Clear out the tee grid
            TeesClear()

            ' The gender, holes setting and course are read once, so every tee in this pass is
            ' judged against the same choices.
            l_enmGender = GenderSelected
            l_enmHolesUsed = g_objData.Holes
            l_intCourseID = CourseSelected
            '** First, find the course club our course belongs to
            For Each l_objCourse In m_objCourses
                If l_objCourse.CourseID = l_intCourseID Then
                    l_intCourseClubID = l_objCourse.CourseClubID
                    Exit For
                End If
            Next

            m_objTees = m_objGHP.TeeList(l_intCourseClubID, l_intCourseID, False)

            If Not m_objTees Is Nothing Then
                For Each l_objTee In m_objTees
                    ' Only FEMALE and MALE tees can match, and only one matches the selected
                    ' gender; tees with any other gender value are never listed.
                    If (l_objTee.Gender = GHPInterface.GHPGender.FEMALE AndAlso l_enmGender = TeeGender.Female) OrElse (l_objTee.Gender = GHPInterface.GHPGender.MALE AndAlso l_enmGender = TeeGender.Male) Then
                        '** Take holes used into account when determining rating/slope/par
                        If Not l_objTee.Holes Is Nothing AndAlso l_objTee.Holes.Length > 0 Then
                            ' In 18-hole mode a tee is listed once, and only if hole 1 has a par
                            ' and an 18-hole rating exists.
                            If l_enmHolesUsed = CData.HolesUsed.Holes18 Then
                                If l_objTee.Holes(0).Par > 0 AndAlso l_objTee.Rating18 > 0 Then
                                    TeesAdd(l_objTee.TeeID, l_objTee.TeeName, l_objTee.Rating18, l_objTee.Slope18, Scorecard.DisplaySide.Side18)
                                End If
                            Else
                                '** 9 holes
                                '** If a front-9 tee exists, add it
                                If l_objTee.Holes(0).Par > 0 AndAlso l_objTee.RatingFront9 > 0 Then
                                    TeesAdd(l_objTee.TeeID, String.Format("{0} - Front 9", l_objTee.TeeName), l_objTee.RatingFront9, l_objTee.SlopeFront9, Scorecard.DisplaySide.Front)
                                End If

                                '** If a back-9 tee exists, add it
                                If l_objTee.Holes.Length >= 10 AndAlso l_objTee.Holes(9).Par > 0 AndAlso l_objTee.RatingBack9 > 0 Then
                                    TeesAdd(l_objTee.TeeID, String.Format("{0} - Back 9", l_objTee.TeeName), l_objTee.RatingBack9, l_objTee.SlopeBack9, Scorecard.DisplaySide.Back)
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            '** Turn control refresh back on
            TeesRedraw(True)
        End If
    End Sub

    ''' <summary>
    ''' Counts the scores that the chosen tees, gender and either date range or count group would
    ''' import; the count is 0 when not connected or when no tee is selected.
    ''' </summary>
    Protected Overrides Sub CalculateScoreCount()
        Dim l_enmGender As CGHPInterface.EOGender
        Dim l_listTees As TeesSelected
        Dim l_intScores As Integer

        l_intScores = 0
        If Not m_objGHP Is Nothing AndAlso m_objGHP.LoadedOK Then
            l_listTees = TeeID
            If l_listTees.Count > 0 Then
                ' Any gender other than Male is sent as Female.
                If GenderSelected = TeeGender.Male Then
                    l_enmGender = CGHPInterface.EOGender.Male
                Else
                    l_enmGender = CGHPInterface.EOGender.Female
                End If

                If (ScoreSelectionDateRange) Then
                    l_intScores = m_objGHP.GetHBHScoreCount(l_listTees, l_enmGender, ScoreSelectionDateBegin, ScoreSelectionDateEnd)
                Else
                    l_intScores = m_objGHP.GetHBHScoreCount(l_listTees, l_enmGender, ScoreSelectionCountGroup)
                End If
            End If
        End If
        ' Set on every path, so the shown count drops to 0 when nothing can be counted.
        ScoreCount = l_intScores
    End Sub

    ''' <summary>
    ''' Fetches the score rows with the same date-range or count-group choice that
    ''' CalculateScoreCount uses.
    ''' </summary>
    Private Function GetScoresDataTable() As DataTable
        Dim l_enmGender As CGHPInterface.EOGender
        Dim l_dt As DataTable
        Dim l_enmHolesUsed As CData.HolesUsed
        Dim l_listTees As TeesSelected

        ' The gender is mapped by its name, so the TeeGender and EOGender names must match;
        ' otherwise Enum.Parse throws.
        l_enmGender = CType(System.Enum.Parse(GetType(CGHPInterface.EOGender), GenderSelected.ToString), CGHPInterface.EOGender)
        l_listTees = TeeID
        l_enmHolesUsed = g_objData.Holes
        If (ScoreSelectionDateRange) Then
            l_dt = m_objGHP.GetHBHScores(l_listTees, l_enmGender, ScoreSelectionDateBegin, ScoreSelectionDateEnd)
        Else
            l_dt = m_objGHP.GetHBHScores(l_listTees, l_enmGender, ScoreSelectionCountGroup)
        End If

        Return l_dt
    End Function

    ''' <summary>
    ''' Returns True once the tee, holes and scores are written and saved; returns False if the user
    ''' cancels the prompt.
    ''' </summary>
    Protected Overrides Function ImportScoresAndTees() As Boolean
        Dim l_dt As DataTable
        Dim l_enmHolesUsed As CData.HolesUsed
        Dim l_dr As DataRow
        Dim l_intScore() As Integer
        Dim l_intCH As Integer
        Dim l_str As String
        Dim l_intScoreID As Integer
        Dim l_intTeeID As Integer
        Dim l_listTees As TeesSelected
        Dim l_enmSide As Scorecard.DisplaySide
        Dim intSlope As Integer
        Dim objTee As GHPInterface.GHPTeeInformation
        Dim strCourseName As String = Nothing
        Dim l_intScore9() As Integer
        Dim l_bHasFrontField As Boolean
        Dim l_bHasBackField As Boolean
        Dim l_bResult As Boolean
        Dim objCourse As GHPInterface.GHPCourseInformation
        Dim l_intIndex As Integer
        Dim objHoleInfo As GHPInterface.GHPHoleInformation
        Dim l_dlgResult As DialogResult

        ' The prompt appears only when scores already exist: Yes clears them, No keeps them, and
        ' Cancel stops the import.
        If g_objData.ScoresCount() > 0 Then
            l_dlgResult = MessageBox.Show("Would you like to delete scores previously entered?  If so, click 'Yes'.  If you wish to continue, but wish to keep the scores/tees already entered, click 'No'.", gc_szApplication, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Else
            l_dlgResult = DialogResult.No
        End If
        ' The Finally block restores the cursor and buttons even if an import step throws.
        Try
            If l_dlgResult <> DialogResult.Cancel Then
                Me.pnlButtons.Enabled = False
                SetWaitCursor(True)

                If l_dlgResult = DialogResult.Yes Then
                    g_objData.ScoresClear()
                End If

                '** Get the tees selected
                l_listTees = TeeID
                '** Find the tee with the greatest slope...
                Dim hasFront As Boolean
                Dim hasBack As Boolean
                Dim has18 As Boolean
                Dim cur18 As Integer

                ' Picks one tee and side among the selected ones by highest slope, using a strict
                ' comparison so that the first one reached wins a tie. For example, with White 18
                ' at slope 125 and Blue Front 9 at slope 131, Blue Front is chosen and intSlope
                ' becomes 131.
                For Each tee As GHPInterface.GHPTeeInformation In Me.m_objTees
                    hasFront = l_listTees.Exists(tee.TeeID, Scorecard.DisplaySide.Front)
                    hasBack = l_listTees.Exists(tee.TeeID, Scorecard.DisplaySide.Back)
                    has18 = l_listTees.Exists(tee.TeeID, Scorecard.DisplaySide.Side18)
                    cur18 = 0

                    If (has18) AndAlso (intSlope < tee.Slope18) Then
                        objTee = tee
                        l_enmSide = Scorecard.DisplaySide.Side18
                        intSlope = tee.Slope18
                    End If

                    If (hasFront) AndAlso (intSlope < tee.SlopeFront9) Then
                        objTee = tee
                        l_enmSide = Scorecard.DisplaySide.Front
                        intSlope = tee.SlopeFront9
                    End If

                    If (hasBack) AndAlso (intSlope < tee.SlopeBack9) Then
                        objTee = tee
                        l_enmSide = Scorecard.DisplaySide.Back
                        intSlope = tee.SlopeBack9
                    End If
                Next

                ' The course name stays Nothing if the chosen tee's course is not in m_objCourses.
                For Each objCourse In Me.m_objCourses
                    If objCourse.CourseID = objTee.CourseID Then
                        strCourseName = objCourse.FullName
                        Exit For
                    End If
                Next

                ' The chosen tee is stored with the slope of the chosen side, not necessarily its
                ' 18-hole slope.
                g_objData.TeeAddOrEdit(strCourseName, objTee.TeeID, CType([Enum].Parse(GetType(TeeGender), objTee.Gender.ToString), TeeGender), intSlope)

                ' The hole table is rebuilt for the chosen side only; back-nine holes are
                ' renumbered 1 to 9, so hole 14 is stored as hole 5.
                g_objData.TeeHoleClear()
                For Each objHoleInfo In objTee.Holes
                    Select Case l_enmSide
                        Case Scorecard.DisplaySide.Front
                            If objHoleInfo.Hole <= 9 Then
                                g_objData.TeeHoleAddOrEdit(objHoleInfo.Hole, objHoleInfo.Par, objHoleInfo.HandicapAllocation, objHoleInfo.Length)
                            End If
                        Case Scorecard.DisplaySide.Back
                            If objHoleInfo.Hole >= 10 Then
                                g_objData.TeeHoleAddOrEdit(objHoleInfo.Hole - 9, objHoleInfo.Par, objHoleInfo.HandicapAllocation, objHoleInfo.Length)
                            End If
                        Case Scorecard.DisplaySide.Side18
                            g_objData.TeeHoleAddOrEdit(objHoleInfo.Hole, objHoleInfo.Par, objHoleInfo.HandicapAllocation, objHoleInfo.Length)
                    End Select
                Next

                ' Scores may come from any selected tee, even though only the highest-slope tee's
                ' holes were stored above.
                l_dt = GetScoresDataTable()
                l_enmHolesUsed = g_objData.Holes

                '** Loop through the scores, adding them accordingly
                If Not l_dt Is Nothing AndAlso l_dt.Rows.Count > 0 Then
                    For Each l_dr In l_dt.Rows
                        ' A fresh 18-slot array is made for each row. A null hole score becomes
                        ' CData.ScoreNull, which CData stores as no score.
                        ReDim l_intScore(17)
                        ' The columns read are Score1 to Score18, held in slots 0 to 17.
                        For l_intIndex = 0 To 17
                            l_str = String.Format("Score{0}", l_intIndex + 1)
                            If l_dr.IsNull(l_str) Then
                                l_intScore(l_intIndex) = CData.ScoreNull
                            Else
                                l_intScore(l_intIndex) = Convert.ToInt32(l_dr.Item(l_str))
                            End If
                        Next
                        ' A null course handicap becomes CData.CHNull.
                        If l_dr.IsNull("CH") Then l_intCH = CData.CHNull Else l_intCH = Convert.ToInt32(l_dr.Item("CH"))
                        l_intScoreID = Convert.ToInt32(l_dr.Item("ScoreID"))
                        l_intTeeID = Convert.ToInt32(l_dr.Item("TeeID"))
                        ' In 18-hole mode each row is stored whole under its ScoreID.
                        If l_enmHolesUsed = CData.HolesUsed.Holes18 Then
                            g_objData.ScoresAddOrEdit(l_intScoreID, l_intCH, l_intScore)
                        Else
                            '** Split into 9's
                            l_enmSide = CType(l_dr.Item("Side"), Scorecard.DisplaySide)

                            ReDim l_intScore9(8)
                            '** Since the game format between the HBH DB and GARMEREX are mismatched in the tee info table (one tee record),
                            '** it's possible to have both 9's
                            If l_enmSide = Scorecard.DisplaySide.Side18 Then
                                '** Determine if we have the front tee/back tee
                                l_bHasFrontField = l_listTees.Exists(l_intTeeID, Scorecard.DisplaySide.Front)
                                l_bHasBackField = l_listTees.Exists(l_intTeeID, Scorecard.DisplaySide.Back)

                                If l_bHasFrontField Then
                                    ' The front nine is slots 0 to 8.
                                    For l_intIndex = 0 To 8
                                        l_intScore9(l_intIndex) = l_intScore(l_intIndex)
                                    Next
                                    g_objData.ScoresAddOrEdit(l_intScoreID, l_intCH, l_intScore9)
                                End If

                                If l_bHasBackField Then
                                    For l_intIndex = 0 To 8
                                        ' The back nine is slots 9 to 17, shifted down to 0 to 8.
                                        l_intScore9(l_intIndex) = l_intScore(l_intIndex + 9)
                                    Next

                                    g_objData.ScoresAddOrEdit(-l_intScoreID, l_intCH, l_intScore9)
                                End If
                            Else
                                ' A nine-hole record is added only if its own tee and side were
                                ' selected; its holes are taken from slots 0 to 8.
                                l_bResult = l_listTees.Exists(l_intTeeID, l_enmSide)
                                If l_bResult Then
                                    For l_intIndex = 0 To 8
                                        l_intScore9(l_intIndex) = l_intScore(l_intIndex)
                                    Next
                                    If l_enmSide = Scorecard.DisplaySide.Back Then
                                        '** add as -score ID, since this is a back tee
                                        g_objData.ScoresAddOrEdit(-l_intScoreID, l_intCH, l_intScore9)
                                    Else
                                        g_objData.ScoresAddOrEdit(l_intScoreID, l_intCH, l_intScore9)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If


                ' Saves all the tee, hole and score changes at once, after every row has been
                ' processed.
                g_objData.Update()

                ImportScoresAndTees = True
            End If
        Finally
            SetWaitCursor(False)
            Me.pnlButtons.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' True when CoursesLoad has put at least one course in the combo box.
    ''' </summary>
    Public Function LoadedOK() As Boolean
        Return (Me.cboCourse.Items.Count > 0)
    End Function

#End Region

#Region "User Defined Functions"
    ''' <summary>
    ''' Creates a new interface object; callers still check both Nothing and LoadedOK before using
    ''' it.
    ''' </summary>
    Private Sub SetupEOConnection()
        m_objGHP = CGHPInterface.Load()
    End Sub
    ''' <summary>
    ''' Disposes the connection and clears the field when the form closes.
    ''' </summary>
    Private Sub frmImportGHP_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not m_objGHP Is Nothing Then
            m_objGHP.Dispose()
        End If

        m_objGHP = Nothing
    End Sub
#End Region

End Class
