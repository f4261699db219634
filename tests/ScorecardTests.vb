Imports Card = GARMEREX.CALSAVIA.Controls.Scorecard

''' <summary>The control library's Scorecard: ESC per hole from the course handicap, the sums, typed scores.</summary>
Public Class ScorecardTests

    Private Shared ReadOnly m_anPars() As Integer = {4, 4, 3, 5, 4, 4, 3, 4, 5, 4, 3, 5, 4, 4, 4, 3, 5, 4}

    Private Shared Function Shown(ByVal objCard As Card, ByVal szName As String) As String
        Return objCard.Controls.Find(szName, True)(0).Text
    End Function

    ' Sends typed keys (WM_CHAR) and a released Left arrow (WM_KEYUP) to the box that has the focus.
    Private Shared Sub TypeKeys(ByVal objCard As Card, ByVal szKeys As String)
        For Each c As Char In szKeys
            objCard.ActiveControl.WindowTarget.OnMessage(Message.Create(objCard.ActiveControl.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero))
        Next
    End Sub

    Private Shared Sub PressLeft(ByVal objCard As Card)
        objCard.ActiveControl.WindowTarget.OnMessage(Message.Create(objCard.ActiveControl.Handle, &H101, New IntPtr(Keys.Left), IntPtr.Zero))
    End Sub

    <Fact>
    Public Sub ScoresAndCourseHandicapGiveTotalsAndCompletion()
        Using objCard As New Card
            objCard.Pars = m_anPars
            objCard.CourseHandicap18 = 15
            objCard.Scores = {5, 4, 3, 11, 4, 6, 3, 4, 5, 4, 3, 5, 9, 4, 4, 3, 5, 4}
            Assert.Equal(86, objCard.GrossTotal)
            Assert.Equal(80, objCard.ESCTotal)
            Assert.True(objCard.CardCompleted())
            objCard.CourseHandicap18 = 5
            Assert.Equal(79, objCard.ESCTotal)
            objCard.Scores = {5, 4, 3}
            Assert.False(objCard.CardCompleted())
        End Using
    End Sub

    ' Each hole is capped at par + 2 up to CH 9, 7 for CH 10-19, 8 for 20-29, 9 for 30-39, 10 from 40;
    ' an X (score 0) takes the cap.
    <Theory>
    <InlineData(-3, 3, 9, 5)>
    <InlineData(9, 5, 9, 7)>
    <InlineData(10, 4, 9, 7)>
    <InlineData(19, 5, 8, 7)>
    <InlineData(20, 3, 9, 8)>
    <InlineData(39, 4, 12, 9)>
    <InlineData(40, 4, 12, 10)>
    <InlineData(15, 4, 6, 6)>
    <InlineData(25, 4, 0, 8)>
    Public Sub EscCapsEachHoleByCourseHandicap(ByVal nCH As Integer, ByVal nPar As Integer, ByVal nGross As Integer, ByVal nESC As Integer)
        Using objCard As New Card
            objCard.Pars = Enumerable.Repeat(nPar, 18).ToArray()
            objCard.CourseHandicap18 = nCH
            objCard.Scores = Enumerable.Repeat(nGross, 18).ToArray()
            Assert.Equal(nESC.ToString(), Shown(objCard, "lblESC18"))
            Assert.Equal(18 * nESC, objCard.ESCTotal)
        End Using
    End Sub

    ' Front, back and total sum what is filled in; an X leaves its side and the total blank.
    <Fact>
    Public Sub SumsCoverFilledHolesAndNineHoleCardsUseTheFront()
        Using objCard As New Card
            objCard.Pars = m_anPars
            objCard.CourseHandicap18 = 12
            objCard.Scores = {5, 4, 3, 6, 4, 4, 3, 4, 5, 4, 0}
            Assert.Equal("38", Shown(objCard, "lblGrossFront"))
            Assert.Equal("", Shown(objCard, "lblGrossBack"))
            Assert.Equal(0, objCard.GrossTotal)
            Assert.Equal("11", Shown(objCard, "lblESCBack"))
            Assert.Equal(49, objCard.ESCTotal)
            objCard.Mode = Card.ScorecardModes.Normal9Back
            Assert.Equal(38, objCard.GrossTotal)
            Assert.True(objCard.CardCompleted())
        End Using
    End Sub

    ' Typing 1 then X leaves X (not "1X"), a digit typed over an X replaces it, and scores of 2 or more move on.
    <Fact>
    Public Sub TypedXReplacesANumberAndTheCardMovesOn()
        Using frm As New Form With {.ClientSize = New Size(700, 200)}, objCard As New Card
            Dim nESCShown As Integer
            AddHandler objCard.ScoreChanged, Sub(sender, e) nESCShown = objCard.ESCTotal
            frm.Controls.Add(objCard)
            objCard.Pars = m_anPars
            objCard.CourseHandicap18 = 15
            frm.Show()
            objCard.PositionHoleCursor(1)
            TypeKeys(objCard, "1x5x7")
            PressLeft(objCard)
            PressLeft(objCard)
            Assert.Equal("txtGross3", objCard.ActiveControl.Name)
            TypeKeys(objCard, "4")
            Assert.Equal("txtGross4", objCard.ActiveControl.Name)
            Assert.Equal(New Integer() {0, 5, 4, 7}, objCard.Scores.Take(4).ToArray())
            Assert.Equal("X", Shown(objCard, "txtGross1"))
            Assert.Equal(7 + 5 + 4 + 7, nESCShown)
        End Using
    End Sub

End Class
