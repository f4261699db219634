' Loads a separately installed tournament business-layer assembly at run time and exposes its
' tournaments, courses, tees and scores to this program as plain structures and DataTables. The
' constructor reads the install folder from the registry, loads two DLLs from it and builds the
' engine object by reflection. Every later call reaches the engine through the late-binding
' helpers in the nested HelperFunctions class. An instance must load successfully, as reported by
' LoadedOK, before any query is useful; each query checks the flag first. Score queries build SQL
' text, run it through static methods of the database type, and filter by the global holes mode in
' modMain.g_objData.
Imports System.ComponentModel
Imports C1.Win.C1FlexGrid
Imports System.Text

Imports GARMEREX.Infrastructure

Public Class CTPPInterface
        Implements IDisposable

    #Region " Objects and Namespaces "
    ''' <summary>
    ''' Fully qualified type names used with Assembly.GetType; in this class the engine, database
    ''' and root names are the ones looked up.
    ''' </summary>
    Public Const TPP2004Namespace_TPPDatabase As String = "GARMEREX.TPP.Infrastructure.TPPDatabase"
    Public Const TPP2004Namespace_TPPEngine As String = "GARMEREX.TPP.BusinessLayer.CTPPEngine"
    Public Const TPP2004Namespace_Tournament As String = "GARMEREX.TPP.BusinessLayer.CTournament"
    Public Const TPP2004Namespace_Tournaments As String = "GARMEREX.TPP.BusinessLayer.CTournaments"
    Public Const TPP2004Namespace_TournamentCourse As String = "GARMEREX.TPP.BusinessLayer.CTournamentCourse"
    Public Const TPP2004Namespace_TournamentCourses As String = "GARMEREX.TPP.BusinessLayer.CTournamentCourses"
    Public Const TPP2004Namespace_TournamentTee As String = "GARMEREX.TPP.BusinessLayer.CTournamentTee"
    Public Const TPP2004Namespace_TournamentTees As String = "GARMEREX.TPP.BusinessLayer.CTournamentTees"
    Public Const TPP2004Namespace_Course As String = "GARMEREX.TPP.BusinessLayer.CCourse"
    Public Const TPP2004Namespace_Courses As String = "GARMEREX.TPP.BusinessLayer.CCourses"
    Public Const TPP2004Namespace_Tee As String = "GARMEREX.TPP.BusinessLayer.CCourseTee"
    Public Const TPP2004Namespace_Tees As String = "GARMEREX.TPP.BusinessLayer.CCourseTees"
    Public Const TPP2004Namespace_Hole As String = "GARMEREX.TPP.BusinessLayer.CCourseHole"
    Public Const TPP2004Namespace_Holes As String = "GARMEREX.TPP.BusinessLayer.CCourseHoles"
    Public Const TPP2004Namespace_Root As String = "GARMEREX.TPP.Infrastructure"

    'paths etc
    Private m_szTPP2004Path As String
    ''' <summary>
    ''' Business-layer assembly loaded with LoadFrom; the engine type is resolved from it.
    ''' </summary>
    Private m_objAssemblyTPP2004 As System.Reflection.Assembly
    ''' <summary>
    ''' Second assembly from the same folder; the database type and the TPPSide enum are resolved
    ''' from here.
    ''' </summary>
    Private m_objAssemblyTPP2004Generic As System.Reflection.Assembly
    ''' <summary>
    ''' Engine instance created in the constructor; every tournament lookup starts from it.
    ''' </summary>
    Private m_objTPP2004Main As Object
    ''' <summary>
    ''' Read under HKEY_LOCAL_MACHINE; the DataPathInstall value names the folder that must hold
    ''' both DLLs.
    ''' </summary>
    Private Const mc_szTPP2004RegistryKey As String = "Software\ELDETIA\Tournament Pairing Program\Settings"
    Private Const mc_szTPP2004DataPathInstall As String = "DataPathInstall"
    Private Const mc_szTPP2004BusinessLayer As String = "TPP2004BusinessLayer.dll"
    Private Const mc_szTPP2004Generic As String = "TPPGenericFunctions.dll"

    'other variables
    Private m_bLoadedOK As Boolean
    #End Region

    #Region " Null values "
    Public Const HandicapIndexNull As Decimal = 999D
    Public Const TotalDifferentialNull As Decimal = 9999D
    ''' <summary>
    ''' The default Date value, used as "no date": optional date parameters default to it, and the
    ''' date filters are skipped when a date equals it.
    ''' </summary>
    Public Const DateNull As Date = #12:00:00 AM#
    #End Region

    #Region " COM Assembly "
    Friend ReadOnly Property AssemblyTPP() As System.Reflection.Assembly
        Get
            Return m_objAssemblyTPP2004
        End Get
    End Property

    Friend ReadOnly Property AssemblyGeneric() As System.Reflection.Assembly
        Get
            Return m_objAssemblyTPP2004Generic
        End Get
    End Property

    Friend ReadOnly Property TPPEngine() As Object
        Get
            Return m_objTPP2004Main
        End Get
    End Property


    ''' <summary>
    ''' Calls the engine's Tournaments member as a method; returns Nothing when not loaded.
    ''' </summary>
    Friend Function TournamentListObject() As Object
        If m_bLoadedOK Then
            Return HelperFunctions.CallObjectMethod(m_objTPP2004Main, m_objTPP2004Main.GetType, "Tournaments")
        End If
    End Function

    ''' <summary>
    ''' Looks up a tournament by ID through the collection's Find method; a failed find comes back
    ''' as whatever Find returns, which callers test for Nothing.
    ''' </summary>
    Friend Function TournamentObject(ByVal nID As Integer) As Object
        If m_bLoadedOK Then
            Dim objTournamentList As Object = TournamentListObject()
            Return HelperFunctions.CallObjectMethod(objTournamentList, objTournamentList.GetType, "Find", nID)
        End If
    End Function
    #End Region

#Region " Factory  -- need Dispose to happen "
    ''' <summary>
    ''' Returns only a loaded instance; a failed one is disposed and Nothing is returned, so callers
    ''' test for Nothing rather than LoadedOK.
    ''' </summary>
    Public Shared Function CreateInstance() As CTPPInterface
        Dim objReturn As New CTPPInterface
        If objReturn.LoadedOK Then
            Return objReturn
        End If
        objReturn.Dispose()
        Return Nothing
    End Function
#End Region

    #Region " Constructor and Destructor "
    ''' <summary>
    ''' On any failure LoadedOK stays False and the instance is left empty; no exception escapes the
    ''' constructor.
    ''' </summary>
    Friend Sub New()

        'start with a blank
        Try

            'grab the path
            Dim objSubKey As Microsoft.Win32.RegistryKey
            objSubKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(mc_szTPP2004RegistryKey, False)
            If Not objSubKey Is Nothing Then

                'start with the path
                Dim objEngine As Object
                ' Convert.ToString turns a missing value into an empty string, which the length
                ' test below treats as "not installed".
                m_szTPP2004Path = Convert.ToString(objSubKey.GetValue(mc_szTPP2004DataPathInstall))
                objSubKey.Close()
                If Not m_szTPP2004Path Is Nothing AndAlso m_szTPP2004Path.Length > 0 Then

                    'verify first
                    Dim szModule As String = IO.Path.Combine(m_szTPP2004Path, mc_szTPP2004BusinessLayer)
                    If IO.File.Exists(szModule) Then

                        m_objAssemblyTPP2004 = System.Reflection.Assembly.LoadFrom(szModule)
                        ' The second DLL is not checked for existence; if it is missing LoadFrom
                        ' throws and the Catch resets the state.
                        m_objAssemblyTPP2004Generic = System.Reflection.Assembly.LoadFrom(IO.Path.Combine(m_szTPP2004Path, mc_szTPP2004Generic))

                        'create the engine
                        Dim objConstructors() As System.Reflection.ConstructorInfo
                        Dim objType As Type
                        ' If the type name is not found GetType returns Nothing, the next line
                        ' throws, and the Catch handles it.
                        objType = m_objAssemblyTPP2004.GetType(TPP2004Namespace_TPPEngine)
                        objConstructors = objType.GetConstructors
                        ' Invokes the first constructor that reflection returns, passing a single
                        ' Boolean True argument.
                        objEngine = objConstructors(0).Invoke(New Object() {True})

                        'check now
                        m_bLoadedOK = Not (objEngine Is Nothing)

                        'save it?
                        If m_bLoadedOK Then
                            m_objTPP2004Main = objEngine
                        End If

                    End If

                End If
            End If

        Catch ex As Exception

            'housekeeping
            m_objAssemblyTPP2004 = Nothing
            ' The engine reference is left unchanged here; it is only assigned after a successful
            ' construction.
            m_objAssemblyTPP2004Generic = Nothing
            m_bLoadedOK = False

        End Try
    End Sub

    ''' <summary>
    ''' Only drops references. Assemblies loaded with LoadFrom stay loaded in the application
    ''' domain, and LoadedOK becomes False so later queries return Nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not m_objAssemblyTPP2004 Is Nothing Then
            m_objAssemblyTPP2004 = Nothing
        End If
        If Not m_objAssemblyTPP2004Generic Is Nothing Then
            m_objAssemblyTPP2004Generic = Nothing
        End If
        If Not m_objTPP2004Main Is Nothing Then
            m_objTPP2004Main = Nothing
        End If
        m_bLoadedOK = False
    End Sub
    #End Region

    #Region " Public Properties "
    ''' <summary>
    ''' Gate for every public query; it is True only when the engine object was created.
    ''' </summary>
    Public ReadOnly Property LoadedOK() As Boolean
        Get
            Return m_bLoadedOK
        End Get
    End Property
    #End Region

    #Region " Public Methods -- Tournaments "
    Public Structure TournamentList
        Dim Name As String
        Dim ID As Integer
    End Structure

    ''' <summary>
    ''' The collection is read by a zero-based Item index. A count of 0 produces an empty array,
    ''' because Dim a(-1) has no elements.
    ''' </summary>
    Public Function GetTournamentList() As TournamentList()

        If Not m_bLoadedOK Then Return Nothing

        ' Goes directly to the engine rather than through TournamentListObject, which applies the
        ' same call.
        Dim objTournaments As Object = HelperFunctions.CallObjectMethod(m_objTPP2004Main, m_objTPP2004Main.GetType, "Tournaments")
        Dim nCount As Integer = Convert.ToInt32(HelperFunctions.CallObjectProperty(objTournaments, objTournaments.GetType, "Count"))
        Dim objReturn(nCount - 1) As TournamentList
        Dim objTournament As Object, nIndex As Integer
        For nIndex = 0 To nCount - 1
            objTournament = HelperFunctions.CallObjectPropertyWithParam(objTournaments, objTournaments.GetType, "Item", nIndex)
            objReturn(nIndex).ID = Convert.ToInt32(HelperFunctions.CallObjectProperty(objTournament, objTournament.GetType, "TournamentID"))
            objReturn(nIndex).Name = HelperFunctions.CallObjectProperty(objTournament, objTournament.GetType, "Name").ToString
        Next nIndex

        Return objReturn

    End Function
    #End Region

    #Region " Public Methods -- Courses "
    Public Structure CourseList
        Dim ID As Integer
        Dim FullName As String
    End Structure

    ''' <summary>
    ''' Returns Nothing when not loaded, when the tournament is not found, or when it has no course
    ''' collection. ID holds the TournamentCourseID, which GetTeeList expects as nCourseID.
    ''' </summary>
    Public Function GetCourseList(ByVal nTournamentID As Integer) As CourseList()
        If Not m_bLoadedOK Then Return Nothing

        Dim objTournament As Object = TournamentObject(nTournamentID)
        If Not objTournament Is Nothing Then

            Dim objTournamentCourses As Object = HelperFunctions.CallObjectMethod(objTournament, objTournament.GetType, "Courses")
            If Not objTournamentCourses Is Nothing Then

                Dim nCount As Integer = Convert.ToInt32(HelperFunctions.CallObjectProperty(objTournamentCourses, objTournamentCourses.GetType, "Count"))
                Dim objReturn(nCount - 1) As CourseList
                Dim objTournamentCourse As Object, objCourse As Object
                Dim nIndex As Integer

                For nIndex = 0 To nCount - 1
                    objTournamentCourse = HelperFunctions.CallObjectPropertyWithParam(objTournamentCourses, objTournamentCourses.GetType, "Item", nIndex)
                    objCourse = HelperFunctions.CallObjectProperty(objTournamentCourse, objTournamentCourse.GetType, "CourseObject")
                    objReturn(nIndex).ID = Convert.ToInt32(HelperFunctions.CallObjectProperty(objTournamentCourse, objTournamentCourse.GetType, "TournamentCourseID"))
                    ' FullName is invoked as a method on the underlying course object, not on the
                    ' tournament course.
                    objReturn(nIndex).FullName = HelperFunctions.CallObjectMethod(objCourse, objCourse.GetType, "FullName").ToString
                Next nIndex

                Return objReturn

            End If

        End If

    End Function
    #End Region

    #Region " Public Methods -- Tees "
    Public Structure TeeList
        Dim ID As Integer
        Dim Name As String
        Dim Gender As TeeGender
        Dim Rating As Decimal
        Dim RatingFront9 As Decimal
        Dim RatingBack9 As Decimal
        Dim Slope As Integer
        Dim SlopeFront9 As Integer
        Dim SlopeBack9 As Integer
        Dim Yards() As Integer
        Dim Par() As Integer
        Dim HDCP() As Integer
    End Structure

    ''' <summary>
    ''' nCourseID is the TournamentCourseID from GetCourseList, not a course ID. A missing tournament
    ''' (none chosen) or course returns Nothing.
    ''' </summary>
    Public Function GetTeeList(ByVal nTournamentID As Integer, ByVal nCourseID As Integer) As TeeList()

        If Not m_bLoadedOK Then Return Nothing

        'grab the tournament, courses
        Dim objTournament As Object = TournamentObject(nTournamentID)
        ' Exit Function leaves the return value as Nothing.
        If objTournament Is Nothing Then Exit Function
        Dim objTournamentCourses As Object = HelperFunctions.CallObjectMethod(objTournament, objTournament.GetType, "Courses")
        Dim objTournamentCourse As Object = HelperFunctions.CallObjectMethod(objTournamentCourses, objTournamentCourses.GetType, "Find", nCourseID)
        If objTournamentCourse Is Nothing Then Exit Function

        'grab the course
        Dim objCourse As Object = HelperFunctions.CallObjectProperty(objTournamentCourse, objTournamentCourse.GetType, "CourseObject")

        'now get the tees
        Dim objCourseTees As Object = HelperFunctions.CallObjectMethod(objCourse, objCourse.GetType, "Tees")
        Dim nCount As Integer = Convert.ToInt32(HelperFunctions.CallObjectProperty(objCourseTees, objCourseTees.GetType, "Count"))
        Dim objReturn(nCount - 1) As TeeList
        Dim objCourseTee As Object, objHoles As Object, objHole As Object
        Dim nTeeIndex As Integer, nHoleIndex As Integer, nHoleCount As Integer
        ' The engine's side enum is rebuilt from its numeric values: 0 for the whole round, 1 for
        ' the front nine, 2 for the back nine. These are passed as the index argument of Slope and
        ' Rating.
        Dim objSideWholeRound As Object = HelperFunctions.GetEnumValue(AssemblyGeneric, TPP2004Namespace_Root, "TPPSide", 0)
        Dim objSideFront As Object = HelperFunctions.GetEnumValue(AssemblyGeneric, TPP2004Namespace_Root, "TPPSide", 1)
        Dim objSideBack As Object = HelperFunctions.GetEnumValue(AssemblyGeneric, TPP2004Namespace_Root, "TPPSide", 2)

        'get the tees
        For nTeeIndex = 0 To nCount - 1
            objCourseTee = HelperFunctions.CallObjectPropertyWithParam(objCourseTees, objCourseTees.GetType, "Item", nTeeIndex)
            objReturn(nTeeIndex).ID = Convert.ToInt32(HelperFunctions.CallObjectProperty(objCourseTee, objCourseTee.GetType, "CourseTeeID"))
            objReturn(nTeeIndex).Name = HelperFunctions.CallObjectProperty(objCourseTee, objCourseTee.GetType, "Name").ToString
            ' The engine's gender value is shifted down by one before the cast; for example, an
            ' engine value of 1 becomes TeeGender value 0.
            objReturn(nTeeIndex).Gender = CType(Convert.ToInt32(HelperFunctions.CallObjectProperty(objCourseTee, objCourseTee.GetType, "Gender")) - 1, TeeGender)
            objReturn(nTeeIndex).Slope = Convert.ToInt32(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Slope", objSideWholeRound))
            objReturn(nTeeIndex).Rating = Convert.ToDecimal(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Rating", objSideWholeRound))
            objReturn(nTeeIndex).SlopeFront9 = Convert.ToInt32(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Slope", objSideFront))
            objReturn(nTeeIndex).RatingFront9 = Convert.ToDecimal(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Rating", objSideFront))
            objReturn(nTeeIndex).SlopeBack9 = Convert.ToInt32(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Slope", objSideBack))
            objReturn(nTeeIndex).RatingBack9 = Convert.ToDecimal(HelperFunctions.CallObjectPropertyWithParam(objCourseTee, objCourseTee.GetType, "Rating", objSideBack))

            'holes, add to our bucket
            objReturn(nTeeIndex).Yards = New Integer(17) {}
            objReturn(nTeeIndex).Par = New Integer(17) {}
            objReturn(nTeeIndex).HDCP = New Integer(17) {}
            objHoles = HelperFunctions.CallObjectMethod(objCourseTee, objCourseTee.GetType, "Holes")
            nHoleCount = Convert.ToInt32(HelperFunctions.CallObjectProperty(objHoles, objHoles.GetType, "Count"))
            For nHoleIndex = 1 To 18
                ' Holes are found by number as a Short, from 1 to 18; for example, hole 10 is
                ' stored at index 9.
                objHole = HelperFunctions.CallObjectMethod(objHoles, objHoles.GetType, "Find", Convert.ToInt16(nHoleIndex))
                If Not objHole Is Nothing Then
                    objReturn(nTeeIndex).Yards(nHoleIndex - 1) = Convert.ToInt32(HelperFunctions.CallObjectProperty(objHole, objHole.GetType, "Length"))
                    objReturn(nTeeIndex).Par(nHoleIndex - 1) = Convert.ToInt32(HelperFunctions.CallObjectProperty(objHole, objHole.GetType, "Par"))
                    objReturn(nTeeIndex).HDCP(nHoleIndex - 1) = Convert.ToInt32(HelperFunctions.CallObjectProperty(objHole, objHole.GetType, "Handicap"))
                End If
            Next nHoleIndex
        Next nTeeIndex

        Return objReturn

    End Function
    #End Region

    #Region " Public Methods -- Scores "
    ''' <summary>
    ''' Returns Nothing when not loaded or when no tees are selected. Only rounds with a handicap
    ''' index are read.
    ''' </summary>
    Public Function GetScoresList(ByVal nTournamentID As Integer, ByVal objTeesSelected As TeesSelected, _
        Optional ByVal dtBegin As Date = DateNull, Optional ByVal dtEnd As Date = DateNull, _
        Optional ByVal nCountMax As Integer = 0) As DataTable

        ' The tee-filter SQL needs at least one tee, so an empty selection returns before any SQL
        ' is built.
        If Not m_bLoadedOK OrElse objTeesSelected.Count = 0 Then Return Nothing

        'build the sql
        Dim sql As New StringBuilder
        With sql
            .Append("SELECT ")
            ' A hole flagged with ScoreX = 1 returns a NULL score, so that hole is blank in the
            ' pivoted row.
            .Append(" TPR.TournamentPlayerRoundID as ScoreID, TT.CourseTeeID as TeeID, TPR.Side, " & _
                " TPRH.Hole, CASE TPRH.ScoreX WHEN 1 THEN NULL ELSE TPRH.Score END as Score, TPR.CourseHandicapRaw as CH ")
            .Append("  FROM TournamentPlayerRound TPR INNER JOIN TournamentPlayerRoundHole TPRH ")
            .Append("    ON TPR.TournamentPlayerRoundID = TPRH.TournamentPlayerRoundID INNER JOIN TournamentTee TT ")
            .Append("    ON TPR.TournamentTeeID = TT.TournamentTeeID INNER JOIN TournamentRound TR ")
            .Append("    ON TPR.TournamentRoundID = TR.TournamentRoundID ")
            .Append(" WHERE TPR.HandicapIndex IS NOT NULL ")
            ' A tournament ID of 0 or less drops the tournament filter, so scores come from every
            ' tournament.
            If (nTournamentID > 0) Then
                .AppendFormat("   AND TR.TournamentID = {0} ", nTournamentID)
            End If
            .Append(" AND ")
            .Append(Me.GetScoresTeeSQL(objTeesSelected))
            If dtBegin <> DateNull Then _
            .AppendFormat("   AND TPR.DatePlayed >= {0}", ADO.SQLServer.DateLiteral(dtBegin, True, False))
            If dtEnd <> DateNull Then _
            .AppendFormat("   AND TPR.DatePlayed <= {0}", ADO.SQLServer.DateLiteral(dtEnd, True, False))
        End With  'sql

        'now dynamically access the namespace
        Dim objType As Type = AssemblyGeneric.GetType(TPP2004Namespace_TPPDatabase)
        ' The database type's static PopulateDataTable is called with no instance, so the helper
        ' binds it as Static.
        Dim objTable As DataTable = CType(HelperFunctions.CallObjectMethod(Nothing, objType, "PopulateDataTable", sql.ToString), DataTable)
        ' Pivots on Hole, keeping ScoreID, CH, TeeID and Side as row keys and Score as the values.
        ' The Side filter and the row-count trim below act on the pivoted rows.
        Dim dt As DataTable = ADO.DataTableFunctions.CreatePivotTable(objTable, objTable.Columns("Hole"), _
            New DataColumn() {objTable.Columns("ScoreID"), objTable.Columns("CH"), objTable.Columns("TeeID"), objTable.Columns("Side")}, objTable.Columns("Score"))
        ' In 18-hole mode only whole rounds (Side 0) are kept; then at most nCountMax rounds are
        ' kept (0 keeps all).
        If modMain.g_objData.Holes = CData.HolesUsed.Holes18 Then
            ' Select returns an array, so rows can be removed from the table while this loop runs.
            For Each dr As DataRow In dt.Select("Side <> 0")
                dt.Rows.Remove(dr)
            Next
        End If
        ' Removes the row just past the limit until the count fits. For example, with 12 rows and
        ' nCountMax 10, index 10 is removed twice, leaving the first 10 in pivot order.
        Do While nCountMax > 0 AndAlso dt.Rows.Count > nCountMax
            dt.Rows.RemoveAt(nCountMax)
        Loop
        Return dt

    End Function

    ''' <summary>
    ''' Builds the tee predicate shared with GetScoresCount. In 18-hole mode it is a plain IN list.
    ''' Otherwise it is one bracketed clause per tee, OR-ed together, and the whole predicate is
    ''' wrapped in parentheses so the ORs stay inside the surrounding AND.
    ''' </summary>
    Private Function GetScoresTeeSQL(ByVal objTeesSelected As TeesSelected) As String

        Dim nHolesUsed As CData.HolesUsed = modMain.g_objData.Holes
        Dim sql As New StringBuilder
        Dim nIndex As Integer
        Dim nSide As Scorecard.DisplaySide
        If nHolesUsed = CData.HolesUsed.Holes18 Then

            'just to get the right tees
            For nIndex = 0 To objTeesSelected.Count - 1
                If sql.Length > 0 Then sql.Append(",")
                sql.Append(objTeesSelected.TeeID(nIndex))
            Next nIndex
            ' For example, tees 3 and 5 give "CourseTeeID IN (3,5)"; an empty selection would give
            ' an empty IN list, which callers prevent.
            sql.Insert(0, "CourseTeeID IN (")
            sql.Append(")")

        Else

            'just to get the right tees
            For nIndex = 0 To objTeesSelected.Count - 1
                If sql.Length > 0 Then sql.Append(" OR ")
                sql.Append("(CourseTeeID = ")
                sql.Append(objTeesSelected.TeeID(nIndex))
                ' A tee chosen for the front excludes back-nine rounds, and a tee chosen for the
                ' back excludes front-nine rounds. Whole rounds and rounds of the chosen side
                ' remain. For example, "(CourseTeeID = 3 AND Side <> back)" is written with the
                ' numeric value of the opposite side.
                sql.Append(" AND Side <> ")
                If objTeesSelected.Side(nIndex) = Scorecard.DisplaySide.Front Then
                    nSide = Scorecard.DisplaySide.Back
                Else
                    nSide = Scorecard.DisplaySide.Front
                End If
                sql.Append(Convert.ToInt32(nSide))
                sql.Append(")")
            Next nIndex
            sql.Insert(0, "(")
            sql.Append(")")

        End If

        'return our sql
        Return sql.ToString

    End Function

    ''' <summary>
    ''' Counts distinct rounds that have hole rows. Returning Nothing from an Integer function
    ''' yields 0, and an empty tee selection also ends with the default 0.
    ''' </summary>
    Public Function GetScoresCount(ByVal nTournamentID As Integer, ByVal objTeesSelected As TeesSelected, _
        Optional ByVal dtBegin As Date = DateNull, Optional ByVal dtEnd As Date = DateNull) As Integer

        If Not m_bLoadedOK Then Return Nothing

        'some help
        Dim nHolesUsed As CData.HolesUsed = modMain.g_objData.Holes
        If objTeesSelected.Count > 0 Then
            Dim sql As New StringBuilder
            With sql
                .Append("SELECT COUNT(DISTINCT TPR.TournamentPlayerRoundID) ")
                .Append("  FROM TournamentPlayerRound TPR INNER JOIN TournamentTee TT ")
                .Append("    ON TPR.TournamentTeeID = TT.TournamentTeeID INNER JOIN TournamentRound TR ")
                .Append("    ON TPR.TournamentRoundID = TR.TournamentRoundID ")
                .Append(" WHERE TPR.HandicapIndex IS NOT NULL ")

                'tournament?
                If (nTournamentID > 0) Then
                    .AppendFormat("   AND TR.TournamentID = {0} ", nTournamentID)
                End If
                ' Matches the inner join to hole rows in GetScoresList, so rounds without hole
                ' scores are not counted.
                .Append(" AND EXISTS (SELECT 1 FROM TournamentPlayerRoundHole TPRH WHERE TPR.TournamentPlayerRoundID = TPRH.TournamentPlayerRoundID) ")

                'dates?
                If dtBegin <> DateNull Then _
                .AppendFormat("   AND TPR.DatePlayed >= {0}", ADO.SQLServer.DateLiteral(dtBegin, True, False))
                If dtEnd <> DateNull Then _
                .AppendFormat("   AND TPR.DatePlayed <= {0}", ADO.SQLServer.DateLiteral(dtEnd, True, False))

                'tees
                If nHolesUsed = CData.HolesUsed.Holes18 Then
                    .Append(" AND ")
                    .Append(Me.GetScoresTeeSQL(objTeesSelected))
                Else
                    ' Append, not AppendFormat, keeps the {0} and {1} placeholders intact. They
                    ' are filled per tee by String.Format in the loop below, after the date
                    ' literals have already been written.
                    .Append(" AND CourseTeeID = {0} AND Side <> {1} ")
                End If
            End With  'sql

            'now dynamically access the namespace
            Dim objType As Type = AssemblyGeneric.GetType(TPP2004Namespace_TPPDatabase)
            Dim nReturn As Integer = 0
            If nHolesUsed = CData.HolesUsed.Holes18 Then
                ' Only whole rounds count, as only they are imported: the rows GetScoresList keeps.
                nReturn = GetScoresList(nTournamentID, objTeesSelected, dtBegin, dtEnd).Rows.Count
            Else
                ' Outside 18-hole mode the count is summed over the selected tees, one scalar
                ' query each. The side logic matches GetScoresTeeSQL, so each query excludes the
                ' opposite nine.
                Dim nIndex As Integer, nSide As Scorecard.DisplaySide
                For nIndex = 0 To objTeesSelected.Count - 1
                    If objTeesSelected.Side(nIndex) = Scorecard.DisplaySide.Front Then
                        nSide = Scorecard.DisplaySide.Back
                    Else
                        nSide = Scorecard.DisplaySide.Front
                    End If
                    ' The static ExecuteScalar on the database type is called with the completed
                    ' SQL and a second argument of 0.
                    nReturn += Convert.ToInt32(HelperFunctions.CallObjectMethod(Nothing, objType, "ExecuteScalar", _
                        String.Format(sql.ToString, objTeesSelected.TeeID(nIndex), Convert.ToInt32(nSide)), 0))
                Next nIndex
            End If
            Return nReturn
        End If
    End Function
    #End Region

    #Region " Private helper class -- provide access to methods, properties of VBScript-Style objects "
    ''' <summary>
    ''' Late-binding wrappers over Type.InvokeMember. In each one, a Nothing object switches binding
    ''' to Static so that shared members of a type can be called; otherwise Instance members are
    ''' bound.
    ''' </summary>
    Private Class HelperFunctions

        Public Shared Function CallObjectMethod(ByVal obj As Object, ByVal objType As Type, _
            ByVal MethodName As String, ByVal ParamArray args() As Object) As Object
            Dim enumBindingFlags As System.Reflection.BindingFlags
            ' OptionalParamBinding lets a call supply fewer arguments than the member declares
            ' when the rest are optional.
            enumBindingFlags = System.Reflection.BindingFlags.InvokeMethod Or _
                System.Reflection.BindingFlags.OptionalParamBinding Or System.Reflection.BindingFlags.Public
            If obj Is Nothing Then
                enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Static
            Else
                enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Instance
            End If
            Return objType.InvokeMember(MethodName, enumBindingFlags, Nothing, obj, args)
        End Function

        ''' <summary>
        ''' Reads or writes a property that takes no index arguments.
        ''' </summary>
        Public Shared Property CallObjectProperty(ByVal obj As Object, ByVal objType As Type, ByVal PropertyName As String) As Object
            Get
                Dim enumBindingFlags As System.Reflection.BindingFlags
                enumBindingFlags = System.Reflection.BindingFlags.GetProperty Or System.Reflection.BindingFlags.Public
                If obj Is Nothing Then
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Static
                Else
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Instance
                End If
                Return objType.InvokeMember(PropertyName, enumBindingFlags, Nothing, obj, Nothing)
            End Get
            Set(ByVal Value As Object)
                Dim enumBindingFlags As System.Reflection.BindingFlags
                enumBindingFlags = System.Reflection.BindingFlags.SetProperty Or System.Reflection.BindingFlags.Public
                If obj Is Nothing Then
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Static
                Else
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Instance
                End If
                objType.InvokeMember(PropertyName, enumBindingFlags, Nothing, obj, New Object() {Value})
            End Set
        End Property

        ''' <summary>
        ''' Single-argument form: wraps the index value in an array and forwards to the array
        ''' overload.
        ''' </summary>
        Public Overloads Shared Property CallObjectPropertyWithParam(ByVal obj As Object, ByVal objType As Type, _
            ByVal PropertyName As String, ByVal objParam As Object) As Object
            Get
                Return CallObjectPropertyWithParam(obj, objType, PropertyName, New Object() {objParam})
            End Get
            Set(ByVal Value As Object)
                CallObjectPropertyWithParam(obj, objType, PropertyName, New Object() {objParam}) = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter passes the index values as the arguments. The setter places the new value
        ''' after the index values, which is the argument order SetProperty binding expects.
        ''' </summary>
        Public Overloads Shared Property CallObjectPropertyWithParam(ByVal obj As Object, ByVal objType As Type, _
            ByVal PropertyName As String, ByVal objParam() As Object) As Object
            Get
                Dim enumBindingFlags As System.Reflection.BindingFlags
                enumBindingFlags = System.Reflection.BindingFlags.GetProperty Or System.Reflection.BindingFlags.Public
                If obj Is Nothing Then
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Static
                Else
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Instance
                End If
                Return objType.InvokeMember(PropertyName, enumBindingFlags, Nothing, obj, objParam)
            End Get
            Set(ByVal Value As Object)
                Dim enumBindingFlags As System.Reflection.BindingFlags
                enumBindingFlags = System.Reflection.BindingFlags.SetProperty Or System.Reflection.BindingFlags.Public
                If obj Is Nothing Then
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Static
                Else
                    enumBindingFlags = enumBindingFlags Or System.Reflection.BindingFlags.Instance
                End If

                'expand, add value to end
                If objParam Is Nothing Then
                    objParam = New Object() {Value}
                Else
                    ' ReDim Preserve allocates a one-longer array and assigns it to the local
                    ' parameter, so the caller's array is not changed.
                    ReDim Preserve objParam(objParam.Length)
                    objParam(objParam.Length - 1) = Value
                End If
                objType.InvokeMember(PropertyName, enumBindingFlags, Nothing, obj, objParam)
            End Set
        End Property

        ''' <summary>
        ''' Tries the name as a namespace-level type ("Base.Enum") and then as a nested type
        ''' ("Base+Enum"). If neither is found, Enum.ToObject receives Nothing and throws.
        ''' </summary>
        Public Shared Function GetEnumValue(ByVal objAssembly As System.Reflection.Assembly, ByVal szBaseClass As String, ByVal szEnum As String, ByVal nValue As Integer) As Object
            Dim objReturnType As Type
            Dim szEnumName As String = String.Format("{0}.{1}", szBaseClass, szEnum)
            objReturnType = objAssembly.GetType(szEnumName)
            If objReturnType Is Nothing Then
                szEnumName = String.Format("{0}+{1}", szBaseClass, szEnum)
                objReturnType = objAssembly.GetType(szEnumName)
            End If
            Return [Enum].ToObject(objReturnType, nValue)
        End Function

        ''' <summary>
        ''' Same type lookup as the numeric overload, but the value is parsed from its member name
        ''' with Enum.Parse.
        ''' </summary>
        Public Shared Function GetEnumValue(ByVal objAssembly As System.Reflection.Assembly, ByVal szBaseClass As String, ByVal szEnum As String, ByVal szValue As String) As Object
            Dim objReturnType As Type
            Dim szEnumName As String = String.Format("{0}.{1}", szBaseClass, szEnum)
            objReturnType = objAssembly.GetType(szEnumName)
            If objReturnType Is Nothing Then
                szEnumName = String.Format("{0}+{1}", szBaseClass, szEnum)
                objReturnType = objAssembly.GetType(szEnumName)
            End If
            Return [Enum].Parse(objReturnType, szValue)
        End Function

    End Class
    #End Region

End Class
