' Stand-in for the GARMEREX Handicap Program's data store, read by the two stand-in interfaces in this folder.
'
' One DataSet XML file per version: GHP2005.xml, GHP2004.xml, GHP2003.xml in the folder named by the
' environment variable GHP_DATA (default: the program's folder); a version counts as installed when its
' file is there. The tables and columns are defined here, so a file's columns may be written as
' attributes or as elements, typed by XML rules (invariant culture); an inline schema is ignored.
'   Tee   (ID, CourseID, CourseClubID, CourseName, CourseClubName, AssociationNumber, ClubNumber, Name,
'          Gender, Rating18, Slope18, RatingFront9, SlopeFront9, RatingBack9, SlopeBack9)
'   Hole  (TeeID, Hole, Par, Yards, Handicap, Pace)
'   Score (ScoreID, PlayerID, DatePlayed, TeeID, Side, Score1..Score18, IndexAtTime, Slope)
' Gender is text: "Male" or "Female" (1 and 2 are read too). A tee rated for one nine only has 0 as its
' other ratings. Side: 0 = 18 holes, 1 = front nine, 2 = back nine; a nine-hole round keeps its holes in
' Score1..Score9. A hole with no score is left out. IndexAtTime 999 = no index. A score without a
' DatePlayed is never listed.
Imports System.IO

Namespace GHP.Interfaces

    Friend Module GHPData

        ' Column lists: name:type, i = Integer, d = Decimal, t = Date, none = String
        Private ReadOnly m_szTables() As String = {
            "Tee ID:i CourseID:i CourseClubID:i CourseName CourseClubName AssociationNumber ClubNumber Name Gender Rating18:d Slope18:i RatingFront9:d SlopeFront9:i RatingBack9:d SlopeBack9:i",
            "Hole TeeID:i Hole:i Par:i Yards:i Handicap:i Pace:i",
            "Score ScoreID:i PlayerID:i DatePlayed:t TeeID:i Side:i" & String.Concat(Enumerable.Range(1, 18).Select(Function(n) " Score" & n & ":i")) & " IndexAtTime:d Slope:i"}

        ''' <summary>
        ''' Reads GHP{szVersion}.xml; Nothing when the file is not there.
        ''' </summary>
        Friend Function Load(ByVal szVersion As String) As DataSet
            Dim szFolder As String = Environment.GetEnvironmentVariable("GHP_DATA")
            If String.IsNullOrEmpty(szFolder) Then szFolder = AppDomain.CurrentDomain.BaseDirectory
            Dim szFile As String = Path.Combine(szFolder, "GHP" & szVersion & ".xml")
            If Not File.Exists(szFile) Then Return Nothing

            Dim ds As New DataSet("GHP")
            For Each szTable As String In m_szTables
                Dim vCols() As String = szTable.Split(" "c)
                Dim dt As DataTable = ds.Tables.Add(vCols(0))
                For n As Integer = 1 To vCols.Length - 1
                    Dim vCol() As String = (vCols(n) & ":").Split(":"c)
                    Dim col As DataColumn = dt.Columns.Add(vCol(0))
                    Select Case vCol(1)
                        Case "i" : col.DataType = GetType(Integer)
                        Case "d" : col.DataType = GetType(Decimal)
                        Case "t" : col.DataType = GetType(Date) : col.DateTimeMode = DataSetDateTime.Unspecified
                    End Select
                    ' Attribute columns read both forms (attribute or element) of the file
                    col.ColumnMapping = MappingType.Attribute
                Next
            Next
            ds.Tables("Tee").PrimaryKey = New DataColumn() {ds.Tables("Tee").Columns("ID")}
            ds.ReadXml(szFile, XmlReadMode.IgnoreSchema)
            Return ds
        End Function

        ''' <summary>
        ''' True when nWanted is 0 (any) or the row's column holds it.
        ''' </summary>
        Friend Function Matches(ByVal dr As DataRow, ByVal szCol As String, ByVal nWanted As Integer) As Boolean
            Return nWanted = 0 OrElse (Not dr.IsNull(szCol) AndAlso CInt(dr(szCol)) = nWanted)
        End Function

        ''' <summary>
        ''' True when the round's date lies within the bounds, day by day; a New Date bound means none.
        ''' </summary>
        Friend Function InRange(ByVal dr As DataRow, ByVal dtFrom As Date, ByVal dtTo As Date) As Boolean
            If dr.IsNull("DatePlayed") Then Return False
            Dim dtPlayed As Date = CDate(dr("DatePlayed")).Date
            Return (dtFrom = Nothing OrElse dtPlayed >= dtFrom.Date) AndAlso (dtTo = Nothing OrElse dtPlayed <= dtTo.Date)
        End Function

        Friend Function Int(ByVal dr As DataRow, ByVal szCol As String) As Integer
            Return If(dr.IsNull(szCol), 0, CInt(dr(szCol)))
        End Function

        Friend Function Dec(ByVal dr As DataRow, ByVal szCol As String) As Decimal
            Return If(dr.IsNull(szCol), 0D, CDec(dr(szCol)))
        End Function

        Friend Function Str(ByVal dr As DataRow, ByVal szCol As String) As String
            Return If(dr.IsNull(szCol), "", CStr(dr(szCol)))
        End Function

        ''' <summary>
        ''' The tee's gender: 1 Male, 2 Female (the values of both GHPGender enums).
        ''' </summary>
        Friend Function Gender(ByVal drTee As DataRow) As Integer
            Return CInt([Enum].Parse(GetType(GHPGender), Str(drTee, "Gender"), True))
        End Function

        ''' <summary>
        ''' The tees of a course (0 = any club, any course), by club, course and tee ID.
        ''' </summary>
        Friend Function Tees(ByVal ds As DataSet, ByVal nCourseClubID As Integer, ByVal nCourseID As Integer) As List(Of DataRow)
            Dim objTees As New List(Of DataRow)
            For Each drv As DataRowView In New DataView(ds.Tables("Tee"), "", "CourseClubName, CourseName, CourseID, ID", DataViewRowState.CurrentRows)
                If Matches(drv.Row, "CourseClubID", nCourseClubID) AndAlso Matches(drv.Row, "CourseID", nCourseID) Then objTees.Add(drv.Row)
            Next
            Return objTees
        End Function

        ''' <summary>
        ''' The hole rows of a tee, by hole number.
        ''' </summary>
        Friend Function Holes(ByVal ds As DataSet, ByVal nTeeID As Integer) As DataRow()
            Return ds.Tables("Hole").Select("TeeID = " & nTeeID, "Hole")
        End Function

    End Module

End Namespace
