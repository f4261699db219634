Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

''' <summary>
''' Import from the Tournament Pairing Program: the stand-in's DLLs in the tests' folder read
''' a TPP.db made here (once per run), and the registry value names that folder.
''' </summary>
Public Class TPPImportTests

    ' Tournament 1 (18 holes): whole rounds 1-3 on the men's tees White (1) and Black (2), a front
    ' nine 4, round 5 without an index, round 6 on the women's tee. Tournament 2 (nines): front 7,
    ' backs 8 and 9, whole round 10. CH = round ID; X on round 1 hole 3 and round 7 hole 2.
    Private Const mc_szData As String = "
INSERT INTO Tournament VALUES (1, 'Medal'), (2, 'Nines');
INSERT INTO Course VALUES (1, 'Birch', 'North');
INSERT INTO TournamentCourse VALUES (1, 1, 1), (2, 2, 1);
INSERT INTO CourseTee VALUES (1, 1, 'White', 1, 70.1, 125, 35.0, 123, 35.1, 127),
  (2, 1, 'Black', 1, 72.9, 134, 36.4, 132, 36.5, 136), (3, 1, 'Red', 2, 71.5, 122, 35.7, 120, 35.8, 124);
WITH RECURSIVE N(H) AS (SELECT 1 UNION ALL SELECT H + 1 FROM N WHERE H < 18)
INSERT INTO CourseHole SELECT CourseTeeID, H, 300 + H, 4, H FROM CourseTee, N;
INSERT INTO TournamentTee VALUES (1, 1, 1), (2, 1, 2), (3, 1, 3), (4, 2, 1), (5, 2, 2);
INSERT INTO TournamentRound VALUES (1, 1, 1), (2, 2, 1);
CREATE TEMP TABLE R (ID, Rnd, Tee, S, HI, Scores, X);
INSERT INTO R VALUES (1, 1, 1, 0, 5, '454545454545454545', 3), (2, 1, 1, 0, 9, '555555555555555555', 0),
  (3, 1, 2, 0, 2, '444444444444444444', 0), (4, 1, 1, 1, 14, '565656565', 0), (5, 1, 1, 0, NULL, '555555555555555555', 0),
  (6, 1, 3, 0, 12, '666666666666666666', 0), (7, 2, 4, 1, 8, '454545454', 2), (8, 2, 4, 2, 8, '545454545', 0),
  (9, 2, 5, 2, 3, '444444444', 0), (10, 2, 4, 0, 6, '343434343434343434', 0);
