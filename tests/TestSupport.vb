Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up for the tests: the globals Sub Main sets, a fresh data file in a temp folder,
''' and a way to run a form's message loop until a check has looked at it.
''' </summary>
Friend Module TestSupport

    ''' <summary>Sets the globals as Sub Main does and loads a new, empty data file.</summary>
    Public Function NewDataFile() As String
        Dim szDir As String = Path.Combine(Path.GetTempPath(), "hcpalloc-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(szDir)
        g_szAppPath = szDir
        If g_objHelp Is Nothing Then g_objHelp = New CContextSensitiveHelp
        Dim szFile As String = Path.Combine(szDir, "test.hcpalloc")
        If g_objData Is Nothing Then
            g_objData = New CData(szFile)
        Else
            g_objData.Load(szFile)
        End If
        Return szFile
    End Function

    ''' <summary>Adds an 18-hole tee (par 4, stroke index = hole) and the given scores (CH, 18 holes).</summary>
    Public Sub AddTeeAndScores(ByVal nCards As Integer(,))
        g_objData.TeeAddOrEdit("White", 0, TeeGender.Male, 113)
        For nHole As Integer = 1 To 18
            g_objData.TeeHoleAddOrEdit(nHole, 4, nHole, 350)
        Next
        For nCard As Integer = 0 To nCards.GetUpperBound(0)
            Dim nScores(17) As Integer
            For nHole As Integer = 0 To 17
                nScores(nHole) = nCards(nCard, nHole + 1)
            Next
            g_objData.ScoresAddOrEdit(0, nCards(nCard, 0), nScores)
        Next
        g_objData.Update()
    End Sub

    ''' <summary>
    ''' Runs the message loop (through the given start, e.g. Sub Main or ShowDialog) and calls the
    ''' check once the first open form of type T has been shown; the check's exception is rethrown.
    ''' The form found is closed afterwards.
    ''' </summary>
    Public Sub RunWhenShown(Of T As Form)(ByVal start As Action, ByVal check As Action(Of T))
        Dim objError As Exception = Nothing
        Dim bDone As Boolean = False
        Dim onIdle As EventHandler = Sub(sender, e)
                                         If bDone Then Return
                                         For Each frm As Form In Application.OpenForms
                                             If TypeOf frm Is T AndAlso frm.Visible Then
                                                 bDone = True
                                                 Try
                                                     check(DirectCast(frm, T))
                                                 Catch ex As Exception
                                                     objError = ex
                                                 End Try
                                                 frm.Close()
                                                 Return
                                             End If
                                         Next
                                     End Sub
        AddHandler Application.Idle, onIdle
        Try
            start()
        Finally
            RemoveHandler Application.Idle, onIdle
        End Try
        Assert.True(bDone, "The form was never shown")
        If objError IsNot Nothing Then Throw New Exception(objError.Message, objError)
    End Sub

    ''' <summary>Tee/side pairs from keys like the import grid's, e.g. "1-1,2-2".</summary>
    Public Function Tees(ByVal szKeys As String) As TeesSelected
        Dim objTees As New TeesSelected
        For Each szKey As String In szKeys.Split(","c)
            objTees.Add(CInt(szKey.Split("-"c)(0)), CType(CInt(szKey.Split("-"c)(1)), Scorecard.DisplaySide))
        Next
        Return objTees
    End Function

    ''' <summary>Clicks the visible button with that caption (ignoring the access key's "&") on the control or inside it.</summary>
    Public Sub Click(ByVal ctlRoot As Control, ByVal szText As String)
        Dim objButtons = New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(ctlRoot).OfType(Of Button)()
        objButtons.First(Function(b) b.Visible AndAlso b.Text.Replace("&", "") = szText).PerformClick()
    End Sub

End Module
