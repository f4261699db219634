' Stand-in for the Tournament Pairing Program's TPP2004BusinessLayer.dll: the engine and the read-only object graph
' (tournaments, their courses, course tees and holes) that the Handicap Allocation Utility walks by reflection.
Imports System.Data
Imports GARMEREX.TPP.Infrastructure

Namespace GARMEREX.TPP.BusinessLayer

    Public Class CTPPEngine

        ' bOpenDatabase True checks at once that the database can be read (a missing one throws here)
        Public Sub New(ByVal bOpenDatabase As Boolean)
            If bOpenDatabase Then TPPDatabase.ExecuteScalar("SELECT COUNT(*) FROM Tournament", 0)
        End Sub

        Public Function Tournaments() As CTournaments
            Return New CTournaments
        End Function

    End Class

    ' A list read from the database: Count, Item by 0-based index, and lookup by ID (Nothing when missing)
    Public MustInherit Class CItems(Of T As Class)
        Private m_objItems As New List(Of T)
        Private m_objKeys As New List(Of Integer)

        Protected Sub Load(ByVal sql As String, ByVal szKey As String, ByVal objCreate As Func(Of DataRow, T), ByVal ParamArray aValues() As Object)
            For Each dr As DataRow In TPPDatabase.Query(sql, aValues).Rows
                m_objKeys.Add(Convert.ToInt32(dr(szKey)))
                m_objItems.Add(objCreate(dr))
            Next
        End Sub

        Protected Function FindKey(ByVal nKey As Integer) As T
            Dim nIndex As Integer = m_objKeys.IndexOf(nKey)
            If nIndex < 0 Then Return Nothing
            Return m_objItems(nIndex)
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return m_objItems.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal nIndex As Integer) As T
            Get
                Return m_objItems(nIndex)
            End Get
        End Property
    End Class

    Friend Module modData
        ' A column's value, 0 or "" when NULL
        Friend Function DbValue(ByVal dr As DataRow, ByVal szColumn As String) As Object
            If dr.IsNull(szColumn) Then Return If(dr.Table.Columns(szColumn).DataType Is GetType(String), "", CObj(0))
            Return dr(szColumn)
        End Function
    End Module

    Public Class CTournaments
        Inherits CItems(Of CTournament)

        Friend Sub New()
            Load("SELECT TournamentID, Name FROM Tournament ORDER BY TournamentID", "TournamentID", Function(dr) New CTournament(dr))
        End Sub

        Public Function Find(ByVal nTournamentID As Integer) As CTournament
            Return FindKey(nTournamentID)
        End Function
    End Class

    Public Class CTournament
        Private m_nID As Integer
        Private m_szName As String

        Friend Sub New(ByVal dr As DataRow)
            m_nID = Convert.ToInt32(dr("TournamentID"))
            m_szName = Convert.ToString(DbValue(dr, "Name"))
        End Sub

        Public ReadOnly Property TournamentID() As Integer
            Get
                Return m_nID
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Return m_szName
            End Get
        End Property

        Public Function Courses() As CTournamentCourses
            Return New CTournamentCourses(m_nID)
        End Function
    End Class

    Public Class CTournamentCourses
        Inherits CItems(Of CTournamentCourse)

        Friend Sub New(ByVal nTournamentID As Integer)
            Load("SELECT TC.TournamentCourseID, C.CourseID, C.ClubName, C.CourseName FROM TournamentCourse TC " & _
                "INNER JOIN Course C ON C.CourseID = TC.CourseID WHERE TC.TournamentID = @p0 ORDER BY TC.TournamentCourseID", _
                "TournamentCourseID", Function(dr) New CTournamentCourse(dr), nTournamentID)
        End Sub

        Public Function Find(ByVal nTournamentCourseID As Integer) As CTournamentCourse
            Return FindKey(nTournamentCourseID)
        End Function
    End Class

    Public Class CTournamentCourse
        Private m_nID As Integer
        Private m_objCourse As CCourse

        Friend Sub New(ByVal dr As DataRow)
            m_nID = Convert.ToInt32(dr("TournamentCourseID"))
            m_objCourse = New CCourse(dr)
        End Sub

        Public ReadOnly Property TournamentCourseID() As Integer
            Get
                Return m_nID
            End Get
        End Property

        Public ReadOnly Property CourseObject() As CCourse
            Get
                Return m_objCourse
            End Get
        End Property
    End Class

    Public Class CCourse
        Private m_nID As Integer
        Private m_szClubName As String
        Private m_szCourseName As String

        Friend Sub New(ByVal dr As DataRow)
            m_nID = Convert.ToInt32(dr("CourseID"))
            m_szClubName = Convert.ToString(DbValue(dr, "ClubName"))
            m_szCourseName = Convert.ToString(DbValue(dr, "CourseName"))
        End Sub

        ' "Club - Course", or one of the two when the other is blank or the same
        Public Function FullName() As String
            If m_szClubName.Length = 0 OrElse m_szClubName = m_szCourseName Then Return m_szCourseName
            If m_szCourseName.Length = 0 Then Return m_szClubName
            Return m_szClubName & " - " & m_szCourseName
        End Function

        Public Function Tees() As CCourseTees
            Return New CCourseTees(m_nID)
        End Function
    End Class

    Public Class CCourseTees
        Inherits CItems(Of CCourseTee)

        Friend Sub New(ByVal nCourseID As Integer)
            Load("SELECT * FROM CourseTee WHERE CourseID = @p0 ORDER BY CourseTeeID", "CourseTeeID", Function(dr) New CCourseTee(dr), nCourseID)
        End Sub
    End Class

    Public Class CCourseTee
        Private m_nID As Integer
        Private m_szName As String
        Private m_nGender As Integer
        Private m_decRating(2) As Decimal
        Private m_nSlope(2) As Integer

        Friend Sub New(ByVal dr As DataRow)
            m_nID = Convert.ToInt32(dr("CourseTeeID"))
            m_szName = Convert.ToString(DbValue(dr, "Name"))
            m_nGender = Convert.ToInt32(DbValue(dr, "Gender"))
            Dim szSide() As String = {"18", "Front9", "Back9"}
            For nSide As Integer = 0 To 2
                m_decRating(nSide) = Convert.ToDecimal(DbValue(dr, "Rating" & szSide(nSide)))
                m_nSlope(nSide) = Convert.ToInt32(DbValue(dr, "Slope" & szSide(nSide)))
            Next
        End Sub

        Public ReadOnly Property CourseTeeID() As Integer
            Get
                Return m_nID
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Return m_szName
            End Get
        End Property

        ' 1 men, 2 women
        Public ReadOnly Property Gender() As Integer
            Get
                Return m_nGender
            End Get
        End Property

        Public ReadOnly Property Rating(ByVal eSide As TPPSide) As Decimal
            Get
                Return m_decRating(eSide)
            End Get
        End Property

        Public ReadOnly Property Slope(ByVal eSide As TPPSide) As Integer
            Get
                Return m_nSlope(eSide)
            End Get
        End Property

        Public Function Holes() As CCourseHoles
            Return New CCourseHoles(m_nID)
        End Function
    End Class

    Public Class CCourseHoles
        Inherits CItems(Of CCourseHole)

        Friend Sub New(ByVal nCourseTeeID As Integer)
            Load("SELECT Hole, Length, Par, Handicap FROM CourseHole WHERE CourseTeeID = @p0 ORDER BY Hole", "Hole", Function(dr) New CCourseHole(dr), nCourseTeeID)
        End Sub

        Public Function Find(ByVal nHole As Short) As CCourseHole
            Return FindKey(nHole)
        End Function
    End Class

    Public Class CCourseHole
        Private m_nHole, m_nLength, m_nPar, m_nHandicap As Integer

        Friend Sub New(ByVal dr As DataRow)
            m_nHole = Convert.ToInt32(dr("Hole"))
            m_nLength = Convert.ToInt32(DbValue(dr, "Length"))
            m_nPar = Convert.ToInt32(DbValue(dr, "Par"))
            m_nHandicap = Convert.ToInt32(DbValue(dr, "Handicap"))
        End Sub

        Public ReadOnly Property Hole() As Integer
            Get
                Return m_nHole
            End Get
        End Property

        ' Yards
        Public ReadOnly Property Length() As Integer
            Get
                Return m_nLength
            End Get
        End Property

        Public ReadOnly Property Par() As Integer
            Get
                Return m_nPar
            End Get
        End Property

        ' Stroke index
        Public ReadOnly Property Handicap() As Integer
            Get
                Return m_nHandicap
            End Get
        End Property
    End Class

End Namespace
