Imports System.IO

Public Class CalculateTests

    Private Const mc_szMessage As String = "GARMEREX Handicap Allocation Utility"

    ' One card per course handicap, 4 on every hole.
    Private Shared Function Cards(ParamArray aCH() As Integer) As Integer(,)
        ' VB array bounds are inclusive, so each card has 19 columns: column 0 is the course
        ' handicap and columns 1-18 are the hole scores, the layout AddTeeAndScores gets in every
        ' test here.
        Dim nCards(aCH.Length - 1, 18) As Integer
        For n As Integer = 0 To aCH.Length - 1
            nCards(n, 0) = aCH(n)
            For nHole As Integer = 1 To 18
                nCards(n, nHole) = 4
            Next
        Next
        Return nCards
    End Function

    ' Two cards, C.H. 0 scoring 4 and C.H. 18 scoring 4 + d, so that the holes of szOrder (hardest first) get
    ' falling regression values; then the regression runs on nHoles holes.
    Private Shared Sub RegressionByDifficulty(ByVal nHoles As Integer, ByVal szOrder As String)
        NewDataFile()
        Dim aOrder() As Integer = Ints(szOrder)
        ' Card 0 keeps its default course handicap of 0. Holes missing from szOrder stay 0 on both
        ' cards, which is what a 9-hole run leaves on holes 10-18.
        Dim nCards(1, 18) As Integer
        nCards(1, 0) = 18
        For n As Integer = 0 To aOrder.Length - 1
            nCards(0, aOrder(n)) = 4
            ' The gap over card 0 falls from the order's length down to 1: with 18 holes the
            ' hardest hole scores 22 against 4 and the easiest scores 5 against 4.
            nCards(1, aOrder(n)) = 4 + aOrder.Length - n
        Next
        AddTeeAndScores(nCards)
        g_objData.Holes = CType(nHoles, CData.HolesUsed)
        CCalculate.CalculateRegression()
    End Sub

    Private Shared Function Ints(ByVal szList As String) As Integer()
        Return szList.Split(","c).Select(Function(s) CInt(s)).ToArray()
    End Function

    ' A column of the stored results, in hole order.
    Private Shared Function Results(ByVal szColumn As String) As Integer()
        Return g_objData.Results().Select("", "Hole").Select(Function(r) CInt(r(szColumn))).ToArray()
    End Function

    ' The data file remembered as the current one, so that frmMain opens it.
    Private Shared Sub Remember(ByVal szFile As String)
        Dim objSettings As New CSettings
        objSettings.DataFile = szFile
        objSettings.Save()
    End Sub

    ' Runs act once on the first visible open form that matches, from a timer, so inside the modal loop that shows
    ' it; after 10 s without one, the modal forms are closed so that the test fails instead of hanging.
    Private Shared Sub OnShown(ByVal bMatch As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 50}
        Dim nTicks As Integer
        AddHandler tmr.Tick,
            Sub(sender, e)
                nTicks += 1
                ' The first match in Application.OpenForms order is taken, and 200 ticks of 50 ms
                ' make the 10 s limit.
                Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso bMatch(f))
                If frm Is Nothing AndAlso nTicks < 200 Then Return
                ' The timer is disposed before act runs. A modal window opened by act keeps
                ' Windows Forms timers ticking in its own loop, and without this act could run a
                ' second time.
                tmr.Dispose()
                If frm IsNot Nothing Then
                    act(frm)
                Else
                    ' Closing the modal forms lets their ShowDialog calls return, so the test
                    ' reaches its assertions and fails there rather than waiting forever.
                    For Each frmModal As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        frmModal.Close()
                    Next
                End If
            End Sub
        tmr.Start()
    End Sub

    ' Answers the program's next message boxes in turn with the given buttons.
    Private Shared Sub Answer(ByVal frmDone As Form, ParamArray aButtons() As String)
        ' Message boxes are told from the program's other forms only by their caption.
        OnShown(Function(f) f.Text = mc_szMessage AndAlso f IsNot frmDone,
            Sub(f)
                ' The next answer is set up before this click, so it is already waiting if the
                ' click leads to another box before Click returns. Passing f as frmDone keeps this
                ' box from being matched again while it is still open.
                If aButtons.Length > 1 Then Answer(f, aButtons.Skip(1).ToArray())
                Click(f, aButtons(0))
            End Sub)
    End Sub

    <Fact>
    Public Sub RegressionButtonCalculatesAndOpensTheResults()
        Dim szFile As String = NewDataFile()
        AddTeeAndScores(New Integer(,) {{0, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4}, {10, 6, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 7}})
        Remember(szFile)
        Dim aSeen As New List(Of Object)

        RunWhenShown(Of frmMain)(Sub() Application.Run(New frmMain),
            Sub(frm)
                ' The results handler is set before the button is pressed, since the results
                ' window can open modally inside PerformClick.
                OnShown(Function(f) TypeOf f Is frmResults,
                    Sub(f)
                        Dim frmR As frmResults = DirectCast(f, frmResults)
                        ' Grid rows 1-9 are the nine's holes (grdBack row 9 is hole 18). In these
                        ' regression results, column 3 is the value times 100 and column 4 is the
                        ' rank.
                        aSeen.AddRange({frmR.grdFront(1, 3), frmR.grdFront(2, 3), frmR.grdBack(9, 0), frmR.grdBack(9, 3), frmR.grdBack(9, 4), frmR.grdFront.Cols(1).Visible, frmR.cmdApply.Visible})
                        frmR.Close()
                    End Sub)
                frm.cmdCalcRegression.PerformClick()
                Assert.True(frm.grpDisplay.Enabled)
            End Sub)

        ' (2 * 60 - 10 * 10) / (2 * 100 - 10 ^ 2) = 0.2 on hole 1, 0.1 on holes 2-17, 0.3 on hole 18 (the hardest)
        Assert.Equal(New Object() {20.0, 10.0, 18, 30.0, 1, False, True}, aSeen.ToArray())
        Assert.True(g_objData.ResultsRegression())
    End Sub

    <Fact>
    Public Sub MethodWindowShowsGroupStatsAndSetsUpCustomGroups()
        Dim szFile As String = NewDataFile()
        ' Handicap -2 is a plus handicap and is listed as "+2"; 20 is put in group B before the
        ' window opens.
        AddTeeAndScores(Cards(-2, 1, 4, 8, 9, 20, 22, 28))
        g_objData.GroupBAdd(20)
        Dim aSeen As New List(Of String)

        RunWhenShown(Of frmELDETIAMethod)(Sub() Call New frmELDETIAMethod().ShowDialog(),
            Sub(frm)
                ' The four low handicaps -2, 1, 4 and 8 average 11 / 4 = 2.75, shown as 2.8, and
                ' the three high ones 20, 22 and 28 average 23.3.
                Assert.Equal({"4", "2.8", "3", "23.3"}, {frm.lblCountLow.Text, frm.lblCHLow.Text, frm.lblCountHigh.Text, frm.lblCHHigh.Text})
                Assert.False(frm.cmdSetupLow.Enabled)
                ' These indexes pick the hand-built groups, as the new counts show: group B holds
                ' only 20, and group A is still empty.
                frm.cboMethodHigh.SelectedIndex = 1
                frm.cboMethodLow.SelectedIndex = 2
                Assert.Equal({"0", "NH", "1", "20.0"}, {frm.lblCountLow.Text, frm.lblCHLow.Text, frm.lblCountHigh.Text, frm.lblCHHigh.Text})
                Assert.True(frm.cmdSetupLow.Enabled)

                OnShown(Function(f) TypeOf f Is frmELDETIAMethodCustom,
                    Sub(f)
                        Dim gs As GARMEREX.Infrastructure.Controls.Grid.GARMEREXSelection = DirectCast(f, frmELDETIAMethodCustom).gsCH
                        aSeen.Add(String.Join(" ", gs.Available.Select(Function(i) i(0))) & "|" & gs.Selected.Count)
                        ' OK with nothing chosen brings up a message box, which is answered OK,
                        ' and leaves DialogResult at None.
                        Answer(Nothing, "OK")
                        Click(f, "OK")
                        aSeen.Add(f.DialogResult.ToString())
                        ' Selecting the rows whose second column reads "+2" or "1" and moving them
                        ' across puts handicaps -2 and 1 in group A, and lblScores then counts
                        ' their two scores.
                        For Each lvi As ListViewItem In gs.Controls.OfType(Of ListView)().First().Items
                            lvi.Selected = (lvi.SubItems(1).Text = "+2" OrElse lvi.SubItems(1).Text = "1")
                        Next
                        Click(gs, ">")
                        aSeen.Add(DirectCast(f, frmELDETIAMethodCustom).lblScores.Text)
                        Click(f, "OK")
                    End Sub)
                frm.cmdSetupLow.PerformClick()
                ' The values -2 and 1 average -0.5, which the label writes as a plus handicap,
                ' +0.5.
                Assert.Equal({"2", "+0.5"}, {frm.lblCountLow.Text, frm.lblCHLow.Text})
            End Sub)

        ' The other group's 20 is left out; OK with nothing selected is refused.
        Assert.Equal({"+2 1 4 8 9 22 28|0", "None", "2"}, aSeen)
        ' A second CData read from the file shows that group A was written to disk and not only
        ' kept in g_objData.
        Using objData As New CData(szFile)
            Assert.Equal({-2, 1}, objData.GroupA().Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("CH"))).OrderBy(Function(n) n))
        End Using
    End Sub

    <Fact>
    Public Sub MethodOKRefusesEmptyGroupsAsksUnder200AndShowsTheResults()
        Dim szFile As String = NewDataFile()
        Dim nCards(3, 18) As Integer
        For nCard As Integer = 0 To 3
            ' Card n has course handicap 2, 6, 20 or 24 and scores 4 + n on every hole, so the two
            ' low cards and the two high cards differ by 2 strokes a hole.
            nCards(nCard, 0) = {2, 6, 20, 24}(nCard)
            For nHole As Integer = 1 To 18
                nCards(nCard, nHole) = 4 + nCard
            Next
        Next
        AddTeeAndScores(nCards)
        Remember(szFile)
        Dim aSeen As New List(Of Object)

        RunWhenShown(Of frmMain)(Sub() Application.Run(New frmMain),
            Sub(frm)
                OnShown(Function(f) TypeOf f Is frmELDETIAMethod,
                    Sub(f)
                        Dim frmM As frmELDETIAMethod = DirectCast(f, frmELDETIAMethod)
                        frmM.cboMethodLow.SelectedIndex = 2
                        Answer(Nothing, "OK")
                        Click(f, "OK")
                        frmM.cboMethodLow.SelectedIndex = 0
                        frmM.cboMethodHigh.SelectedIndex = 1
                        Answer(Nothing, "Yes", "OK")
                        Click(f, "OK")
                        frmM.cboMethodHigh.SelectedIndex = 0
                        ' Answering No leaves the window open with DialogResult None and no
                        ' results stored, as the first two values in aSeen show.
                        Answer(Nothing, "No")
                        Click(f, "OK")
                        aSeen.AddRange({f.DialogResult, g_objData.ResultsExist()})
                        Answer(Nothing, "Yes", "Yes")
                        Click(f, "OK")
                    End Sub)
                OnShown(Function(f) TypeOf f Is frmResults,
                    Sub(f)
                        Dim frmR As frmResults = DirectCast(f, frmResults)
                        ' In these results columns 1 and 2 of a row hold the low and high
                        ' averages, 4.5 and 6.5, and the front grid's column 1 is shown, unlike
                        ' after a regression.
                        aSeen.AddRange({frmR.grdFront(1, 1), frmR.grdFront(1, 2), frmR.grdFront(1, 3), frmR.grdBack(1, 4), frmR.grdFront.Cols(1).Visible})
                        frmR.Close()
                    End Sub)
                frm.cmdCalcELDETIA.PerformClick()
            End Sub)

        ' Low 4 and 5 average 4.5, high 6 and 7 average 6.5 on every hole; the ties rank by hole number.
        Assert.Equal(New Object() {DialogResult.None, False, 4.5, 6.5, 2.0, 10, True}, aSeen.ToArray())
    End Sub

    <Fact>
    Public Sub DisplayResultsShowsBothNinesAndApplyOddSavesAtOnce()
        RegressionByDifficulty(18, "12,4,15,1,18,9,10,7,3,14,2,16,5,11,8,13,6,17")
        Dim szFile As String = Path.Combine(g_szAppPath, "test.hcpalloc")
        Remember(szFile)
        Dim aSeen As New List(Of Object)

        RunWhenShown(Of frmMain)(Sub() Application.Run(New frmMain),
            Sub(frm)
                OnShown(Function(f) TypeOf f Is frmResults,
                    Sub(f)
                        Dim frmR As frmResults = DirectCast(f, frmResults)
                        ' Column 5 holds n17b11 and column 6 holds n17b12. Applying the odd
                        ' strokes takes hole 1 from 3 to 4 and from 7 to 8, and hole 12 (back row
                        ' 3) from 2 to 1, and the button then offers the other nine.
                        aSeen.AddRange({frmR.grdFront(1, 5), frmR.grdFront(1, 6), frmR.grdBack(3, 5), frmR.cmdApply.Text})
                        frmR.cmdApply.PerformClick()
                        aSeen.AddRange({frmR.grdFront(1, 5), frmR.grdFront(1, 6), frmR.grdBack(3, 5), frmR.cmdApply.Text})
                        frmR.Close()
                    End Sub)
                frm.cmdDisplay.PerformClick()
            End Sub)

        Assert.Equal(New Object() {3, 7, 2, "Apply Odd Strokes to Back Nine", 4, 8, 1, "Apply Odd Strokes to Front Nine"}, aSeen.ToArray())
        Using objData As New CData(szFile)
            ' The applied values are already in the file once the window closes, with no separate
            ' save step.
            Assert.Equal({4, 8}, {CInt(objData.Results().Select("Hole = 1")(0)("n17b11")), CInt(objData.Results().Select("Hole = 1")(0)("n17b12"))})
        End Using
    End Sub

    <Fact>
    Public Sub NineHoleResultsShowTheFrontNineOnlyInANarrowerWindow()
        RegressionByDifficulty(9, "3,1,4,5,9,2,6,8,7")

        RunWhenShown(Of frmResults)(Sub() Call New frmResults().ShowDialog(),
            Sub(frm)
                Assert.False(frm.cmdApply.Visible)
                Assert.True(frm.ClientSize.Width <= frm.grdBack.Left)
                Assert.True(frm.grdFront.Bottom <= frm.ClientSize.Height - 36)
                ' Hole 9 is fifth in szOrder, so it is allocated 5.
                Assert.Equal({9, 5}, {CInt(frm.grdFront(9, 0)), CInt(frm.grdFront(9, 5))})
            End Sub)
    End Sub

    <Theory>
    <InlineData(18, "12,4,15,1,18,9,10,7,3,14,2,16,5,11,8,13,6,17", "3,11,9,1,13,17,7,15,5,8,14,2,16,10,4,12,18,6")>
    <InlineData(9, "3,1,4,5,9,2,6,8,7", "2,6,1,3,4,7,9,8,5")>
    Public Sub AllocationTakesOddFrontAndEvenBackByDifficulty(ByVal nHoles As Integer, ByVal szOrder As String, ByVal szHDCP As String)
        RegressionByDifficulty(nHoles, szOrder)

        ' Front holes take the odd allocations and back holes the even ones, each nine in order of
        ' difficulty. With 18 holes, the front's hardest (hole 4) gets 1 and the back's hardest
        ' (hole 12) gets 2, even though hole 12 is the hardest overall. With 9 holes the
        ' allocations simply run 1-9 by difficulty.
        Assert.Equal(Ints(szHDCP), Results("n17b11"))
        ' Rank 1 is the hardest hole, the first one in szOrder.
        Assert.Equal(Enumerable.Range(1, nHoles).Select(Function(n) Array.IndexOf(Ints(szOrder), n) + 1), Results("Rank"))
    End Sub

    <Theory>
    <InlineData(18, "1,10,9,18,2,11,3,12,4,13,5,14,6,15,7,16,8,17", "5,1,3,9,11,13,15,17,7,6,2,4,10,12,14,16,18,8")>
    <InlineData(18, "1,11,2,12,3,13,4,14,5,15,6,16,7,17,8,18,9,10", "5,1,3,7,9,11,13,15,17,18,2,4,6,8,10,12,14,16")>
    <InlineData(9, "1,9,2,3,4,5,6,7,8", "3,1,2,5,6,7,8,9,4")>
    Public Sub EndHolesMoveOffTheLowestAllocations(ByVal nHoles As Integer, ByVal szOrder As String, ByVal szHDCP As String)
        RegressionByDifficulty(nHoles, szOrder)

        Dim a17b2() As Integer = Results("n17b12")
        ' n17b12 uses the same set of values as n17b11 but keeps holes 1, 9, 10 and 18 above 4
        ' (above 2 on nine holes). In the first case those four, which are also the hardest, get
        ' 5, 6, 7 and 8 instead of 1-4, and holes 2 and 11 move up to 1 and 2.
        Assert.Equal(Ints(szHDCP), a17b2)
        Assert.Equal(Results("n17b11").OrderBy(Function(n) n), a17b2.OrderBy(Function(n) n))
        Assert.All({1, 9, 10, 18}.Where(Function(n) n <= nHoles), Sub(n) Assert.True(a17b2(n - 1) > If(nHoles = 9, 2, 4)))
    End Sub

    <Fact>
    Public Sub RegressionIsTheSlopeTimes100And9999WhenAllScoresShareOneHandicap()
        NewDataFile()
        ' Card 0's 999 on hole 2 is what gives that hole the one-handicap case named by the test.
        AddTeeAndScores(New Integer(,) {{0, 4, 999, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4}, {10, 6, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5}})

        CCalculate.CalculateRegression()

        Dim aValues() As Decimal = g_objData.Results().Select("", "Hole").Select(Function(r) CDec(r("Value"))).ToArray()
        ' Holes 1 and 3 give (6 - 4) / 10 and (5 - 4) / 10, shown as 20 and 10, and 9999 ranks as
        ' the hardest hole.
        Assert.Equal({20D, 9999D, 10D}, aValues.Take(3))
        Assert.Equal({2, 1, 3}, Results("Rank").Take(3))
    End Sub

    <Fact>
    Public Sub TiesRankByHoleNumber()
        NewDataFile()
        AddTeeAndScores(New Integer(,) {{0, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4}, {18, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5}})

        CCalculate.CalculateRegression()

        ' Every hole gains 1 stroke over 18 handicap strokes, so all values tie and the ranks
        ' follow hole number.
        Assert.Equal(Enumerable.Range(1, 18), Results("Rank"))
    End Sub

    <Fact>
    Public Sub Low25PercentCutsOffAtTheQuarterHandicapWithItsTies()
        NewDataFile()
        AddTeeAndScores(Cards(12, 5, 2, 5, 9, 5, 15, 20))

        ' 8 scores: the handicap at index 8 \ 4 = 2 of 2, 5, 5, 5, ... is 5, and all three 5s are in.
        Assert.Equal(4, CCalculate.ELDETIALowCount(CCalculate.ELDETIAManualLowMethod.Method25))
        ' The four average (2 + 5 + 5 + 5) / 4 = 4.25, which is expected as 4.3.
        Assert.Equal(4.3D, CCalculate.ELDETIALowCHAverage(CCalculate.ELDETIAManualLowMethod.Method25))
    End Sub

    <Theory>
    <InlineData(TeeGender.Male, 1, 3)>
    <InlineData(TeeGender.Female, 3, 4)>
    Public Sub WomenHaveTheirOwnGroupLimits(ByVal nGender As TeeGender, ByVal nLow As Integer, ByVal nHigh As Integer)
        NewDataFile()
        AddTeeAndScores(Cards(8, 9, 14, 15, 19, 20, 26, 28, 29, 40, 41))
        ' Only the tee's gender differs between the two cases, yet the same eleven handicaps give
        ' different low and high counts.
        g_objData.TeeAddOrEdit("Red", 0, nGender, 113)

        Assert.Equal(nLow, CCalculate.ELDETIALowCount(CCalculate.ELDETIAManualLowMethod.Method8))
        Assert.Equal(nHigh, CCalculate.ELDETIAHighCount(CCalculate.ELDETIAManualHighMethod.Method15))
    End Sub

    <Fact>
    Public Sub AnEmptyCustomGroupSelectsNoScores()
        NewDataFile()
        AddTeeAndScores(Cards(4, 9, 9, 20))
        g_objData.GroupBAdd(9)
        g_objData.GroupBAdd(20)

        ' Group B names handicaps, not cards, so its 9 covers both cards with that handicap: 9, 9
        ' and 20 make three scores. Empty group A counts 0 and averages 999.
        Assert.Equal(0, CCalculate.ELDETIALowCount(CCalculate.ELDETIAManualLowMethod.MethodCustom))
        Assert.Equal(999D, CCalculate.ELDETIALowCHAverage(CCalculate.ELDETIAManualLowMethod.MethodCustom))
        Assert.Equal(3, CCalculate.ELDETIAHighCount(CCalculate.ELDETIAManualHighMethod.MethodCustom))
    End Sub

    <Fact>
    Public Sub ApplyOddMovesOddAllocationsUpAndEvenDownAndSaves()
        Dim szFile As String = NewDataFile()
        ' The last two arguments come back as n17b11 and n17b12 of holes 1 and 2.
        g_objData.ResultsAdd(1, 0, 0, 1, 1, 3, 6)
        g_objData.ResultsAdd(2, 0, 0, 1, 2, 6, 3)

        g_objData.ResultsApplyOdd()

        ' In n17b11 the odd 3 goes up to 4 and the even 6 down to 5, while n17b12's 6 and 3 become
        ' 7 and 2. The file holds the new value as an element straight after the call.
        Assert.Equal({4, 5}, Results("n17b11"))
        Assert.Equal({7, 2}, Results("n17b12"))
        Assert.Contains("<n17b11>5</n17b11>", File.ReadAllText(szFile))
    End Sub

End Class
