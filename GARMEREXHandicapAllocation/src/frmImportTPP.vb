''' <summary>
''' Imports a golf course's tees and scores from the TPP interface into the shared g_objData store,
''' filling in the import hooks of the base form. CoursesLoad opens a fresh connection through
''' SetupTPPConnection, which asks the user for a tournament; that tournament's ID then scopes every
''' course, tee and score query. TeesLoad fills the tee list for the chosen course and gender,
''' CalculateScoreCount reports how many scores match, and ImportScoresAndTees writes one tee and
''' its scores. m_objTPP, m_objTournament, m_objCourses and m_objTees are shared across these calls,
''' so courses and tees must be loaded before an import runs; the connection is disposed when the
''' form closes.
''' </summary>
Public Class frmImportTPP
    Inherits frmImport

#Region " MEMBER VARIABLES "
    ''' <summary>
    ''' The TPP connection, replaced on each SetupTPPConnection call and disposed when the form
    ''' closes.
    ''' </summary>
    Private m_objTPP As CTPPInterface
    ''' <summary>
    ''' Tees last fetched by TeesLoad for the selected course; ImportScoresAndTees reads the chosen
    ''' tee's par, handicap and yardage from here, so it must match the current course.
    ''' </summary>
    Private m_objTees() As CTPPInterface.TeeList
    ''' <summary>
    ''' Courses of the chosen tournament, searched by ImportScoresAndTees for the selected course's
    ''' full name.
    ''' </summary>
    Private m_objCourses() As CTPPInterface.CourseList
    ''' <summary>
    ''' Tournament picked in the tournament dialog; if the dialog is cancelled it keeps its earlier
    ''' value.
    ''' </summary>
    Private m_objTournament As CTPPInterface.TournamentList
