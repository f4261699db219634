Imports System.IO
Imports System.Reflection
Imports GARMEREX.CALSAVIA.Controls
Imports GARMEREX.Infrastructure.Controls

''' <summary>
''' The data entry jobs (data file, holes, tee, scores, clear all) through the main window, and
''' the rules of CData, ScorecardData and the text boxes they rest on.
''' </summary>
Public Class DataEntryTests

    ''' <summary>
    ''' Caption of the program's own message boxes. The watchdog clicks a button only on windows
    ''' with this caption and cancels every other window. The tests pass it to Answer to reach the
    ''' questions the data entry windows ask.
    ''' </summary>
    Private Const mc_szCaption As String = "GARMEREX Handicap Allocation Utility"

#Region "Helpers"

    ''' <summary>A new data file, remembered as the one the main window opens.</summary>
    Private Shared Function NewRememberedFile() As String
        ' The path is saved in the settings before any WithMain call. The tests then expect
        ' frmMain to show this same path in txtFile and to load its data on start.
        Dim szFile As String = NewDataFile()
        Dim objSettings As New CSettings
        objSettings.DataFile = szFile
        objSettings.Save()
        Return szFile
    End Function

    ''' <summary>
    ''' Shows the main window and runs check on it. Should a check fail with windows left open,
    ''' a watchdog answers their questions (No, else OK) and cancels them, so no test hangs.
    ''' </summary>
    Private Shared Sub WithMain(ByVal check As Action(Of frmMain))
        ' The 5-second interval gives a check time to finish before the watchdog steps in. On each
        ' tick it deals with one window, so nested windows close one per tick. The Using disposes
        ' the timer once the main window has closed, which stops it firing into a later test.
        Using tmrDog As New Timer With {.Interval = 5000}
            AddHandler tmrDog.Tick, Sub()
                                        ' This takes the last visible entry of
                                        ' Application.OpenForms, so a dialog opened over the main
                                        ' window is handled before the main window itself.
                                        Dim frm As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                                        If frm Is Nothing Then Return
                                        ' No is preferred over OK, so the watchdog never answers a
                                        ' yes/no question with Yes. OK covers plain message boxes.
                                        Dim btn As Button = If(Find(Of Button)(frm, "No"), Find(Of Button)(frm, "OK"))
                                        ' Setting DialogResult on a modally shown form closes it.
                                        ' For the main window this ends its ShowDialog call, so
                                        ' the test can finish and report the failed check.
                                        If frm.Text = mc_szCaption AndAlso btn IsNot Nothing Then btn.PerformClick() Else frm.DialogResult = DialogResult.Cancel
                                    End Sub
            tmrDog.Start()
            ' The window is created and disposed inside the action, so each WithMain call gets a
            ' fresh frmMain. The tests rely on this to see saved state after what stands for a
            ' restart.
            RunWhenShown(Of frmMain)(Sub()
                                         Using frm As New frmMain
                                             frm.ShowDialog()
                                         End Using
                                     End Sub, check)
        End Using
    End Sub

    ''' <summary>The first control of type T below ctlParent whose Text is szText (any text when Nothing).</summary>
    Private Shared Function Find(Of T As Control)(ByVal ctlParent As Control, Optional ByVal szText As String = Nothing) As T
        ' FirstOrDefault returns Nothing when no control matches, which the callers test before
        ' clicking. With szText left as Nothing, the first control of type T matches whatever its
        ' text, as used for the single text box of an input dialog.
        Return New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(ctlParent).OfType(Of T)().FirstOrDefault(Function(c) szText Is Nothing OrElse c.Text = szText)
    End Function

    ''' <summary>The text box named szName & nHole inside ctl (ScorecardData or Scorecard).</summary>
    Private Shared Function Box(ByVal ctl As Control, ByVal szName As String, ByVal nHole As Integer) As TextBox
        ' Passing True to Controls.Find searches nested containers too, so "txtPar" with hole 1
        ' finds txtPar1 wherever it sits. Index 0 throws when no box has that name, so the test
        ' fails rather than getting Nothing.
        Return DirectCast(ctl.Controls.Find(szName & nHole, True)(0), TextBox)
    End Function

    ''' <summary>
    ''' Answers the next shown window captioned szTitle that has a button szButton: act (if any)
    ''' fills it in, then the button is clicked.
    ''' </summary>
    Private Shared Sub Answer(ByVal szTitle As String, ByVal szButton As String, Optional ByVal act As Action(Of Form) = Nothing)
        ' The timer must be started before the call that opens the window, because that call
        ' blocks in a modal loop. Ticks still run on the UI thread inside that loop, every 50 ms,
        ' until a matching window turns up.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each frm As Form In Application.OpenForms
                                     Dim btn As Button = Find(Of Button)(frm, szButton)
                                     If frm.Visible AndAlso frm.Text = szTitle AndAlso btn IsNot Nothing Then
                                         ' The timer is disposed before the click so it cannot
                                         ' fire again inside a modal loop the click opens. Each
                                         ' Answer therefore serves exactly one window. For
                                         ' example, with Answer Yes and then Answer OK queued, the
                                         ' Yes/No box has no OK button, so only the Yes timer
                                         ' takes it. The message that follows is then taken by the
                                         ' OK timer.
                                         tmr.Dispose()
                                         If act IsNot Nothing Then act(frm)
                                         btn.PerformClick()
                                         ' Leaving the loop at once also stops the enumeration of
                                         ' OpenForms, which the click may just have changed.
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Raises a key's KeyPress on a text box, as the keyboard does; bHandled tells if it was refused.</summary>
    Private Shared Sub PressKey(ByVal txt As TextBox, ByVal chr As Char, Optional ByRef bHandled As Boolean = False)
        Dim e As New KeyPressEventArgs(chr)
        ' OnKeyPress is protected on Control, so it is reached by reflection. It raises KeyPress
        ' to the handlers attached to the box, and a handler that refuses the character sets
        ' Handled.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(txt, New Object() {e})
        bHandled = e.Handled
    End Sub

