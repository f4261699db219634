Imports System.IO
Imports System.Text

''' <summary>
''' Import from the GARMEREX Handicap Program: the stand-in reads GHP2005/2004/2003.xml from
''' the folder in GHP_DATA, which each test writes.
''' </summary>
Public Class GHPImportTests

    ' Course 10: men's tees 1 Blue and 2 White, women's tee 3 Red; 18 holes of par 4, 300 + hole yards,
    ' stroke index = hole. Round n is played on 20 - n March: 1 whole on Blue without a score on hole 12,
    ' 2 back nine on Blue, 3 whole on White without an index, 4 front nine on White, 5 whole on Red,
    ' 6 whole on Blue with a plus index, 7 whole on Blue without a score on hole 10. Listed oldest first.
    Private Shared ReadOnly m_szRounds() As String = {
        "7 1 0 12.0 131 444444444.44444444", "6 1 0 -2.0 131 555555555555555555", "5 3 0 9.0 128 666666666666666666",
        "4 2 1 13.7 122 345634563", "3 2 0 999 124 444455556666777788", "2 1 2 8.0 133 567856785", "1 1 0 10.0 131 34563456345.745674"}

    ''' <summary>Writes the data above as GHP{version}.xml for each version given ("2005,2004") to a new folder named in GHP_DATA.</summary>
    Private Shared Sub WriteData(ByVal szVersions As String)
        Dim sb As New StringBuilder("<GHP>")
        For Each szTee As String In {"1 Blue Male 131 129 133", "2 White Male 124 122 126", "3 Red Female 128 126 130"}
            Dim v() As String = szTee.Split(" "c)
            sb.AppendFormat("<Tee ID='{0}' CourseID='10' CourseClubID='1' CourseName='North' CourseClubName='Pine Hills' Name='{1}' Gender='{2}' Rating18='72' Slope18='{3}' RatingFront9='36' SlopeFront9='{4}' RatingBack9='36' SlopeBack9='{5}' />", v)
            For nHole As Integer = 1 To 18
                sb.AppendFormat("<Hole TeeID='{0}' Hole='{1}' Par='4' Yards='{2}' Handicap='{1}' />", v(0), nHole, 300 + nHole)
            Next
        Next
        For Each szRound As String In m_szRounds
            Dim v() As String = szRound.Split(" "c)
            sb.AppendFormat("<Score ScoreID='{0}' PlayerID='1' DatePlayed='2026-03-{1}T00:00:00' TeeID='{2}' Side='{3}' IndexAtTime='{4}' Slope='{5}'", v(0), 20 - CInt(v(0)), v(1), v(2), v(3), v(4))
            For nHole As Integer = 1 To v(5).Length
                If v(5)(nHole - 1) <> "."c Then sb.AppendFormat(" Score{0}='{1}'", nHole, v(5)(nHole - 1))
            Next
            sb.Append(" />")
        Next
        Dim szDir As String = Path.Combine(g_szAppPath, "ghp")
        Directory.CreateDirectory(szDir)
        For Each szVersion As String In szVersions.Split(","c).Where(Function(s) s <> "")
            File.WriteAllText(Path.Combine(szDir, "GHP" & szVersion & ".xml"), sb.ToString() & "</GHP>")
        Next
        Environment.SetEnvironmentVariable("GHP_DATA", szDir)
    End Sub

    ''' <summary>A new data file in the given mode and the interface to the one version written.</summary>
    Private Shared Function Connect(ByVal szVersion As String, ByVal nHoles As Integer) As CGHPInterface
        NewDataFile()
        g_objData.Holes = CType(nHoles, CData.HolesUsed)
        WriteData(szVersion)
        Return CGHPInterface.Load()
    End Function

    Private Shared Function IDs(ByVal dt As DataTable, ByVal szColumn As String) As String
        Return String.Join(",", dt.Rows.Cast(Of DataRow)().Select(Function(dr) CInt(dr(szColumn))).OrderBy(Function(n) n))
    End Function

    <Theory>
    <InlineData(18, 2, "1,3,6,7", 131, 301, 1, 12)>
    <InlineData(9, 4, "-7,-6,-3,-2,-1,1,3,4,6,7", 133, 310, -1, 3)>
    Public Sub MainWindowImportsTheSelectedTeesScores(ByVal nHoles As Integer, ByVal nTeeRows As Integer, ByVal szIDs As String, ByVal nSlope As Integer,
                                                      ByVal nYards1 As Integer, ByVal nNoScoreID As Integer, ByVal nNoScoreHole As Integer)
        Connect("2005", nHoles).Dispose()
        g_objData.Update()
        Dim objSettings As New CSettings With {.DataFile = Path.Combine(g_szAppPath, "test.hcpalloc")}
        objSettings.Save()
        Dim szShown As String = Nothing, nRows As Integer = -1
        ' Takes every score, notes what the import window shows and presses OK
        Dim onIdle As EventHandler = Sub(sender, e)
                                         Dim frm As frmImportGHP = Application.OpenForms.OfType(Of frmImportGHP)().FirstOrDefault()
                                         If frm Is Nothing OrElse Not frm.Visible OrElse nRows >= 0 Then Return
                                         nRows = frm.grdTee.Rows.Selected.Count
                                         frm.rbCount.Checked = True
                                         szShown = frm.lblScoreCount.Text
                                         Click(frm, "OK")
                                     End Sub
        AddHandler Application.Idle, onIdle
        Try
            RunWhenShown(Of frmMain)(Sub()
                                         Using frm As New frmMain
                                             frm.ShowDialog()
                                         End Using
                                     End Sub,
                                     Sub(frm)
                                         frm.cmdGHP.PerformClick()
                                         Assert.Equal(szIDs.Split(","c).Length.ToString(), frm.lblScores.Text)
                                         Assert.Equal("Yes", frm.lblTees.Text)
                                     End Sub)
        Finally
            RemoveHandler Application.Idle, onIdle
        End Try

        Assert.Equal(nTeeRows, nRows)
        Assert.Equal(szIDs.Split(","c).Length.ToString(), szShown)
        Assert.Equal(szIDs, IDs(g_objData.Scores(), "ID"))
        Assert.Equal(1, g_objData.TeeExternalID)
        Assert.Equal(nSlope, g_objData.TeeSlope)
        Assert.Equal(nHoles, g_objData.TeeHoles().Rows.Count)
        Assert.Equal(nYards1, CInt(g_objData.TeeHoles().Select("Hole = 1")(0)("Yards")))
        Dim dr As DataRow = g_objData.Scores().Select("ID = " & nNoScoreID)(0)
        Assert.True(dr.IsNull("Hole" & nNoScoreHole))
        Assert.Equal(12, CInt(dr("CH")))
        Assert.True(g_objData.Scores().Select("ID = 3")(0).IsNull("CH"))
    End Sub

    <Fact>
    Public Sub AHandicapProgramWithoutTeesGivesNoCourses()
        NewDataFile()
        WriteData("")
        File.WriteAllText(Path.Combine(Environment.GetEnvironmentVariable("GHP_DATA"), "GHP2005.xml"), "<GHP />")
        Using frm As New frmImportGHP
            Assert.False(frm.LoadedOK())
        End Using
    End Sub

    <Fact>
    Public Sub F1WithoutAHelpObjectIsLeftUnhandled()
        NewDataFile()
        WriteData("2005")
        g_objHelp = Nothing
        Try
            Using frm As New frmImportGHP
                Dim e As New HelpEventArgs(Point.Empty)
                GetType(Control).GetMethod("OnHelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {e})
                Assert.False(e.Handled)
            End Using
        Finally
            g_objHelp = New CContextSensitiveHelp
        End Try
    End Sub

    <Theory>
    <InlineData("2004", -1, CGHPInterface.GHPType.GHP2004)>
    <InlineData("2003", -1, CGHPInterface.GHPType.GHP2003)>
    <InlineData("", -1, CGHPInterface.GHPType.GHPUnknown)>
    <InlineData("2005,2004,2003", 2, CGHPInterface.GHPType.GHP2003)>
    <InlineData("2005,2004", -2, CGHPInterface.GHPType.GHPUnknown)>
    Public Sub LoadTakesTheOnlyVersionOrAsksForOneNewestFirst(ByVal szVersions As String, ByVal nPick As Integer, ByVal eVersion As CGHPInterface.GHPType)
        NewDataFile()
        WriteData(szVersions)
        Dim objGHP As CGHPInterface = Nothing
        If nPick = -1 Then
            objGHP = CGHPInterface.Load()
        Else
            ' The dialog lists the versions written, newest first; -2 closes it (Cancel)
            RunWhenShown(Of frmGHPVersion)(Sub() objGHP = CGHPInterface.Load(),
                                           Sub(frm)
                                               Dim szItems = frm.cboVersion.Items.Cast(Of Object)().Select(Function(o) frm.cboVersion.GetItemText(o).Substring(26))
                                               Assert.Equal(szVersions, String.Join(",", szItems))
                                               If nPick >= 0 Then frm.cboVersion.SelectedIndex = nPick : frm.DialogResult = DialogResult.OK
                                           End Sub)
        End If
        If eVersion = CGHPInterface.GHPType.GHPUnknown Then
            Assert.Null(objGHP)
        Else
            Assert.Equal(eVersion, objGHP.GHPVersion)
            Assert.True(objGHP.LoadedOK)
            objGHP.Dispose()
        End If
    End Sub

    ' ScoresRemoveNonMatching: newest first up to the count, whole rounds only for 18 holes, the
    ' selected sides for 9 holes where a whole round counts once per selected side. The count and
    ' the scores come from the same rows for every version and selection.
    <Theory>
    <InlineData("2005", 18, "1-0,2-0", 0, "", "1,3,6,7", 4)>
    <InlineData("2005", 18, "1-0,2-0", 2, "", "1,3", 2)>
    <InlineData("2004", 18, "1-0,2-0", 2, "", "1", 1)>
    <InlineData("2005", 9, "1-1,2-1", 0, "", "1,3,4,6,7", 5)>
    <InlineData("2004", 9, "1-1,1-2,2-1,2-2", 4, "", "1,2,3", 5)>
    <InlineData("2004", 9, "1-1,2-1", 0, "2026-03-16", "1,3,4", 3)>
    Public Sub ScoreCountMatchesTheScoresImported(ByVal szVersion As String, ByVal nHoles As Integer, ByVal szTees As String, ByVal nCountMax As Integer,
                                                 ByVal szFrom As String, ByVal szIDs As String, ByVal nCount As Integer)
        Using objGHP As CGHPInterface = Connect(szVersion, nHoles)
            Dim objTees As TeesSelected = Tees(szTees)
            Dim dt As DataTable
            If szFrom = "" Then
                Assert.Equal(nCount, objGHP.GetHBHScoreCount(objTees, CGHPInterface.EOGender.Male, nCountMax))
                dt = objGHP.GetHBHScores(objTees, CGHPInterface.EOGender.Male, nCountMax)
            Else
                Assert.Equal(nCount, objGHP.GetHBHScoreCount(objTees, CGHPInterface.EOGender.Male, CDate(szFrom), New Date))
                dt = objGHP.GetHBHScores(objTees, CGHPInterface.EOGender.Male, CDate(szFrom), New Date)
            End If
            Assert.Equal(szIDs, IDs(dt, "ScoreID"))
        End Using
    End Sub

    ' Scores2004BuildDataTable: the side comes from the first hole of each nine (round 7 lacks hole 10,
    ' so it counts as a front nine), a back nine's holes are moved to Score1-9; CalculateCH gives the
    ' course handicap from index and slope, none for index 999.
    <Theory>
    <InlineData("2004", "0,2,0,1,0,1", "567856785", "12,9,,15,-2,14")>
    <InlineData("2005", "0,2,0,1,0,0", "567856785", "12,9,,15,-2,14")>
    Public Sub ScoresHaveTheirSideHolesAndCourseHandicap(ByVal szVersion As String, ByVal szSides As String, ByVal szBack As String, ByVal szCH As String)
        Using objGHP As CGHPInterface = Connect(szVersion, 9)
            Dim dt As DataTable = objGHP.GetHBHScores(Tees("1-1,1-2,2-1,2-2"), CGHPInterface.EOGender.Male, 0)
            Dim drs() As DataRow = dt.Select("", "ScoreID")
            Assert.Equal(szSides, String.Join(",", drs.Select(Function(dr) dr("Side"))))
            Assert.Equal(szCH, String.Join(",", drs.Select(Function(dr) dr("CH"))))
            Assert.Equal(szBack, String.Concat(Enumerable.Range(1, 9).Select(Function(n) drs(1)("Score" & n))))
            Assert.True(drs(1).IsNull("Score10"))
        End Using
    End Sub

    <Fact>
    Public Sub TheBackHalfOfASplitRoundIsFoundAgainByItsNegativeID()
        NewDataFile()
        g_objData.ScoresAddOrEdit(5, 10, {4, 4, 4, 4, 4, 4, 4, 4, 4})
        g_objData.ScoresAddOrEdit(-5, 10, {5, 5, 5, 5, 5, 5, 5, 5, 5})
        g_objData.ScoresAddOrEdit(-5, 11, {6, 6, 6, 6, 6, 6, 6, 6, 6})
        Assert.Equal("-5,5", IDs(g_objData.Scores(), "ID"))
        Assert.Equal(6, CInt(g_objData.Scores().Select("ID = -5")(0)("Hole1")))
    End Sub

End Class
