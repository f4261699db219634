' Stand-in for GARMEREX.Infrastructure.COM.GHPInterface, the maker's COM wrapper around the GARMEREX
' Handicap Program 2004 and 2003: reads GHP2004.xml or GHP2003.xml (tables and columns: see GHPData.vb).
Imports GHP.Interfaces

Namespace GARMEREX.Infrastructure.COM.GHPInterface

    Public Enum GHPGender
        Male = 1
        Female = 2
    End Enum

    Public Structure GHPHoleInformation
        Public Hole, Par, HandicapAllocation, Length, Pace As Integer
    End Structure

    Public Structure GHPTeeInformation
        Public CourseID, TeeID, Slope18, SlopeFront9, SlopeBack9 As Integer
        Public TeeName As String
        Public Gender As GHPGender
        Public Rating18, RatingFront9, RatingBack9 As Decimal
        Public Holes() As GHPHoleInformation
    End Structure

    Public Class GHPCourseInformation
        Public ClubName, ClubNumber, CourseName, FullName As String
        Public CourseClubID, CourseID As Integer
    End Class

    ''' <summary>
    ''' The connection to GHP 2004 or 2003: its data, read once when the object is made.
    ''' </summary>
    Public Class CEOInterface
        Implements IDisposable

        Private m_ds As DataSet
        Private m_b2004 As Boolean

        ''' <summary>
        ''' b2003 asks for GHP 2003 and b2004 for GHP 2004 (2004 when both are set). bFlag3 (always True
        ''' from the callers) is not applied.
        ''' </summary>
        Public Sub New(ByVal b2003 As Boolean, ByVal b2004 As Boolean, ByVal bFlag3 As Boolean)
            m_b2004 = b2004
            If b2004 OrElse b2003 Then m_ds = GHPData.Load(If(b2004, "2004", "2003"))
        End Sub

        Public ReadOnly Property LoadedOK() As Boolean
            Get
                Return m_ds IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property Is2004() As Boolean
            Get
                Return m_b2004
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            m_ds = Nothing
        End Sub

        ''' <summary>
        ''' "GetHBHScoresForPlayers" {Integer() player IDs, Integer() tee IDs (each empty = all), gender 1|2
        ''' (the tee's), Date from, Date to (New Date = no bound), Integer countMax} returns up to countMax
        ''' (0 = all) of such scores, newest first, as Object(field, score) with the fields 0 ScoreID,
        ''' 1 PlayerID, 2 DatePlayed, 3 DatePosted (the date played), 4 CourseID, 5 TeeID, 6-23 holes 1-18,
        ''' 24 Slope, 25 IndexAtTime (999 = none). The holes of a nine not played are 0, a hole with no score is 999.
        ''' </summary>
        Public Function EOObjectMethod(ByVal szMethod As String, ByVal vArgs() As Object) As Object
            If szMethod <> "GetHBHScoresForPlayers" Then Throw New ArgumentException("Unknown method " & szMethod, "szMethod")
            Dim nMax As Integer = Convert.ToInt32(vArgs(5))
            Dim vPlayers() As Integer = DirectCast(vArgs(0), Integer())
            Dim vTees() As Integer = DirectCast(vArgs(1), Integer())
            Dim nGender As Integer = Convert.ToInt32(vArgs(2))

            Dim objScores As New List(Of DataRow)
            For Each drv As DataRowView In New DataView(m_ds.Tables("Score"), "", "DatePlayed DESC, ScoreID DESC", DataViewRowState.CurrentRows)
                Dim dr As DataRow = drv.Row
                Dim drTee As DataRow = m_ds.Tables("Tee").Rows.Find(dr("TeeID"))
                If drTee IsNot Nothing AndAlso GHPData.Gender(drTee) = nGender AndAlso GHPData.InRange(dr, Convert.ToDateTime(vArgs(3)), Convert.ToDateTime(vArgs(4))) AndAlso
                        (vTees.Length = 0 OrElse Array.IndexOf(vTees, CInt(dr("TeeID"))) >= 0) AndAlso
                        (vPlayers.Length = 0 OrElse Array.IndexOf(vPlayers, GHPData.Int(dr, "PlayerID")) >= 0) Then
                    objScores.Add(dr)
                    If objScores.Count = nMax Then Exit For
                End If
            Next

            Dim vScores(25, objScores.Count - 1) As Object
            For n As Integer = 0 To objScores.Count - 1
                Dim dr As DataRow = objScores(n)
                vScores(0, n) = dr("ScoreID")
                vScores(1, n) = GHPData.Int(dr, "PlayerID")
                vScores(2, n) = dr("DatePlayed")
                vScores(3, n) = dr("DatePlayed")
                vScores(4, n) = m_ds.Tables("Tee").Rows.Find(dr("TeeID"))("CourseID")
                vScores(5, n) = dr("TeeID")
                ' A front nine (Side 1) keeps holes 1-9 in Score1-9, a back nine (Side 2) holes 10-18
                Dim nSide As Integer = GHPData.Int(dr, "Side")
                For nHole As Integer = 1 To 18
                    Dim nCol As Integer = nHole - If(nSide = 2, 9, 0)
                    If (nSide = 1 AndAlso nHole > 9) OrElse (nSide = 2 AndAlso nHole < 10) Then nCol = 0
                    vScores(5 + nHole, n) = If(nCol = 0, 0, If(dr.IsNull("Score" & nCol), 999, dr("Score" & nCol)))
                Next
                vScores(24, n) = GHPData.Int(dr, "Slope")
                vScores(25, n) = If(dr.IsNull("IndexAtTime"), 999D, dr("IndexAtTime"))
            Next
            Return vScores
        End Function

        ''' <summary>
        ''' The tees of a club and course (0 = any), with their holes by hole number.
        ''' </summary>
        Public Function EOTeeList(ByVal nCourseClubID As Integer, ByVal nCourseID As Integer) As GHPTeeInformation()
            Dim objTees As List(Of DataRow) = GHPData.Tees(m_ds, nCourseClubID, nCourseID)
            Dim vTees(objTees.Count - 1) As GHPTeeInformation
            For n As Integer = 0 To objTees.Count - 1
                Dim objTee As TeeInformation = TeeInformation.Load(objTees(n))
                With vTees(n)
                    .CourseID = objTee.CourseID
                    .TeeID = objTee.ID
                    .TeeName = objTee.Name
                    .Gender = CType(objTee.Gender, GHPGender)
                    .Rating18 = objTee.Rating18
                    .RatingFront9 = objTee.RatingFront9
                    .RatingBack9 = objTee.RatingBack9
                    .Slope18 = objTee.Slope18
                    .SlopeFront9 = objTee.SlopeFront9
                    .SlopeBack9 = objTee.SlopeBack9
                    Dim vHoles() As DataRow = GHPData.Holes(m_ds, .TeeID)
                    ReDim .Holes(vHoles.Length - 1)
                    For i As Integer = 0 To vHoles.Length - 1
                        Dim objHole As HoleInformation = HoleInformation.Load(vHoles(i))
                        .Holes(i).Hole = objHole.Hole
                        .Holes(i).Par = objHole.Par
                        .Holes(i).HandicapAllocation = objHole.Handicap
                        .Holes(i).Length = objHole.Yards
                        .Holes(i).Pace = objHole.Pace
                    Next
                End With
            Next
            Return vTees
        End Function

        ''' <summary>
        ''' One entry per course that has tees, by club and course name.
        ''' </summary>
        Public Function EOCourseList() As GHPCourseInformation()
            Dim objCourses As New List(Of GHPCourseInformation)
            For Each dr As DataRow In GHPData.Tees(m_ds, 0, 0)
                Dim objTee As TeeInformation = TeeInformation.Load(dr)
                If Not objCourses.Exists(Function(c) c.CourseID = objTee.CourseID) Then
                    objCourses.Add(New GHPCourseInformation With {.ClubName = objTee.CourseClubName, .CourseName = objTee.CourseName,
                        .ClubNumber = TeeInformation.BuildClubNumberDisplay(objTee.AssociationNumber, objTee.ClubNumber),
                        .CourseClubID = objTee.CourseClubID, .CourseID = objTee.CourseID,
                        .FullName = TeeInformation.BuildFullCourseName(objTee.CourseClubName, objTee.CourseName)})
                End If
            Next
            Return objCourses.ToArray()
        End Function
    End Class

    ''' <summary>
    ''' The area course-rating database: not part of the data, so it never loads and lists nothing.
    ''' </summary>
    Public Class CACRDBInterface
        Implements IDisposable

        Public ReadOnly Property LoadedOK() As Boolean
            Get
                Return False
            End Get
        End Property

        Public Function ACRDBTeeList(ByVal nCourseClubID As Integer, ByVal nCourseID As Integer) As GHPTeeInformation()
            Return New GHPTeeInformation() {}
        End Function

        Public Function ACRDBCourseList() As GHPCourseInformation()
            Return New GHPCourseInformation() {}
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