#End Region

#Region "Jobs"

    <Fact>
    Public Sub FileButtonCreatesTheChosenFileWhichIsOpenedAgainAtTheNextStart()
        ' The new file goes beside the remembered one. It does not exist yet, and the test later
        ' expects it to have been created by the time the window closes.
        Dim szNew As String = Path.Combine(Path.GetDirectoryName(NewRememberedFile()), "new.hcpalloc")
        WithMain(Sub(frm)
                     ' Answer is queued before the click because the file dialog is modal. The
                     ' dialog's file name box is found by its current text, which the test expects
                     ' to be the remembered file's name.
                     Answer("Select Allocation Data File", "Open", Sub(dlg) Find(Of ComboBox)(dlg, "test.hcpalloc").Text = szNew)
                     frm.cmdFile.PerformClick()
                     Assert.Equal(szNew, frm.txtFile.Text)
                     ' Each row holds 19 values: index 0 is the course handicap and indexes 1 to
                     ' 18 are the hole scores. The saved-data test reads its first value, -2, back
                     ' as CH.
                     AddTeeAndScores(New Integer(,) {{3, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4}})
                 End Sub)
        Assert.True(File.Exists(szNew))
        ' Disposing and dropping the global data object stands for a program restart. The second
        ' window must then rebuild its state from the file named in the settings.
        g_objData.Dispose()
        g_objData = Nothing
        WithMain(Sub(frm)
                     Assert.Equal(szNew, frm.txtFile.Text)
                     Assert.Equal("1", frm.lblScores.Text)
                     Assert.Equal("Yes", frm.lblTees.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub HolesChoiceIsStoredAndTheHA2002ImportIsOfferedForEighteenOnly()
        Dim szFile As String = NewRememberedFile()
        WithMain(Sub(frm)
                     Dim items = frm.cboHoles.Items.Cast(Of GARMEREXListItem)()
                     Assert.Equal({"18 Hole Course", "9/27 Hole Course 9 Hole Side"}, items.Select(Function(i) i.Text))
                     Assert.Equal({"Holes18", "Holes9"}, items.Select(Function(i) i.Key))
                     Assert.True(frm.cmdHA2002.Enabled)
                     ' Picking the 9-hole entry disables the HA2002 import. The test expects the
                     ' choice to reach the file with no explicit save, as the reload after the
                     ' window closes shows.
                     frm.cboHoles.SelectedIndex = 1
                     Assert.False(frm.cmdHA2002.Enabled)
                 End Sub)
        ' The global object is reloaded from disk, which proves the choice was written to the file
        ' and not only held in memory.
        g_objData.Load(szFile)
        Assert.Equal(CData.HolesUsed.Holes9, g_objData.Holes)
        WithMain(Sub(frm)
                     Assert.Equal("Holes9", frm.cboHoles.Value)
                     frm.cboHoles.SelectedIndex = 0
                     Assert.True(frm.cmdHA2002.Enabled)
                 End Sub)
        g_objData.Load(szFile)
        Assert.Equal(CData.HolesUsed.Holes18, g_objData.Holes)
    End Sub

    <Fact>
    Public Sub TeeEntrySuggestsWomensParsNeedsACompleteCardAndSaves()
        Dim szFile As String = NewRememberedFile()
        WithMain(Sub(frmM)
                     RunWhenShown(Of frmAddTees)(Sub() frmM.cmdTee.PerformClick(),
                        Sub(frm)
                            Dim btnOK As Button = Find(Of Button)(frm, "OK")
                            Box(frm.sdData, "txtPar", 1).Text = "4"
                            Find(Of Button)(frm, "Clear Scorecard").PerformClick()
                            Assert.Equal("", Box(frm.sdData, "txtPar", 1).Text)
                            frm.txtName.Text = "Red"
                            ' The gender is set before any yards are typed, so the suggested pars
                            ' use the women's lengths.
                            frm.cboGender.Value = "Female"
                            Assert.False(btnOK.Enabled)
                            For nHole As Integer = 1 To 18
                                Box(frm.sdData, "txtYards", nHole).Text = If(nHole = 1, "450", "300")
                            Next
                            ' With yards typed but no pars yet, OK stays off. Pars are suggested
                            ' on validation, not on each text change, so ValidateChildren is what
                            ' fills them in and enables OK.
                            Assert.False(btnOK.Enabled)
                            frm.ValidateChildren()
                            ' 450 yards is a par 5 for women (a par 4 for men).
                            Assert.Equal("5", Box(frm.sdData, "txtPar", 1).Text)
                            Assert.True(btnOK.Enabled)
                            For nHole As Integer = 1 To 18
                                ' 19 - nHole gives 18 on hole 1 down to 1 on hole 18, so each
                                ' stroke index appears once.
                                Box(frm.sdData, "txtHCP", nHole).Text = (19 - nHole).ToString()
                            Next
                            ' Hole 2 now repeats hole 1's 18, which makes the card incomplete.
                            ' Setting it back to 17 restores the permutation.
                            Box(frm.sdData, "txtHCP", 2).Text = "18"
                            Assert.False(btnOK.Enabled)
                            Box(frm.sdData, "txtHCP", 2).Text = "17"
                            Assert.True(btnOK.Enabled)
                            btnOK.PerformClick()
                        End Sub)
                     Assert.Equal("Yes", frmM.lblTees.Text)
                 End Sub)
        g_objData.Load(szFile)
        Assert.Equal("Red", g_objData.TeeName)
        Assert.Equal(TeeGender.Female, g_objData.TeeGender)
        Dim dr As DataRow = g_objData.TeeHoleGet(1)
        Assert.Equal(New Object() {5, 450, 18}, New Object() {dr("Par"), dr("Yards"), dr("HCP")})
        ' A new tee window is expected to start from the saved tee gender.
        Using frm As New frmAddTees
            Assert.Equal(ScorecardData.ScorecardGender.Female, frm.sdData.Gender)
        End Using
    End Sub

    <Fact>
    Public Sub ScoreEntryAddsCompleteCardsWithPlusHandicapAndXAndAsksToSaveOnClose()
        Dim szFile As String = NewRememberedFile()
        ' The first dimension has length 0, so no score rows are passed, each row having 19
        ' columns. The score count therefore starts at zero.
        AddTeeAndScores(New Integer(-1, 18) {})
        WithMain(Sub(frmM)
                     RunWhenShown(Of frmAddScores)(Sub() frmM.cmdScores.PerformClick(),
                        Sub(frm)
                            Dim btnAdd As Button = Find(Of Button)(frm, "Add")
                            ' A leading plus marks a plus handicap. The grid and the file are
                            ' expected to hold +2 as -2.
                            frm.txtCH.Text = "+2"
                            For nHole As Integer = 1 To 18
                                Box(frm.scCard, "txtGross", nHole).Text = If(nHole = 18, "1", "4")
                            Next
                            ' The box keeps only the X. The card then reports ScoreNull for index
                            ' 17, which is hole 18, and the file later holds hole 18 as null.
                            Box(frm.scCard, "txtGross", 18).Text = "1X"
                            Assert.Equal("X", Box(frm.scCard, "txtGross", 18).Text)
                            Assert.Equal(CData.ScoreNull, frm.scCard.Scores(17))
                            Box(frm.scCard, "txtGross", 17).Text = "12"
                            ' Enter in a gross box adds the complete card. The CH box is then
                            ' emptied and Add is disabled until a new card is entered.
                            PressKey(Box(frm.scCard, "txtGross", 17), ControlChars.Cr)
                            Assert.Equal(1, g_objData.ScoresCount())
                            Assert.Equal(-2, frm.grdScore(1, 0))
                            Assert.Equal("", frm.txtCH.Text)
                            Assert.False(btnAdd.Enabled)
                            ' An incomplete card: Enter adds nothing, Clear empties it.
                            frm.txtCH.Text = "12"
                            Box(frm.scCard, "txtGross", 1).Text = "5"
                            ' Only hole 1 is filled, so the card is incomplete and Enter leaves
                            ' the count at 1.
                            PressKey(Box(frm.scCard, "txtGross", 1), ControlChars.Cr)
                            Assert.Equal(1, g_objData.ScoresCount())
                            Find(Of Button)(frm, "Clear Card").PerformClick()
                            Assert.Equal("", frm.txtCH.Text & Box(frm.scCard, "txtGross", 1).Text)
                            ' Closing with an unsaved card asks; Yes on an incomplete one refuses it and stays.
                            frm.txtCH.Text = "7"
                            Box(frm.scCard, "txtGross", 1).Text = "5"
                            ' Two answers are queued: Yes to save the unsaved card, then OK for
                            ' the refusal that follows, because the card is incomplete. The window
                            ' therefore stays open.
                            Answer(mc_szCaption, "Yes")
                            Answer(mc_szCaption, "OK")
                            frm.Close()
                            Assert.True(frm.Visible)
                            For nHole As Integer = 2 To 18
                                Box(frm.scCard, "txtGross", nHole).Text = "5"
                            Next
                            ' The card is now complete, so Yes saves it as the second score before
                            ' the window closes.
                            Answer(mc_szCaption, "Yes")
                            Find(Of Button)(frm, "Close").PerformClick()
                        End Sub)
                     Assert.Equal("2", frmM.lblScores.Text)
                 End Sub)
        g_objData.Load(szFile)
        Dim dr As DataRow = g_objData.Scores().Rows(0)
        Assert.Equal(New Object() {-2, 4, 12}, New Object() {dr("CH"), dr("Hole1"), dr("Hole17")})
        Assert.True(dr.IsNull("Hole18"))
        Assert.Equal(7, g_objData.Scores().Rows(1)("CH"))
    End Sub

    <Fact>
    Public Sub AutoScoreAddsCardsAroundParFourWithoutATeeAndDeletesAskAndAreSaved()
        Dim szFile As String = NewRememberedFile()
        WithMain(Sub(frmM)
                     RunWhenShown(Of frmAddScores)(Sub() frmM.cmdScores.PerformClick(),
                        Sub(frm)
                            ' What Ctrl+right-click on the button panel does.
                            frm.cmdScores.Visible = True
                            ' The input dialog's only text box receives 30, the number of cards to
                            ' generate, before OK is clicked.
                            Answer(mc_szCaption, "OK", Sub(dlg) Find(Of TextBox)(dlg).Text = "30")
                            frm.cmdScores.PerformClick()
                            ' The grid shows one row more than there are cards: 30 cards give 31
                            ' rows, and an empty grid still has 1 row.
                            Assert.Equal(31, frm.grdScore.Rows.Count)
                            For Each dr As DataRow In g_objData.Scores().Rows
                                For nHole As Integer = 1 To 18
                                    Assert.InRange(CInt(dr("Hole" & nHole)), 2, 7)
                                Next
                            Next
                            Answer(mc_szCaption, "No")
                            ' Declining the delete question leaves all 30 cards. The Yes that
                            ' follows removes one, leaving 29.
                            frm.cmdDeleteSelected.PerformClick()
                            Answer(mc_szCaption, "Yes")
                            frm.cmdDeleteSelected.PerformClick()
                            Assert.Equal(29, g_objData.ScoresCount())
                            ' A separate CData reading the same file also finds 29 scores, so a
                            ' deletion is written to disk at once.
                            Using objData As New CData(szFile)
                                Assert.Equal(29, objData.ScoresCount())
                            End Using
                            Answer(mc_szCaption, "Yes")
                            frm.cmdDeleteAll.PerformClick()
                            Assert.Equal(1, frm.grdScore.Rows.Count)
                        End Sub)
                 End Sub)
        g_objData.Load(szFile)
        Assert.Equal(0, g_objData.ScoresCount())
    End Sub

    <Fact>
    Public Sub ClearAllDataAsksAndClearsOnYesOnly()
        Dim szFile As String = NewRememberedFile()
        AddTeeAndScores(New Integer(,) {{3, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4, 4}})
        ' The 9-hole mode is saved first, so the clear can be seen resetting the holes choice to
        ' Holes18.
        g_objData.Holes = CData.HolesUsed.Holes9
        g_objData.Update()
        WithMain(Sub(frm)
                     Answer(mc_szCaption, "No")
                     frm.cmdClear.PerformClick()
                     Assert.Equal("1", frm.lblScores.Text)
                     Answer(mc_szCaption, "Yes")
                     frm.cmdClear.PerformClick()
                     Assert.Equal({"0", "No", "Holes18"}, {frm.lblScores.Text, frm.lblTees.Text, frm.cboHoles.Value})
                 End Sub)
        ' Clearing all data is expected to remove the data file itself.
        Assert.False(File.Exists(szFile))
    End Sub

#End Region

#Region "CData rules"

    <Fact>
    Public Sub ScoresAddOrEditMatchesPositiveIDsAndStoresTheSentinelsAsNull()
        NewDataFile()
        Dim dr As DataRow = g_objData.ScoresAddOrEdit(5, 10, {4, 5})
        ' A positive ID that is already present edits the same row. In the second call, CHNull,
        ' ScoreNull and -1 are all stored as nulls for CH, Hole1 and Hole2, while 6 lands in
        ' Hole3.
        Assert.Same(dr, g_objData.ScoresAddOrEdit(5, CData.CHNull, {CData.ScoreNull, -1, 6}))
        Dim dr0 As DataRow = g_objData.ScoresAddOrEdit(0, 3, {4})
        ' ID 0 adds a new row on every call and is stored as a null ID. The file thus ends with
        ' three rows.
        Assert.NotSame(dr0, g_objData.ScoresAddOrEdit(0, 3, {4}))
        Assert.Equal(3, g_objData.ScoresCount())
        Assert.Equal({True, True, True, False}, {dr.IsNull("CH"), dr.IsNull("Hole1"), dr.IsNull("Hole2"), dr.IsNull("Hole3")})
        Assert.Equal(New Object() {5, 6}, New Object() {dr("ID"), dr("Hole3")})
        Assert.True(dr0.IsNull("ID"))
    End Sub

    <Fact>
    Public Sub ScoresUniqueCHCountsEachCHAndLeavesOutNulls()
        NewDataFile()
        ' ScoresUniqueCH returns Nothing when there are no scores at all, and an empty result when
        ' every CH is null.
        Assert.Null(g_objData.ScoresUniqueCH())
        g_objData.ScoresAddOrEdit(0, CData.CHNull, {4})
        Assert.Empty(g_objData.ScoresUniqueCH())
        For Each nCH As Integer In {5, 8, 5, 0}
            g_objData.ScoresAddOrEdit(0, nCH, {4})
        Next
        ' Entering 5, 8, 5 and 0 yields the pairs (0,1), (5,2) and (8,1): each distinct CH appears
        ' once with its count, in rising order, and the null CH is left out.
        Assert.Equal({New CData.ScoresCH(0, 1), New CData.ScoresCH(5, 2), New CData.ScoresCH(8, 1)}, g_objData.ScoresUniqueCH())
    End Sub

    <Fact>
    Public Sub TeeHoleAddOrEditIsKeyedOnTheHoleAndHolesDefaultsToEighteen()
        NewDataFile()
        Assert.Equal(CData.HolesUsed.Holes18, g_objData.Holes)
        g_objData.TeeHoleAddOrEdit(3, 4, 7, 350)
        ' The arguments run hole, par, stroke index, yards. Hole 3 entered again edits its row
        ' rather than adding one, so par 5, index 1 and 480 yards replace the first values.
        g_objData.TeeHoleAddOrEdit(3, 5, 1, 480)
        Assert.Equal(1, g_objData.TeeHoles().Rows.Count)
        Dim dr As DataRow = g_objData.TeeHoleGet(3)
        Assert.Equal(New Object() {5, 1, 480}, New Object() {dr("Par"), dr("HCP"), dr("Yards")})
        g_objData.Holes = CData.HolesUsed.Holes9
        g_objData.Clear()
        Assert.Equal(CData.HolesUsed.Holes18, g_objData.Holes)
    End Sub

    <Fact>
    Public Sub SavedDataIsReadBackWholeByANewObjectAndByLoadingTheSameFile()
        Dim szFile As String = NewDataFile()
        AddTeeAndScores(New Integer(,) {{-2, 3, 4, 5, 4, 3, 4, 5, 4, 3, 4, 5, 4, 3, 4, 5, 4, 3, 4}})
        g_objData.ScoresAddOrEdit(7, CData.CHNull, {CData.ScoreNull, 6})
        g_objData.GroupAAdd(4)
        g_objData.GroupBAdd(20)
        ' Given 4.25 for GroupA, 0 for GroupB and -0.5 for Value, the read-back below holds 4.25
        ' and -0.5 as decimals and GroupB as null.
        g_objData.ResultsAdd(1, 4.25, 0, -0.5, 3, 5, 6)
        g_objData.Holes = CData.HolesUsed.Holes9
        g_objData.Update()
        Dim szSaved As String = File.ReadAllText(szFile)
        g_objData.Load(szFile)
        ' Loading must leave the file byte for byte as it was written.
        Assert.Equal(szSaved, File.ReadAllText(szFile))
        Using objData As New CData(szFile)
            Assert.Equal(szSaved, File.ReadAllText(szFile))
            Assert.Equal(CData.HolesUsed.Holes9, objData.Holes)
            Assert.Equal({"White", "18", "2"}, {objData.TeeName, objData.TeeHoles().Rows.Count.ToString(), objData.ScoresCount().ToString()})
            Assert.Equal(-2, objData.Scores().Rows(0)("CH"))
            Assert.True(objData.Scores().Rows(1).IsNull("Hole1"))
            Assert.Equal(New Object() {4, 20}, New Object() {objData.GroupA().Rows(0)("CH"), objData.GroupB().Rows(0)("CH")})
            Dim dr As DataRow = objData.Results().Rows(0)
            Assert.Equal(New Object() {4.25D, -0.5D}, New Object() {dr("GroupA"), dr("Value")})
            Assert.True(dr.IsNull("GroupB"))
        End Using
        ' A damaged file is read as empty and left as it is.
        File.WriteAllText(szFile, szSaved.Substring(0, 300))
        g_objData.Load(szFile)
        Assert.Equal(0, g_objData.ScoresCount())
        Assert.Equal(szSaved.Substring(0, 300), File.ReadAllText(szFile))
    End Sub

#End Region

#Region "Control rules"

    <Fact>
    Public Sub ScorecardDataRowsAreCompleteWhenFullOrEmptyAndStrokeIndexesMustNotRepeat()
        Using sd As New ScorecardData With {.Holes = ScorecardData.ScorecardHoles.Holes9}
            Assert.True(sd.CardCompleted())
            ' Eight pars for a 9-hole card leave it incomplete, while nine make it complete. A
            ' single yardage is likewise incomplete.
            sd.Par = {4, 4, 4, 4, 4, 4, 4, 4}
            Assert.False(sd.CardCompletedPar())
            sd.Par = {4, 4, 4, 4, 4, 4, 4, 4, 3}
            Assert.True(sd.CardCompletedPar())
            sd.Yards = {400}
            Assert.False(sd.CardCompletedYards())
            sd.Yards = Nothing
            ' Stroke index 8 appears twice, which fails both the index check and the whole-card
            ' check. The permutation on the next assignment passes.
            sd.HCP = {1, 2, 3, 4, 5, 6, 7, 8, 8}
            Assert.False(sd.CardCompletedHCP())
            Assert.False(sd.CardCompleted())
            sd.HCP = {9, 2, 3, 4, 5, 6, 7, 8, 1}
            Assert.True(sd.CardCompleted())
            ' Boxes hidden for 9 holes keep 18-hole values, which take no part in the check.
            sd.Holes = ScorecardData.ScorecardHoles.Holes18
            sd.HCP = Enumerable.Range(1, 18).Reverse().ToArray()
            sd.Holes = ScorecardData.ScorecardHoles.Holes9
            ' After the 18-hole assignment, boxes 1 to 18 hold 18 down to 1. This assignment
            ' overwrites boxes 1 to 9 with 1 to 9, leaving boxes 10 to 18 holding 9 down to 1.
            ' Those would repeat every index if they counted, yet the check passes.
            sd.HCP = Enumerable.Range(1, 9).ToArray()
            Assert.True(sd.CardCompletedHCP())
        End Using
    End Sub

    ''' <summary>
    ''' The cases mark the boundaries: a men's par 5 starts at 471 yards, and a women's par 4 starts
    ''' at 211 yards and par 6 at 591.
    ''' </summary>
    <Theory>
    <InlineData(ScorecardData.ScorecardGender.Male, 250, 3)>
    <InlineData(ScorecardData.ScorecardGender.Male, 470, 4)>
    <InlineData(ScorecardData.ScorecardGender.Male, 471, 5)>
    <InlineData(ScorecardData.ScorecardGender.Male, 691, 6)>
    <InlineData(ScorecardData.ScorecardGender.Female, 210, 3)>
    <InlineData(ScorecardData.ScorecardGender.Female, 211, 4)>
    <InlineData(ScorecardData.ScorecardGender.Female, 590, 5)>
    <InlineData(ScorecardData.ScorecardGender.Female, 591, 6)>
    Public Sub ParIsSuggestedFromYardsByGender(ByVal nGender As ScorecardData.ScorecardGender, ByVal nYards As Integer, ByVal nPar As Integer)
        ' The card sits on a shown form so that ValidateChildren raises its boxes' validation,
        ' which is where the par is filled in.
        Using frm As New Form, sd As New ScorecardData With {.Gender = nGender}
            frm.Controls.Add(sd)
            frm.Show()
            Box(sd, "txtYards", 2).Text = nYards.ToString()
            frm.ValidateChildren()
            Assert.Equal(nPar.ToString(), Box(sd, "txtPar", 2).Text)
        End Using
    End Sub

    <Theory>
    <InlineData("7"c, False, "47")>
    <InlineData("a"c, True, "4")>
    <InlineData("."c, True, "4")>
    <InlineData("-"c, True, "4")>
    Public Sub NumericBoxesTakeDigitsOnly(ByVal chr As Char, ByVal bRefused As Boolean, ByVal szPasted As String)
        Using sd As New ScorecardData
            Dim txt As TextBox = Box(sd, "txtYards", 1)
            Dim bHandled As Boolean
            txt.Text = "4"
            PressKey(txt, chr, bHandled)
            Assert.Equal(bRefused, bHandled)
            ' Setting Text directly, as a paste does, also drops non-digits: "4" followed by "a"
            ' leaves "4", while "4" followed by "7" gives "47".
            txt.Text = "4" & chr
            Assert.Equal(szPasted, txt.Text)
        End Using
    End Sub

#End Region

End Class