INSERT INTO TournamentPlayerRound SELECT ID, Rnd, Tee, 'P' || ID, S, HI, ID, date('now', '-5 days') FROM R;
WITH RECURSIVE N(H) AS (SELECT 1 UNION ALL SELECT H + 1 FROM N WHERE H < 18)
INSERT INTO TournamentPlayerRoundHole SELECT ID, H, CAST(substr(Scores, H, 1) AS INTEGER), H = X FROM R INNER JOIN N ON H <= length(Scores);"
    ''' <summary>
    ''' Set only after the whole script has run, so the database is built at most once per test run;
    ''' if the script throws, this stays False and the next call deletes and rebuilds the file.
    ''' Being Shared, it depends on the tests not running in parallel.
    ''' </summary>
    Private Shared m_bMade As Boolean

    ''' <summary>A new data file in the given mode, and an interface loaded from the test database.</summary>
    Private Shared Function Connect(ByVal eHoles As CData.HolesUsed) As CTPPInterface
        ' Each call starts from a fresh, empty data file in its own temp folder, so scores
        ' imported by one test never appear in another.
        NewDataFile()
        g_objData.Holes = eHoles
        Dim szDir As String = Path.GetDirectoryName(GetType(TPPImportTests).Assembly.Location)
        If Not m_bMade Then
            ' Deleting first means the fixed IDs in the inserts go into an empty database rather
            ' than one left by an earlier run.
            File.Delete(Path.Combine(szDir, "TPP.db"))
            Using cn As New SqliteConnection("Data Source=" & Path.Combine(szDir, "TPP.db")), cmd As SqliteCommand = cn.CreateCommand()
                cn.Open()
                ' The schema script and the rows are joined into one text and run by one command,
                ' so the tables exist before the inserts that follow them.
                cmd.CommandText = File.ReadAllText(Path.Combine(szDir, "../../../../stubs/TPP/TPP.sql")) & mc_szData
                cmd.ExecuteNonQuery()
            End Using
            m_bMade = True
        End If
        ' The interface finds the database folder through this value, so it is written before
        ' CreateInstance; writing under LocalMachine needs rights to that hive.
        Using objKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ELDETIA\Tournament Pairing Program\Settings")
            objKey.SetValue("DataPathInstall", szDir)
        End Using
        ' The caller owns the returned interface and disposes it.
        Return CTPPInterface.CreateInstance()
    End Function

    ''' <summary>
    ''' Drives the real windows: the main window's TPP button opens the tournament picker and then
    ''' the import window, and the Idle handler answers both. For 9 holes the expected IDs show that
    ''' round 10, played whole, becomes front 10 and back -10, while the back nines 8 and 9 come in
    ''' as -8 and -9. Tee 2 is Black, whose slope is 134 for the whole round and 136 on the back.
    ''' </summary>
    <Theory>
    <InlineData(18, 0, 2, 134, "1,2,3", 1, 3)>
    <InlineData(9, 1, 4, 136, "-10,-9,-8,7,10", 7, 2)>
    Public Sub MainWindowImportsTheChosenTournamentWithTheShownCount(ByVal nHoles As Integer, ByVal nTournament As Integer, ByVal nTeeRows As Integer,
                                                                      ByVal nSlope As Integer, ByVal szIDs As String, ByVal nXID As Integer, ByVal nXHole As Integer)
        ' Only the database and the registry value are needed here, so the interface is disposed
        ' at once.
        Connect(CType(nHoles, CData.HolesUsed)).Dispose()
        g_objData.Update()
        Dim objSettings As New CSettings
        ' The saved settings name the data file that Connect just made.
        objSettings.DataFile = Path.Combine(g_szAppPath, "test.hcpalloc")
        objSettings.Save()
        Dim objDone As New List(Of Form)
        Dim szShown As String = Nothing, nRows As Integer
        ' Picks the tournament, notes what the import window shows, and presses OK in each
        Dim onIdle As EventHandler = Sub(sender, e)
                                         For Each frm As Form In Application.OpenForms
                                             ' Idle keeps firing while a dialog stays open, so a
                                             ' form already answered is skipped until OK has
                                             ' closed it.
                                             If Not frm.Visible OrElse objDone.Contains(frm) Then Continue For
                                             If TypeOf frm Is frmImportTPPTournaments Then
                                                 ' nTournament is a position in the list, not a
                                                 ' tournament ID.
                                                 DirectCast(frm, frmImportTPPTournaments).lstTournament.SelectedIndex = nTournament
                                             ElseIf TypeOf frm Is frmImportTPP Then
                                                 szShown = DirectCast(frm, frmImportTPP).lblScoreCount.Text
                                                 nRows = DirectCast(frm, frmImportTPP).grdTee.Rows.Count - 1
                                             Else
                                                 Continue For
                                             End If
                                             objDone.Add(frm)
                                             Click(frm, "OK")
                                             ' Only one form is handled per idle pass; the next
                                             ' dialog is handled on a later pass.
                                             Return
                                         Next
                                     End Sub
        ' This handler is added before RunWhenShown adds its own. The dialogs opened by the click
        ' run their own message loops, which raise Idle, so this handler answers them while the
        ' click is still running.
        AddHandler Application.Idle, onIdle
        Try
            RunWhenShown(Of frmMain)(Sub()
                                         Using frm As New frmMain
                                             frm.ShowDialog()
                                         End Using
                                     End Sub,
                                     Sub(frm)
                                         frm.cmdTPP.PerformClick()
                                         Assert.Equal(szIDs.Split(","c).Length.ToString(), frm.lblScores.Text)
                                     End Sub)
        Finally
            ' The handler is removed even on failure, so it cannot act on the forms of later
            ' tests.
            RemoveHandler Application.Idle, onIdle
        End Try

        ' For 9 holes, each of the two tees gives a front row and a back row, 2 × 2 = 4.
        Assert.Equal(nTeeRows, nRows)
        Assert.Equal(szIDs.Split(","c).Length.ToString(), szShown)
        Assert.Equal(szIDs, String.Join(",", g_objData.Scores().Rows.Cast(Of DataRow)().Select(Function(dr) CInt(dr("ID"))).OrderBy(Function(n) n)))
        Assert.Equal(2, g_objData.TeeExternalID)
        Assert.Equal(nSlope, g_objData.TeeSlope)
        ' Round 1 has its X on hole 3 and round 7 on hole 2; both rounds start with a 4.
        Dim drX As DataRow = g_objData.Scores().Select("ID = " & nXID)(0)
        Assert.True(drX.IsNull("Hole" & nXHole))
        Assert.Equal(4, CInt(drX("Hole1")))
    End Sub

    ''' <summary>
    ''' Calls the private GetScoresTeeSQL through reflection. For 18 holes the side in each key is
    ''' ignored. For 9 holes, a tee picked for side 1 excludes rows marked side 2, and the reverse,
    ''' so whole rounds (side 0) stay in.
    ''' </summary>
    <Theory>
    <InlineData(18, "1-0,2-0", "CourseTeeID IN (1,2)")>
    <InlineData(9, "1-1,2-2", "((CourseTeeID = 1 AND Side <> 2) OR (CourseTeeID = 2 AND Side <> 1))")>
    Public Sub TeeSQLNamesTheTeesAndFor9HolesLeavesOutTheOtherSide(ByVal nHoles As Integer, ByVal szTees As String, ByVal szSQL As String)
        Using objTPP As CTPPInterface = Connect(CType(nHoles, CData.HolesUsed))
            Dim objMethod As MethodInfo = GetType(CTPPInterface).GetMethod("GetScoresTeeSQL", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.Equal(szSQL, objMethod.Invoke(objTPP, New Object() {Tees(szTees)}))
        End Using
    End Sub

    ''' <summary>
    ''' For 9 holes in tournament 2, the keys are course tee and side. Tee 1 front counts rounds 7
    ''' and 10, tee 1 back counts 8 and 10, tee 2 back counts 9, and tee 2 front counts none: 2 + 2
    ''' + 1 + 0 = 5. For 18 holes, tournament 1 counts rounds 1 to 3, because 4 is a nine, 5 has no
    ''' index and 6 is on the Red tee.
    ''' </summary>
    <Theory>
    <InlineData(18, 1, "1-0,2-0", 3)>
    <InlineData(9, 2, "1-1,1-2,2-1,2-2", 5)>
    Public Sub ScoresCountTakesWholeRoundsFor18HolesAndSumsEachTeeSideFor9(ByVal nHoles As Integer, ByVal nTournament As Integer, ByVal szTees As String, ByVal nCount As Integer)
        Using objTPP As CTPPInterface = Connect(CType(nHoles, CData.HolesUsed))
            Assert.Equal(nCount, objTPP.GetScoresCount(nTournament, Tees(szTees)))
        End Using
    End Sub

    ''' <summary>
    ''' Round 10 is a whole round, so it is listed once with Side 0, although the 9-hole count
    ''' counts it twice. X holes and holes outside a nine come back as null, so ToString gives an
    ''' empty string. An empty tee selection gives Nothing rather than an empty table.
    ''' </summary>
    <Fact>
    Public Sub ScoresListPivotsHolesIntoScore1To18WithXAsNull()
        Using objTPP As CTPPInterface = Connect(CData.HolesUsed.Holes9)
            Dim dt As DataTable = objTPP.GetScoresList(2, Tees("1-1,1-2,2-1,2-2"))
            Assert.Equal("7,8,9,10", String.Join(",", dt.Rows.Cast(Of DataRow)().Select(Function(dr) dr("ScoreID")).OrderBy(Function(o) CInt(o))))
            Assert.True(Enumerable.Range(1, 18).All(Function(n) dt.Columns.Contains("Score" & n)))
            Dim dr7 As DataRow = dt.Select("ScoreID = 7")(0), dr10 As DataRow = dt.Select("ScoreID = 10")(0)
            Assert.Equal({"7", "1", "1", "4", "", "4", ""}, {dr7("CH"), dr7("TeeID"), dr7("Side"), dr7("Score1"), dr7("Score2"), dr7("Score9"), dr7("Score10")}.Select(Function(o) o.ToString()))
            Assert.Equal({"0", "3", "4", "4"}, {dr10("Side"), dr10("Score1"), dr10("Score10"), dr10("Score18")}.Select(Function(o) o.ToString()))
            Assert.Null(objTPP.GetScoresList(2, New TeesSelected))
        End Using
    End Sub

    ''' <summary>
    ''' A limit of 0 keeps all three whole rounds and a limit of 2 stops at two. A limit of 5 is
    ''' more than the three rounds that match, so three come back. Every row has Side 0.
    ''' </summary>
    <Theory>
    <InlineData(0, 3)>
    <InlineData(2, 2)>
    <InlineData(5, 3)>
    Public Sub ScoresListKeepsWholeRoundsFor18HolesUpToTheLimit(ByVal nCountMax As Integer, ByVal nRows As Integer)
        Using objTPP As CTPPInterface = Connect(CData.HolesUsed.Holes18)
            Dim dt As DataTable = objTPP.GetScoresList(1, Tees("1-0,2-0"), Nothing, Nothing, nCountMax)
            Assert.Equal(nRows, dt.Rows.Count)
            Assert.All(dt.Rows.Cast(Of DataRow)(), Sub(dr) Assert.Equal(0, CInt(dr("Side"))))
        End Using
    End Sub

End Class
