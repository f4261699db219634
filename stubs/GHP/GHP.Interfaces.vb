' Stand-in for GHP.Interfaces, the GARMEREX Handicap Program 2005 vendor interface: reads GHP2005.xml
' (tables and columns: see GHPData.vb).
Namespace GHP.Interfaces

    Public Enum CourseMode
        AreaMode
        CourseMode
    End Enum

    Public Enum GHPGender
        Male = 1
        Female = 2
    End Enum

    ''' <summary>
    ''' The connection to GHP 2005: its data, read once when the instance is made.
    ''' </summary>
    Public Class GHPVendorInterface
        Implements IDisposable

        Friend m_ds As DataSet

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Never Nothing; LoadedOK tells whether GHP2005.xml was there.
        ''' </summary>
        Public Shared Function CreateInstance() As GHPVendorInterface
            Return New GHPVendorInterface With {.m_ds = GHPData.Load("2005")}
        End Function

        Public ReadOnly Property LoadedOK() As Boolean
            Get
                Return m_ds IsNot Nothing
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            m_ds = Nothing
        End Sub
    End Class

    Public Class ScoreInformation

        ''' <summary>
        ''' The hole-by-hole scores (a copy of the Score rows) of one player and one tee (0 = all) played
        ''' from dtPlayedFrom to dtPlayedTo (New Date = no bound). The data holds no posting date, so the
        ''' posted bounds are not applied; the two flags (callers pass False, True) are not applied either.
        ''' </summary>
        Public Shared Function ScoreList(ByVal objVendor As GHPVendorInterface, ByVal nPlayerID As Integer, ByVal nTeeID As Integer, ByVal dtPlayedFrom As Date, ByVal dtPlayedTo As Date, ByVal dtPostedFrom As Date, ByVal dtPostedTo As Date, ByVal bFlag1 As Boolean, ByVal bFlag2 As Boolean) As DataTable
            Dim dt As DataTable = objVendor.m_ds.Tables("Score").Clone()
            For Each dr As DataRow In objVendor.m_ds.Tables("Score").Rows
                If GHPData.Matches(dr, "PlayerID", nPlayerID) AndAlso GHPData.Matches(dr, "TeeID", nTeeID) AndAlso GHPData.InRange(dr, dtPlayedFrom, dtPlayedTo) Then
                    dt.ImportRow(dr)
                End If
            Next
            Return dt
        End Function
    End Class

    Public Class TeeInformation
        Public ID, CourseID, CourseClubID, Slope18, SlopeFront9, SlopeBack9 As Integer
        Public Name, CourseName, CourseClubName, AssociationNumber, ClubNumber As String
        Public Gender As GHPGender
        Public Rating18, RatingFront9, RatingBack9 As Decimal

        ''' <summary>
        ''' The tees (Tee columns) of a club and course, 0 = any; all of them for (0, 0). The area
        ''' course-rating database is not part of the data, so AreaMode lists none.
        ''' </summary>
        Public Shared Function TeeList(ByVal objVendor As GHPVendorInterface, ByVal nCourseClubID As Integer, ByVal nCourseID As Integer, ByVal nMode As CourseMode) As DataTable
            Dim dt As DataTable = objVendor.m_ds.Tables("Tee").Clone()
            If nMode = CourseMode.CourseMode Then
                For Each dr As DataRow In GHPData.Tees(objVendor.m_ds, nCourseClubID, nCourseID)
                    dt.ImportRow(dr)
                Next
            End If
            Return dt
        End Function

        Public Shared Function Load(ByVal dr As DataRow) As TeeInformation
            Dim objTee As New TeeInformation
            objTee.LoadFromDataRow(dr)
            Return objTee
        End Function

        Public Sub LoadFromDataRow(ByVal dr As DataRow)
            ID = GHPData.Int(dr, "ID")
            CourseID = GHPData.Int(dr, "CourseID")
            CourseClubID = GHPData.Int(dr, "CourseClubID")
            Name = GHPData.Str(dr, "Name")
            CourseName = GHPData.Str(dr, "CourseName")
            CourseClubName = GHPData.Str(dr, "CourseClubName")
            AssociationNumber = GHPData.Str(dr, "AssociationNumber")
            ClubNumber = GHPData.Str(dr, "ClubNumber")
            Gender = CType(GHPData.Gender(dr), GHPGender)
            Rating18 = GHPData.Dec(dr, "Rating18")
            RatingFront9 = GHPData.Dec(dr, "RatingFront9")
            RatingBack9 = GHPData.Dec(dr, "RatingBack9")
            Slope18 = GHPData.Int(dr, "Slope18")
            SlopeFront9 = GHPData.Int(dr, "SlopeFront9")
            SlopeBack9 = GHPData.Int(dr, "SlopeBack9")
        End Sub

        ''' <summary>
        ''' "association-club", or the club number alone when there is no association number.
        ''' </summary>
        Public Shared Function BuildClubNumberDisplay(ByVal szAssociation As String, ByVal szClub As String) As String
            Return If(String.IsNullOrEmpty(szAssociation), szClub, szAssociation & "-" & szClub)
        End Function

        ''' <summary>
        ''' "Club - Course", or one of them when the other is empty or both are the same.
        ''' </summary>
        Public Shared Function BuildFullCourseName(ByVal szClubName As String, ByVal szCourseName As String) As String
            If String.IsNullOrEmpty(szCourseName) OrElse szCourseName = szClubName Then Return szClubName
            If String.IsNullOrEmpty(szClubName) Then Return szCourseName
            Return szClubName & " - " & szCourseName
        End Function
    End Class

    Public Class HoleInformation
        Public Hole, Par, Handicap, Yards, Pace As Integer

        ''' <summary>
        ''' The holes (Hole columns) of a tee, by hole number.
        ''' </summary>
        Public Shared Function HoleList(ByVal objVendor As GHPVendorInterface, ByVal nTeeID As Integer) As DataTable
            Dim dt As DataTable = objVendor.m_ds.Tables("Hole").Clone()
            For Each dr As DataRow In GHPData.Holes(objVendor.m_ds, nTeeID)
                dt.ImportRow(dr)
            Next
            Return dt
        End Function

        Public Shared Function Load(ByVal dr As DataRow) As HoleInformation
            Dim objHole As New HoleInformation
            objHole.LoadFromDataRow(dr)
            Return objHole
        End Function

        Public Sub LoadFromDataRow(ByVal dr As DataRow)
            Hole = GHPData.Int(dr, "Hole")
            Par = GHPData.Int(dr, "Par")
            Handicap = GHPData.Int(dr, "Handicap")
            Yards = GHPData.Int(dr, "Yards")
            Pace = GHPData.Int(dr, "Pace")
        End Sub
    End Class

End Namespace