#End Region

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Reconnects and prompts for a tournament on every call, then lists that tournament's courses
    ''' and preselects the first. Nothing is listed when the connection did not load or the
    ''' tournament ID is not positive.
    ''' </summary>
    Protected Overrides Sub CoursesLoad()
        Me.SetupTPPConnection()
        If Not Me.m_objTPP Is Nothing Then
            If Me.m_objTPP.LoadedOK AndAlso Me.m_objTournament.ID > 0 Then
                Me.m_objCourses = Me.m_objTPP.GetCourseList(Me.m_objTournament.ID)
                Dim objCourse As CTPPInterface.CourseList
                For Each objCourse In Me.m_objCourses
                    CourseAdd(objCourse.FullName, objCourse.ID)
                Next
                If Me.m_objCourses.Length <> 0 Then
                    CourseSelected = Me.m_objCourses(0).ID
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tee list for the selected course, keeping only tees of the selected gender that
    ''' have par data. In 18-hole mode each tee appears once with its full rating and slope;
    ''' otherwise a tee can appear twice, once per nine, under the same ID but a different side,
    ''' which ImportScoresAndTees uses to tell them apart.
    ''' </summary>
    Protected Overrides Sub TeesLoad()
        Dim objGender As TeeGender
        Dim objHoles As CData.HolesUsed
        Dim intCourseID As Integer

        If Not Me.m_objTPP Is Nothing Then
            If Me.m_objTPP.LoadedOK Then
                ' Redraw is switched off while the list is cleared and refilled, and switched back
                ' on at the end.
                TeesRedraw(False)
                TeesClear()
                objGender = GenderSelected
                objHoles = g_objData.Holes
                intCourseID = CourseSelected
                Me.m_objTees = Me.m_objTPP.GetTeeList(Me.m_objTournament.ID, intCourseID)
                If Not Me.m_objTees Is Nothing Then
                    Dim objTee As CTPPInterface.TeeList
                    Dim decRating As Decimal
                    Dim intSlope As Integer
                    For Each objTee In Me.m_objTees
                        With objTee
                            If .Gender = objGender Then
                                If Not .Par Is Nothing Then
                                    If .Par.Length > 0 Then
                                        If objHoles = CData.HolesUsed.Holes18 Then
                                            ' A side counts as playable only when its first hole
                                            ' has a par and the side has a rating; e.g. Par(0)=4
                                            ' with Rating 71.2 adds the tee, while Rating 0 skips
                                            ' it.
                                            If .Par(0) > 0 AndAlso .Rating > 0 Then
                                                decRating = .Rating
                                                intSlope = .Slope
                                                TeesAdd(.ID, .Name, decRating, intSlope, Scorecard.DisplaySide.Side18)
                                            End If
                                        Else
                                            If .Par(0) > 0 AndAlso .RatingFront9 > 0 Then
                                                TeesAdd(.ID, String.Format("{0} - Front 9", .Name), .RatingFront9, .SlopeFront9, Scorecard.DisplaySide.Front)
                                            End If
                                            ' The back nine starts at Par(9), so it needs at least
                                            ' ten par entries; a par array of length 9 yields only
                                            ' a front-nine entry.
                                            If .Par.Length >= 10 Then
                                                If .Par(9) > 0 AndAlso .RatingBack9 > 0 Then
                                                    TeesAdd(.ID, String.Format("{0} - Back 9", .Name), .RatingBack9, .SlopeBack9, Scorecard.DisplaySide.Back)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End With
                    Next
                End If
                TeesRedraw(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the scores available for the selected tees, within the date range when one is chosen.
    ''' Without a date range the count is capped at the group size, e.g. 40 available scores with a
    ''' group of 20 reports 20.
    ''' </summary>
    Protected Overrides Sub CalculateScoreCount()
        Dim intRet As Integer
        Dim udtTee As TeesSelected
        Dim eGender As CGHPInterface.EOGender
        If Not Me.m_objTPP Is Nothing Then
            If Me.m_objTPP.LoadedOK Then
                udtTee = TeeID
                If Not udtTee.TeeID Is Nothing Then
                    If udtTee.TeeID.Length > 0 Then
                        If GenderSelected = TeeGender.Male Then
                            eGender = CGHPInterface.EOGender.Male
                        Else
                            eGender = CGHPInterface.EOGender.Female
                        End If
                        If ScoreSelectionDateRange Then
                            intRet = Me.m_objTPP.GetScoresCount(Me.m_objTournament.ID, udtTee, ScoreSelectionDateBegin, ScoreSelectionDateEnd)
                        Else
                            intRet = Me.m_objTPP.GetScoresCount(Me.m_objTournament.ID, udtTee, Nothing, Nothing)
                            If intRet > ScoreSelectionCountGroup Then
                                intRet = ScoreSelectionCountGroup
                            End If
                        End If
                    End If
                End If
                ' Set even when no tee is selected, so the count falls back to 0 instead of
                ' keeping the previous value.
                ScoreCount = intRet
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes one tee and its scores into g_objData and returns True once saved; on Cancel it
    ''' returns False. The Finally block restores the cursor and buttons in both cases.
    ''' </summary>
    Protected Overrides Function ImportScoresAndTees() As Boolean
        Dim objRet As DialogResult

        ' The delete prompt appears only when scores already exist; otherwise the import goes
        ' ahead as if No was chosen, keeping existing data.
        If g_objData.ScoresCount > 0 Then
            objRet = MessageBox.Show("Would you like to delete scores previously entered?  If so, click 'Yes'.  If you wish to continue, but wish to keep the scores/tees already entered, click 'No'.", gc_szApplication, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        Else
            objRet = DialogResult.No
        End If

        Try
            If objRet <> DialogResult.Cancel Then
                pnlButtons.Enabled = False
                SetWaitCursor(True)

                If objRet = DialogResult.Yes Then
                    g_objData.ScoresClear()
                End If

                Dim udtTee As TeesSelected
                Dim dt As DataTable
                Dim objGender As CGHPInterface.EOGender
                Dim objHoles As CData.HolesUsed
                Dim intLoop As Integer

                udtTee = TeeID

                Dim objTee As CTPPInterface.TeeList
                Dim objCurTee As CTPPInterface.TeeList
                Dim intCurSlope As Integer = 0
                Dim eSide As Scorecard.DisplaySide
                Dim bolHas18 As Boolean
                Dim bolHasFront9 As Boolean
                Dim bolHasBack9 As Boolean
                Dim intSideCount As Integer
                Dim strCourseName As String

                ' find designated tees (from the collection of tees returned by tpp)
                ' (tpp stores each side of tee (front/back) in as a separate tee...and stores
                ' the rating/slope for each side...garmerex doesn't treat each side as a separate tee...
                ' so, if both sides of the tees were selected, just pick the side
                ' with highest slope (garmerex will alter the rating/slope later for 9 hole tees, if necessary))
                For Each objTee In Me.m_objTees
                    bolHasFront9 = udtTee.Exists(objTee.ID, Scorecard.DisplaySide.Front)
                    bolHasBack9 = udtTee.Exists(objTee.ID, Scorecard.DisplaySide.Back)
                    bolHas18 = udtTee.Exists(objTee.ID, Scorecard.DisplaySide.Side18)
                    intSideCount = 0
                    ' Slopes are compared strictly, so among equal slopes the first found wins;
                    ' e.g. a tee with front 9 slope 118 and back 9 slope 124, both selected,
                    ' yields the back nine with slope 124.
                    If bolHas18 Then
                        If intCurSlope < objTee.Slope Then
                            objCurTee = objTee
                            eSide = Scorecard.DisplaySide.Side18
                            intCurSlope = objTee.Slope
                        End If
                    End If
                    If bolHasFront9 Then
                        If intCurSlope < objTee.SlopeFront9 Then
                            objCurTee = objTee
                            eSide = Scorecard.DisplaySide.Front
                            intCurSlope = objTee.SlopeFront9
                        End If
                    End If
                    If bolHasBack9 Then
                        If intCurSlope < objTee.SlopeBack9 Then
                            objCurTee = objTee
                            eSide = Scorecard.DisplaySide.Back
                            intCurSlope = objTee.SlopeBack9
                        End If
                    End If
                Next

                ' find the name of the the course of interest
                Dim objCourse As CTPPInterface.CourseList
                For Each objCourse In Me.m_objCourses
                    If objCourse.ID = CourseSelected Then
                        strCourseName = objCourse.FullName
                        Exit For
                    End If
                Next

                ' The TPP gender's ToString text is parsed as a TeeGender, so both enums must
                ' share member names. The stored slope is that of the chosen side.
                g_objData.TeeAddOrEdit(strCourseName, objCurTee.ID, [Enum].Parse(GetType(TeeGender), objCurTee.Gender.ToString), intCurSlope)
                g_objData.TeeHoleClear()
                ' Hole range of the chosen side: Side18 copies indexes 0-17, Front 0-8, Back 9-17.
                ' Holes are renumbered from 1, so back-nine index 9 becomes hole 1 and index 17
                ' becomes hole 9.
                Dim intStart As Integer = 0
                Dim intEnd As Integer = 17
                Select Case eSide
                    Case Scorecard.DisplaySide.Front
                        intEnd = 8
                    Case Scorecard.DisplaySide.Back
                        intStart = 9
                End Select
                For intLoop = intStart To intEnd
                    g_objData.TeeHoleAddOrEdit(intLoop - intStart + 1, objCurTee.Par(intLoop), objCurTee.HDCP(intLoop), objCurTee.Yards(intLoop))
                Next

                objGender = [Enum].Parse(GetType(CGHPInterface.EOGender), GenderSelected.ToString)

                ' With a date range the last argument is 0; without one it is the group size,
                ' matching the cap in CalculateScoreCount.
                If ScoreSelectionDateRange Then
                    dt = Me.m_objTPP.GetScoresList(Me.m_objTournament.ID, udtTee, ScoreSelectionDateBegin, ScoreSelectionDateEnd, 0)
                Else
                    dt = Me.m_objTPP.GetScoresList(Me.m_objTournament.ID, udtTee, Nothing, Nothing, ScoreSelectionCountGroup)
                End If
                objHoles = g_objData.Holes
                If Not dt Is Nothing Then
                    If dt.Rows.Count > 0 Then
                        Dim drScore As DataRow
                        Dim strColumn As String
                        Dim intCH As Integer
                        Dim intScoreID As Integer
                        Dim intTeeID As Integer
                        For Each drScore In dt.Rows
                            ' Score1 to Score18 go into indexes 0 to 17; a null hole (an X) or a
                            ' missing one (no hole 10-18 when only nines came back) is stored as blank.
                            Dim intScore(17) As Integer
                            For intLoop = 0 To 17
                                strColumn = String.Format("Score{0}", intLoop + 1)
                                If Not dt.Columns.Contains(strColumn) OrElse drScore.IsNull(strColumn) Then
                                    intScore(intLoop) = CData.ScoreNull
                                Else
                                    intScore(intLoop) = Convert.ToInt32(drScore.Item(strColumn))
                                End If
                            Next
                            If drScore.IsNull("CH") Then
                                intCH = CData.CHNull
                            Else
                                intCH = Convert.ToInt32(drScore.Item("CH"))
                            End If
                            ' ScoreID and TeeID are converted without null checks, so every row
                            ' must carry both.
                            intScoreID = Convert.ToInt32(drScore.Item("ScoreID"))
                            intTeeID = Convert.ToInt32(drScore.Item("TeeID"))
                            If objHoles = CData.HolesUsed.Holes18 Then
                                g_objData.ScoresAddOrEdit(intScoreID, intCH, intScore)
                            Else
                                eSide = CType(drScore.Item("Side"), Scorecard.DisplaySide)
                                Dim intNineScore(8) As Integer
                                Dim bolOK As Boolean
                                Dim bolHasFront As Boolean
                                Dim bolHasBack As Boolean
                                ' A full round is split into nines for each side of its tee that
                                ' was selected. The back half goes under the negated score ID so
                                ' both halves stay separate entries, e.g. score 57 is stored as 57
                                ' for the front and -57 for the back.
                                If eSide = Scorecard.DisplaySide.Side18 Then
                                    bolHasFront = udtTee.Exists(intTeeID, Scorecard.DisplaySide.Front)
                                    bolHasBack = udtTee.Exists(intTeeID, Scorecard.DisplaySide.Back)
                                    If bolHasFront Then
                                        For intLoop = 0 To 8
                                            intNineScore(intLoop) = intScore(intLoop)
                                        Next
                                        g_objData.ScoresAddOrEdit(intScoreID, intCH, intNineScore)
                                    End If
                                    If bolHasBack Then
                                        For intLoop = 0 To 8
                                            intNineScore(intLoop) = intScore(intLoop + 9)
                                        Next
                                        g_objData.ScoresAddOrEdit(-intScoreID, intCH, intNineScore)
                                    End If
                                Else
                                    ' A nine-hole row holds its holes in Score1-Score9 whichever
                                    ' side was played. It is kept only if that tee side was
                                    ' selected, and back-nine rows also take the negated ID.
                                    bolOK = udtTee.Exists(intTeeID, eSide)
                                    If bolOK Then
                                        For intLoop = 0 To 8
                                            intNineScore(intLoop) = intScore(intLoop)
                                        Next
                                        If eSide = Scorecard.DisplaySide.Back Then
                                            g_objData.ScoresAddOrEdit(-intScoreID, intCH, intNineScore)
                                        Else
                                            g_objData.ScoresAddOrEdit(intScoreID, intCH, intNineScore)
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
                ' Saves all tee, hole and score changes in one call after the loop.
                g_objData.Update()
                Return True
            End If
        Finally
            SetWaitCursor(False)
            pnlButtons.Enabled = True
        End Try
    End Function

    ''' <summary>
    ''' True when the course combo box holds at least one entry.
    ''' </summary>
    Public Function LoadedOK() As Boolean
        Return cboCourse.Items.Count > 0
    End Function

    ''' <summary>
    ''' Disposes any previous connection, opens a new one and shows the tournament picker modally
    ''' with it. Only an OK result replaces m_objTournament. The dialog is closed and disposed here
    ''' because this method created it. DoEvents then processes queued window messages, such as
    ''' repaints left by the dialog, before course loading continues.
    ''' </summary>
    Private Sub SetupTPPConnection()
        If Not Me.m_objTPP Is Nothing Then Me.m_objTPP.Dispose()
        Me.m_objTPP = New CTPPInterface
        Dim blnOK As Boolean
        Dim objDialog As New frmImportTPPTournaments(Me.m_objTPP)
        blnOK = (Infrastructure.Utilities.Forms.SetupModalDialog(objDialog, False, Me) = Windows.Forms.DialogResult.OK)
        If blnOK Then
            Me.m_objTournament = objDialog.Tournament
        End If
        objDialog.Close()
        objDialog.Dispose()
        Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Releases the TPP connection when the form closes and clears the field so no later call
    ''' reaches a disposed object.
    ''' </summary>
    Private Sub frmImportTPP_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If Not Me.m_objTPP Is Nothing Then
            Me.m_objTPP.Dispose()
        End If
        Me.m_objTPP = Nothing
    End Sub
End Class
