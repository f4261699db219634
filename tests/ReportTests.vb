Imports System.IO
Imports DataDynamics.ActiveReports

''' <summary>
''' The two reports as the program prints them (modMain.ShowReport into frmViewer, or the way
''' frmViewer runs them), the viewer's export, and missing holes and handicaps on the scores report.
''' </summary>
Public Class ReportTests

    ''' <summary>The rendered pages' text lines, cells joined by commas.</summary>
    Private Shared Function Lines(ByVal objDocument As Document.Document) As List(Of String)
        ' Each entry is one text line of a rendered page, with its cells joined by commas, and
        ' pages are read in order.
        Dim colLines As New List(Of String)
        For Each objPage As Document.Page In objDocument.Pages
            For Each arCells As String() In objPage.GetLines()
                colLines.Add(String.Join(",", arCells))
            Next
        Next
        Return colLines
    End Function

    ''' <summary>Runs the report as frmViewer does (its Document bound to the viewer, then Run).</summary>
    Private Shared Function RunReport(ByVal rpt As ActiveReport) As List(Of String)
        ' Creating frmViewer binds the report's Document to arViewer, so running the report
        ' afterwards fills the viewer's document.
        Using frm As New frmViewer(rpt, "Test", False)
            rpt.Run(True)
            Return Lines(frm.arViewer.Document)
        End Using
    End Function

    ''' <summary>Shows the report through ShowReport and returns the viewer's lines.</summary>
    Private Shared Function ShowAndRead(ByVal rpt As ActiveReport, ByVal szCaption As String) As List(Of String)
        ' colLines is filled inside the callback while the viewer is shown, and returned after
        ' ShowReport ends.
        Dim colLines As List(Of String) = Nothing
        RunWhenShown(Of frmViewer)(Sub() ShowReport(rpt, szCaption),
            Sub(frm)
                ' ShowReport puts "Report Viewer - " in front of the caption in the viewer's
                ' title.
                Assert.Equal("Report Viewer - " & szCaption, frm.Text)
                colLines = Lines(frm.arViewer.Document)
            End Sub)
        Return colLines
    End Function

    Private Shared Function Card(ByVal nCH As Integer, ByVal ParamArray nHoles() As Integer) As Integer(,)
        ' This is a one-card array: column 0 holds the CH and columns 1 to 18 hold holes 1 to 18,
        ' so nHoles must hold at least 18 values.
        Dim nCard(0, 18) As Integer
        nCard(0, 0) = nCH
        For i As Integer = 0 To 17
            nCard(0, i + 1) = nHoles(i)
        Next
        Return nCard
    End Function

    <Fact>
    Public Sub HoleByHoleReportShowsTheTeeAndOneLinePerCard()
        NewDataFile()
        ' A CH of -2 prints as "+2". Out and In sum each nine: 5+5+4+6+5+4+3+5+6 = 43 and
        ' 5+4+5+6+5+5+3+6+5 = 44, for a total of 87.
        AddTeeAndScores(New Integer(,) {{12, 5, 5, 4, 6, 5, 4, 3, 5, 6, 5, 4, 5, 6, 5, 5, 3, 6, 5}, {-2, 4, 5, 3, 4, 4, 4, 3, 4, 5, 4, 3, 4, 5, 4, 4, 3, 5, 4}})

        Dim colLines As List(Of String) = ShowAndRead(New rptHBH, "Hole By Hole Scores")

        ' The lines are the title, tee name and gender, the column header, then one line per card.
        Assert.Equal(New String() {"Hole By Hole Scores", "White", "Male",
            "C.H.,1,2,3,4,5,6,7,8,9,Out,10,11,12,13,14,15,16,17,18,In,Total",
            "12,5,5,4,6,5,4,3,5,6,43,5,4,5,6,5,5,3,6,5,44,87",
            "+2,4,5,3,4,4,4,3,4,5,36,4,3,4,5,4,4,3,5,4,36,72"}, colLines.Take(6))
        ' The seventh and last line is the footer.
        Assert.StartsWith("Printed on: ", colLines(6))
        Assert.Equal(7, colLines.Count)
    End Sub

    <Fact>
    Public Sub MissingHolesPrintXAndMissingHandicapsNH()
        NewDataFile()
        Dim nHoles(17) As Integer
        For i As Integer = 0 To 17
            nHoles(i) = 4
        Next
        ' CData.CHNull marks a card with no handicap, which prints as NH. Its holes are all 4, so
        ' it still sums to 36, 36 and 72.
        AddTeeAndScores(Card(CData.CHNull, nHoles))
        ' Holes 1 and 12 are missing on the second card. Each prints as X and leaves the Out, In
        ' and Total cells blank.
        nHoles(0) = CData.ScoreNull
        nHoles(11) = CData.ScoreNull
        AddTeeAndScores(Card(10, nHoles))

        Dim colLines As List(Of String) = RunReport(New rptHBH)

        Assert.Contains("NH,4,4,4,4,4,4,4,4,4,36,4,4,4,4,4,4,4,4,4,36,72", colLines)
        Assert.Contains("10,X,4,4,4,4,4,4,4,4,,4,4,X,4,4,4,4,4,4,,", colLines)
    End Sub

    <Fact>
    Public Sub NineHoleReportHidesTheBackNineAndFlowsInTwoColumns()
        NewDataFile()
        ' With nine holes used, only holes 1 to 9 and a Total column are printed, so the back-nine
        ' 6s never count.
        g_objData.Holes = CData.HolesUsed.Holes9
        ' 40 cards: one page column holds 36, so cards 36 to 39 start the second column.
        Dim nCards(39, 18) As Integer
        For i As Integer = 0 To 39
            nCards(i, 0) = i
            For j As Integer = 1 To 18
                nCards(i, j) = If(j <= 9, 4, 6)
            Next
        Next
        AddTeeAndScores(nCards)

        Dim colLines As List(Of String) = RunReport(New rptHBH)

        Assert.Equal(New String() {"C.H.,1,2,3,4,5,6,7,8,9,Total,C.H.,1,2,3,4,5,6,7,8,9,Total",
            "0,4,4,4,4,4,4,4,4,4,36,36,4,4,4,4,4,4,4,4,4,36"}, colLines.Skip(3).Take(2))
        ' From card 4 on there is no second-column card, so each line holds a single card.
        Assert.Equal("4,4,4,4,4,4,4,4,4,4,36", colLines(8))
        ' The count is 3 heading lines, 1 header, 36 card lines and the footer, which makes 41.
        Assert.Equal(41, colLines.Count)
    End Sub

    <Theory>
    <InlineData(True, "Hole,Par,Length,Old HDCP,Regression Value,Rank,HDCP 17-1b(i),HDCP 17-1b(ii)", "2,4,350,2,0.50,17,2,17")>
    <InlineData(False, "Hole,Par,Length,Old HDCP,Low Avg.,High Avg.,Score Difference,Rank,HDCP 17-1b(i),HDCP 17-1b(ii)", "2,4,350,2,4.02,5.10,0.50,17,2,17")>
    Public Sub AllocationReportShowsTheTeeAndOneLinePerHole(ByVal bRegression As Boolean, ByVal szHeader As String, ByVal szHole2 As String)
        NewDataFile()
        AddTeeAndScores(New Integer(,) {})
        ' Regression results have no group averages (ResultsAdd stores zeros as null).
        For nHole As Integer = 18 To 1 Step -1
            ' For hole 2 this gives a low average of 4.02, a high of 5.10, a difference of 0.50
            ' and ranks 17, 2, 17. The regression report leaves out the two average columns.
            g_objData.ResultsAdd(nHole, If(bRegression, 0, 4 + nHole / 100), If(bRegression, 0, 5.1), nHole / 4, 19 - nHole, nHole, 19 - nHole)
        Next

        Dim colLines As List(Of String) = ShowAndRead(New rptHA, "Handicap Allocation")

        ' A male tee prints as "Men's Tees".
        Assert.Equal(New String() {"Handicap Allocation", "White", "Men's Tees", szHeader}, colLines.Take(4))
        Assert.Equal(szHole2, colLines(5))
        Assert.StartsWith("18,4,350,18,", colLines(21))
        Assert.StartsWith("Printed on: ", colLines(22))
    End Sub

    <Fact>
    Public Sub ExportWritesTheChosenFormatAndSaysWhere()
        NewDataFile()
        AddTeeAndScores(New Integer(,) {{12, 5, 5, 4, 6, 5, 4, 3, 5, 6, 5, 4, 5, 6, 5, 5, 3, 6, 5}})
        Dim szFile As String = Path.Combine(g_szAppPath, "scores.csv")
        Dim bSaved As Boolean = False
        Dim bMessage As Boolean = False
        ' Answers the save dialog (CSV, szFile) and closes the message that follows.
        Dim onIdle As EventHandler =
            Sub(sender, e)
                ' The forms are copied with ToArray because the loop can close one of them.
                For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    ' Only dialogs other than the viewer are answered.
                    If Not frm.Visible OrElse TypeOf frm Is frmViewer Then Continue For
                    Dim colCombos As ComboBox() = New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(frm).OfType(Of ComboBox)().ToArray()
                    ' The save dialog is recognised by its file-type combo, which offers the CSV
                    ' filter.
                    Dim cboType As ComboBox = colCombos.FirstOrDefault(Function(c) c.Items.Contains("Comma Delimited Files (*.csv)"))
                    ' bSaved ensures the save dialog is answered only once. After that, the window
                    ' titled gc_szApplication is taken as the message and closed.
                    If cboType IsNot Nothing AndAlso Not bSaved Then
                        bSaved = True
                        cboType.SelectedIndex = 6
                        ' The editable (DropDown) combo holds the file name.
                        colCombos.First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = szFile
                        Call New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(frm).OfType(Of Button)().First(Function(b) b.Text.Contains("Save")).PerformClick()
                    ElseIf frm.Text = gc_szApplication AndAlso bSaved Then
                        bMessage = True
                        frm.Close()
                    End If
                Next
            End Sub
        Dim colLines As List(Of String) = Nothing
        AddHandler Application.Idle, onIdle
        Try
            RunWhenShown(Of frmViewer)(Sub() ShowReport(New rptHBH, "Hole By Hole Scores"),
                Sub(frm)
                    colLines = Lines(frm.arViewer.Document)
                    Dim objStrip As ToolStrip = New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(frm.arViewer).OfType(Of ToolStrip)().First()
                    objStrip.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "&Export...").PerformClick()
                End Sub)
        Finally
            ' The handler is removed even when the test fails, so it never answers dialogs in
            ' later tests.
            RemoveHandler Application.Idle, onIdle
        End Try

        Assert.True(bMessage, "No message said where the report went")
        Assert.Equal("12,5,5,4,6,5,4,3,5,6,43,5,4,5,6,5,5,3,6,5,44,87", colLines(4))
        ' The exported file holds the first five report lines unchanged, then the footer line
        ' wrapped in double quotes.
        Assert.Equal(colLines.Take(5).Concat({"""" & colLines(5) & """"}), File.ReadAllLines(szFile))
    End Sub

End Class
