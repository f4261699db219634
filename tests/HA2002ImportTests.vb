Imports System.IO
Imports Mono.Data.Sqlite

Public Class HA2002ImportTests

    ''' <summary>
    ''' Title the file dialog must carry before Answer clicks a button in it.
    ''' </summary>
    Private Const mc_szDialog As String = "Select Handicap Allocation 2002.2A Data File"
    ''' <summary>
    ''' Title of the message box Answer waits for when the import finds no GARMEREX.SDB beside
    ''' HA.MDB.
    ''' </summary>
    Private Const mc_szMessage As String = "GARMEREX Handicap Allocation Utility"

    ' An old data file (one card) remembered as the current one, so frmMain opens it.
    Private Shared Function OldDataFile() As String
        ' The single card has CH 10, so a later count of 1 and a CH of 10 show the old data is
        ' still there.
        Dim szFile As String = NewDataFile()
        AddTeeAndScores(New Integer(,) {{10, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5, 5}})
        Dim objSettings As New CSettings
        ' Saving the path as DataFile makes frmMain load this file when it starts.
        objSettings.DataFile = szFile
        objSettings.Save()
        Return szFile
    End Function

    ' HA.MDB (an SQLite file, as the stand-in reads it) in its own folder, with GARMEREX.SDB beside it when asked.
    Private Shared Function NewHAFile(ByVal bWorkgroup As Boolean) As String
        ' The "ha" folder holds nothing but the HA file, and possibly GARMEREX.SDB, so the
        ' dialog's file list has something in it.
        Dim szDir As String = Path.Combine(g_szAppPath, "ha")
        Directory.CreateDirectory(szDir)
        Dim szFile As String = Path.Combine(szDir, "HA.MDB")
        ' The column list is CH followed by Hole1 to Hole18, which is 19 integer columns before
        ' ExternalScoreID and Group.
        Dim szHoles As String = "CH INTEGER"
        For n As Integer = 1 To 18
            szHoles &= ", Hole" & n & " INTEGER"
        Next
        ' Card builds one VALUES tuple: the CH text, eighteen 5s, then szRest with its two values,
        ' giving 21 values for the 21 columns. For example, Card("4", "101, 'A'") gives (4, 5,
        ' ..., 5, 101, 'A').
        Dim Card = Function(szCH As String, szRest As String) "(" & szCH & String.Concat(Enumerable.Repeat(", 5", 18)) & ", " & szRest & ")"
        Using cn As New SqliteConnection("Data Source=" & szFile & ";Version=3"), cmd As SqliteCommand = cn.CreateCommand()
            cn.Open()
            ' Five score rows go in. Group A holds CH 4, 4 and 6, and Group B holds CH 22 plus one
            ' row whose CH is NULL. Two rows have a NULL ExternalScoreID. There are two tees, and
            ' tee 7 has two holes, one of them with NULL Par, HCP and Yards.
            cmd.CommandText = "CREATE TABLE Scores (" & szHoles & ", ExternalScoreID INTEGER, [Group] TEXT);" &
                "INSERT INTO Scores VALUES " & Card("4", "101, 'A'") & ", " & Card("4", "NULL, 'A'") & ", " & Card("6", "102, 'A'") & ", " &
                Card("22", "NULL, 'B'") & ", " & Card("NULL", "103, 'B'") & ";" &
                "CREATE TABLE Tee (TeeID INTEGER, TeeName TEXT, Gender TEXT); INSERT INTO Tee VALUES (7, 'Blue', 'M'), (8, 'Red', 'F');" &
                "CREATE TABLE TeeHoles (TeeID INTEGER, Hole INTEGER, Par INTEGER, HCP INTEGER, Yards INTEGER);" &
                "INSERT INTO TeeHoles VALUES (7, 1, 4, 3, 400), (7, 2, NULL, NULL, NULL), (8, 3, 5, 1, 500);"
            cmd.ExecuteNonQuery()
        End Using
        ' The empty GARMEREX.SDB only has to exist. CancelOrMissingWorkgroupFileChangesNothing
        ' passes False and then expects the message box and unchanged data.
        If bWorkgroup Then File.WriteAllText(Path.Combine(szDir, "GARMEREX.SDB"), "")
        Return szFile
    End Function

    ' Once a window with this title is shown, clicks szButton. A file dialog lists its folder on a worker thread that
    ' fails if the dialog has closed by then, so the list (HA.MDB) is awaited first. After 5 s without the window, the
    ' modal windows are closed so that the test fails instead of hanging.
    Private Shared Sub Answer(ByVal szTitle As String, ByVal szButton As String, Optional ByVal onShown As Action = Nothing)
        ' The WinForms Timer ticks on the UI thread, so it keeps firing while a modal dialog runs
        ' its own message loop.
        Dim tmr As New Timer With {.Interval = 50}
        Dim nTicks As Integer
        AddHandler tmr.Tick,
            Sub(sender, e)
                nTicks += 1
                Dim frm As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Text = szTitle)
                ' Keep waiting while the window is absent or any of its ListViews is still empty.
                ' After 100 ticks of 50 ms, about 5 s, stop waiting either way.
                If nTicks < 100 AndAlso (frm Is Nothing OrElse New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(frm).OfType(Of ListView)().Any(Function(l) l.Items.Count = 0)) Then Return
                ' Disposing stops further ticks, so each call answers at most one window.
                tmr.Dispose()
                If frm Is Nothing Then
                    ' ToList copies the open forms first, because closing a form changes
                    ' Application.OpenForms during the loop.
                    For Each frmModal As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        frmModal.Close()
                    Next
                    Return
                End If
                ' onShown runs before the click, so it records that the window appeared even if
                ' the click then closes it.
                If onShown IsNot Nothing Then onShown()
                Click(frm, szButton)
            End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub ImportReplacesTheDataWithTheScoresGroupsAndFirstTee()
        ' Start from an existing one-card file so the test can see the import replace it.
        OldDataFile()
        Dim szHA As String = NewHAFile(True)

        RunWhenShown(Of frmMain)(Sub() Application.Run(New frmMain),
            Sub(frm)
                frm.dlgFile.InitialDirectory = Path.GetDirectoryName(szHA)
                ' Answer has to be set up before PerformClick, because the click blocks in the
                ' modal dialog until the timer answers it.
                Answer(mc_szDialog, "Open")
                frm.cmdHA2002.PerformClick()
                ' Four scores, not five: the card with a NULL CH is not imported.
                Assert.Equal("4", frm.lblScores.Text)
                Assert.Equal("Yes", frm.lblTees.Text)
                Using frmA As New frmELDETIAMethodCustom(frmELDETIAMethodCustom.Group.A), frmB As New frmELDETIAMethodCustom(frmELDETIAMethodCustom.Group.B)
                    ' Each group lists its distinct course handicaps. Group A's 4, 4 and 6 give
                    ' {4, 6}, and Group B gives only 22.
                    Assert.Equal({4, 6}, frmA.gsCH.Selected.Select(Function(i) CInt(i(1))))
                    Assert.Equal({22}, frmB.gsCH.Selected.Select(Function(i) CInt(i(1))))
                End Using
            End Sub)

        ' These checks run after Application.Run has returned, against the data the import left in
        ' g_objData.
        Assert.Equal({4, 4, 6, 22}, g_objData.Scores().Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("CH"))).OrderBy(Function(n) n))
        ' The two HA cards that had no ExternalScoreID arrive with a null ID.
        Assert.Equal(2, g_objData.Scores().Select("ID IS NULL").Length)
        ' The first tee (Blue, 'M') is imported and the Red tee is ignored.
        Assert.Equal("Blue", g_objData.TeeName)
        Assert.Equal(TeeGender.Male, g_objData.TeeGender)
        ' Only tee 7's two holes come across, because hole 3 belongs to tee 8.
        Assert.Equal(2, g_objData.TeeHoles().Rows.Count)
        Dim rowHole As DataRow = g_objData.TeeHoleGet(2)
        ' Hole 2's NULL Par, HCP and Yards are read back as 0.
        Assert.Equal({0, 0, 0}, {CInt(rowHole("Par")), CInt(rowHole("HCP")), CInt(rowHole("Yards"))})
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub CancelOrMissingWorkgroupFileChangesNothing(ByVal bCancel As Boolean)
        ' szFile is kept so the test can check the old data file survives.
        Dim szFile As String = OldDataFile()
        ' With no GARMEREX.SDB beside HA.MDB, choosing Open should only bring up the message box.
        Dim szHA As String = NewHAFile(False)
        Dim bMessage As Boolean

        RunWhenShown(Of frmMain)(Sub() Application.Run(New frmMain),
            Sub(frm)
                frm.dlgFile.InitialDirectory = Path.GetDirectoryName(szHA)
                If bCancel Then
                    Answer(mc_szDialog, "Cancel")
                Else
                    Answer(mc_szDialog, "Open")
                    ' This second timer runs alongside the first and picks up the message box once
                    ' the file dialog has closed. The lambda records that the box appeared.
                    Answer(mc_szMessage, "OK", Sub() bMessage = True)
                End If
                frm.cmdHA2002.PerformClick()
                ' The label still shows the old file's single card.
                Assert.Equal("1", frm.lblScores.Text)
            End Sub)

        ' A message appears only on the missing-workgroup path, never on Cancel.
        Assert.Equal(Not bCancel, bMessage)
        Assert.True(File.Exists(szFile))
        Assert.Equal(1, g_objData.ScoresCount())
        ' The one remaining card is the old CH 10 card.
        Assert.Equal(10, CInt(g_objData.Scores().Rows(0)("CH")))
    End Sub

End Class
