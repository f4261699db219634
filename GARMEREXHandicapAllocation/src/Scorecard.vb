' Golf scorecard control that lays out a hole number, par, yardage and gross-score box for each of
' 18 holes, and shows either all eighteen or one nine depending on Side. The per-hole arrays built
' in SetupControl are indexed by hole minus one; in Front or Back mode only indexes 0-8 are used,
' and DrawControl numbers them 10-18 for the back. Typing passes through KeyPressHandler (digit/X
' filter), ScoreChangedHandler (auto-advance, par colouring, totals via SumControls, ScoreChanged
' event) and AutoAdvanceHandler (Enter and arrow moves). The Scores setter raises m_bNoSum so that
' handler neither advances, sums nor raises events until one final sum.
Imports System.ComponentModel
Imports GARMEREX.Infrastructure.Controls
Imports GARMEREX.Infrastructure.Utilities

Public Class Scorecard
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' SetupControl must run after InitializeComponent creates the designer controls, and
        ' before DrawControl, which indexes m_lblHole.
        SetupControl()
        DrawControl()
    End Sub

#Region "Constants"
    ''' <summary>
    ''' Two size sets, normal and large, each pairing a row height with the widths of the row label,
    ''' a hole cell and a total cell.
    ''' </summary>
    Private Const mc_nHeightNormal As Integer = 20
    Private Const mc_nWidthNormalHole As Integer = 28
    Private Const mc_nWidthNormalLabel As Integer = 40
    Private Const mc_nWidthNormalTotal As Integer = 36

    Private Const mc_nHeightLarge As Integer = 28
    Private Const mc_nWidthLargeHole As Integer = 36
    Private Const mc_nWidthLargeLabel As Integer = 60
    Private Const mc_nWidthLargeTotal As Integer = 48

    ''' <summary>
    ''' The no-score marker; x and X are both accepted as keys, and upper-case casing on the boxes
    ''' turns x into X.
    ''' </summary>
    Private Const mc_szX As String = "X"
    Private Const mc_chrXLower As Char = "x"c
    Private Const mc_chrXUpper As Char = "X"c
    Private Const mc_nXScore As Integer = 999
#End Region 'Constants

#Region "Members"
    ' Card attributes
    Private m_nStartTee As Integer = 1

    ' Control attributes
    Private m_bShowESC As Boolean = False
    ''' <summary>
    ''' True only while the Scores setter fills the boxes, so ScoreChangedHandler skips advancing,
    ''' summing and raising ScoreChanged for each box.
    ''' </summary>
    Private m_bNoSum As Boolean

    Private m_bEnterAutoAdvance As Boolean = True
    Private m_bAdvanceOutOfCard As Boolean = False
    Private m_bFocusSet As Boolean
    Private m_nSide As DisplaySide = DisplaySide.Side18

    Private m_lblHole() As Label
    Private m_lblPar() As Label
    Private m_lblYards() As Label
    Private m_txtGross() As GARMEREXTextbox

    ''' <summary>
    ''' One-based hole number of the last score box that took focus; WndProc uses it to return focus
    ''' there.
    ''' </summary>
    Private m_nHoleLast As Integer = 1
    Private m_bKeepHoleFocus As Boolean = True
#End Region 'Members

    ''' <summary>
    ''' Focuses the first empty score box, starting at the start tee and wrapping round the shown
    ''' boxes, or the start-tee box if every one is filled. For example, on the Back side with
    ''' StartTee 12 the search starts at index 2, checks indexes 2 to 8, then 0 and 1. StartTee must
    ''' be a hole number from 1 to 18, or the index falls outside the array.
    ''' </summary>
    Public Sub SetNextHole()
        ' See if current control has value; if it does, just move on

        Dim nIndexLast, nIndex As Integer
        Dim bMoved As Boolean
        Dim nTeeIndex As Integer

        ' Set starting point
        If m_nSide = DisplaySide.Side18 OrElse m_nStartTee <= 9 Then
            ' In 18-hole mode, or for a front-nine tee, the box index is the hole number minus
            ' one; StartTee 10 on Side18 gives index 9.
            nTeeIndex = m_nStartTee - 1
        ElseIf m_nStartTee >= 10 Then
            ' A tee of 10 or more on a nine-hole side maps onto boxes 0-8, so tee 10 gives index
            ' 0.
            nTeeIndex = m_nStartTee - 10
        End If

        ' Ending is one higher since we'll be terminating with index = end index
        If m_nSide = DisplaySide.Side18 Then
            nIndexLast = 18
        Else
            nIndexLast = 9
        End If

        nIndex = nTeeIndex
        bMoved = False
        Do
            If General.StringEmpty(m_txtGross(nIndex).Text) Then
                m_txtGross(nIndex).Focus()
                ' Focus alone may not update the tracked hole in time, so it is recorded directly
                ' here.
                HoleTrackerHandler(m_txtGross(nIndex), Nothing)
                bMoved = True
            Else
                nIndex += 1
            End If
            If nIndex >= nIndexLast Then
                ' Wrap round to the first box so holes before the start tee are searched too; the
                ' loop stops on reaching the start index again.
                nIndex = 0
            End If
        Loop Until bMoved OrElse nIndex = nTeeIndex

        ' No empty fields found; just select start tee
        If bMoved = False Then
            m_txtGross(nTeeIndex).Focus()
            ' When nothing was moved, the loop ended with nIndex equal to nTeeIndex, so this
            ' records the start-tee hole.
            HoleTrackerHandler(m_txtGross(nIndex), Nothing)
        End If
    End Sub

#Region "Properties"
    ''' <summary>
    ''' One-based hole the round starts on; read only by SetNextHole, and changing it does not move
    ''' focus.
    ''' </summary>
    Public Property StartTee() As Integer
        Get
            Return m_nStartTee
        End Get
        Set(ByVal Value As Integer)
            m_nStartTee = Value
        End Set
    End Property ' StartTee() As Integer

    Public Property EnterAutoAdvance() As Boolean
        Get
            Return m_bEnterAutoAdvance
        End Get
        Set(ByVal Value As Boolean)
            m_bEnterAutoAdvance = Value
        End Set
    End Property ' EnterAutoAdvance() As Boolean

    Public Property AdvanceOutOfCard() As Boolean
        Get
            Return m_bAdvanceOutOfCard
        End Get
        Set(ByVal Value As Boolean)
            m_bAdvanceOutOfCard = Value
        End Set
    End Property ' AdvanceOutOfCard() As Boolean

    ''' <summary>
    ''' When True, WndProc sends focus back to the last tracked score box instead of letting the
    ''' control handle the message itself.
    ''' </summary>
    Public Property ReturnToCurrentHole() As Boolean
        Get
            Return m_bKeepHoleFocus
        End Get
        Set(ByVal Value As Boolean)
            m_bKeepHoleFocus = Value
        End Set
    End Property ' ReturnToCurrentHole() As Boolean

    Public Property ShowESC() As Boolean
        Get
            Return m_bShowESC
        End Get
        Set(ByVal Value As Boolean)
            m_bShowESC = Value
            DrawControl()
        End Set
    End Property ' ShowESC() As Boolean

    ''' <summary>
    ''' Setting the side relabels the holes and shows or hides the back-nine panels, but leaves any
    ''' scores already in hidden boxes untouched.
    ''' </summary>
    Public Property Side() As DisplaySide
        Get
            Return m_nSide
        End Get
        Set(ByVal Value As DisplaySide)
            m_nSide = Value
            DrawControl()
        End Set
    End Property ' Side() As DisplaySide
#End Region ' Properties

#Region "Methods"
    ''' <summary>
    ''' Lays out one row from left to right: the row label (unless hidden, in which case it takes no
    ''' width), each hole control from nIndexStart to nIndexEnd, the nine total and the optional
    ''' eighteen total, then sizes the panel to fit. With normal sizes and nine holes: 40 + 9 × 28 +
    ''' 36 = 328 pixels, or 364 with the second total.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Private Sub ResizeControls(ByVal pnl As Panel, _
                            ByVal lblLabel As Label, _
                            ByVal ctlHoles() As Control, _
                            ByVal lbl9 As Label, _
                            ByVal lbl18 As Label, _
                            ByVal nIndexStart As Integer, _
                            ByVal nIndexEnd As Integer, _
                            ByVal objSizeLabel As Size, _
                            ByVal objSizeHole As Size, _
                            ByVal objSizeTotal As Size, _
                            Optional ByVal bHideLabel As Boolean = False)

        Dim ctlHole As Control
        Dim nLeft As Integer
        Dim nIndex As Integer

        lblLabel.Visible = Not bHideLabel
        lblLabel.Size = objSizeLabel
        If bHideLabel = False Then
            nLeft = lblLabel.Width
        Else
            nLeft = 0
        End If

        For nIndex = nIndexStart To nIndexEnd
            ctlHole = ctlHoles(nIndex)
            ctlHole.Size = objSizeHole
            ctlHole.Left = nLeft
            nLeft += ctlHole.Width
        Next nIndex    ' nIndex = nIndexStart To nIndexEnd

        lbl9.Size = objSizeTotal
        lbl9.Left = nLeft
        nLeft += lbl9.Width

        If lbl18 IsNot Nothing Then
            lbl18.Size = objSizeTotal
            lbl18.Left = nLeft
            nLeft += lbl18.Width
        End If  ' lbl18 IsNot Nothing

        pnl.Width = nLeft
        pnl.Height = objSizeLabel.Height
    End Sub  ' ResizeControls(pnl, lblLabel, ctlHoles, lbl9, lbl18, nIndexStart, nIndexEnd, objSizeLabel, objSizeHole, objSizeTotal)

    ''' <summary>
    ''' Applies the font to every child and, recursively, to each of their descendants; the passed
    ''' collection's owner itself is not changed.
    ''' </summary>
    Private Sub SetFont(ByVal objFont As Font, _
                        ByVal ctlColl As System.Windows.Forms.Control.ControlCollection)

        Dim ctlChild As Control

        For Each ctlChild In ctlColl
            ctlChild.Font = objFont
            SetFont(objFont, ctlChild.Controls)
        Next ctlChild   ' ctlChild In ctlColl
    End Sub

    ''' <summary>
    ''' Every one of the 18 boxes is cleared even in nine-hole mode; m_bNoSum is not raised here, so
    ''' each box that changes re-sums and raises ScoreChanged.
    ''' </summary>
    Public Sub ClearScores()
        For Each txt As GARMEREXTextbox In m_txtGross
            txt.Text = Nothing
        Next txt
    End Sub

    ''' <summary>
    ''' Blanks all par and yardage cells; re-summing then blanks their totals, because a zero sum
    ''' shows as empty.
    ''' </summary>
    Public Sub ClearCard()
        Dim nIndex As Integer

        For nIndex = 0 To m_lblPar.Length - 1
            m_lblPar(nIndex).Text = Nothing
            m_lblYards(nIndex).Text = Nothing
        Next nIndex
        SumControls(m_lblPar, lblParFront, lblParBack, lblParTotal)
        SumControls(m_lblYards, lblYardsFront, lblYardsBack, lblYardsTotal)
    End Sub  ' ClearCard()

#End Region ' Methods

#Region "Methods"
    ''' <summary>
    ''' Score value that the Scores setter shows as X.
    ''' </summary>
    Private Const mc_nNoScore As Integer = 9999

#End Region  ' Methods

#Region "Events"
    Public Event EnterPressed(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ScoreChanged(ByVal sender As Object, ByVal e As System.EventArgs)

#End Region  ' Events

    ''' <summary>
    ''' Only positive entries are shown; a missing, short or non-positive entry blanks that hole.
    ''' Score colours are worked out only when a score box changes, so pars set after scores do not
    ''' recolour them.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public WriteOnly Property Pars() As Integer()
        Set(ByVal Value As Integer())
            Dim nIndex As Integer

            For nIndex = 0 To m_lblPar.Length - 1
                If Value IsNot Nothing AndAlso Value.Length > nIndex AndAlso Value(nIndex) > 0 Then
                    m_lblPar(nIndex).Text = Value(nIndex).ToString
                Else
                    m_lblPar(nIndex).Text = Nothing
                End If
            Next nIndex
            SumControls(m_lblPar, lblParFront, lblParBack, lblParTotal)
        End Set
    End Property  ' Pars() As Integer()

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public WriteOnly Property Yards() As Integer()
        Set(ByVal Value As Integer())
            Dim nIndex As Integer

            For nIndex = 0 To m_lblYards.Length - 1
                If Value IsNot Nothing AndAlso Value.Length > nIndex AndAlso Value(nIndex) > 0 Then
                    m_lblYards(nIndex).Text = Value(nIndex).ToString
                Else
                    m_lblYards(nIndex).Text = Nothing
                End If
            Next nIndex
            SumControls(m_lblYards, lblYardsFront, lblYardsBack, lblYardsTotal)
        End Set
    End Property  '  Yards() As Integer()

    ''' <summary>
    ''' Reads the total label rather than the boxes: in nine-hole modes the shown nine sit in boxes
    ''' 0-8, so their sum is in the front label. The label is blank, and this returns 0, when no
    ''' score is entered or any shown box holds X; a partial card returns its partial sum, e.g. 4,
    ''' 5, 3 gives 12.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GrossTotal() As Integer
        Get
            Select Case m_nSide
            Case DisplaySide.Side18
                If lblGrossTotal.Text Is Nothing OrElse lblGrossTotal.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(lblGrossTotal.Text)
                End If
            Case DisplaySide.Front, DisplaySide.Back
                If lblGrossFront.Text Is Nothing OrElse lblGrossFront.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(lblGrossFront.Text)
                End If
            End Select
        End Get
    End Property  ' GrossTotal() As Integer

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property Scores() As Integer()
        Get
            Dim nScores() As Integer
            Dim nLast As Integer
            Dim nIndex As Integer
            Dim szScore As String
            Dim dblScore As Double
            ' Only the displayed nine or eighteen boxes are read. An empty box reads back as 0 and
            ' an X as mc_nXScore, which equals CData.ScoreNull (no score).
            Select Case m_nSide
            Case DisplaySide.Front, DisplaySide.Back
                nLast = 9
            Case Else
                nLast = 18
            End Select
            ' Array length is nine or eighteen to match the shown boxes, not the full 18.
            ReDim nScores(nLast - 1)

            For nIndex = 0 To nLast - 1
                szScore = m_txtGross(nIndex).Text
                dblScore = 0
                If szScore IsNot Nothing AndAlso szScore.Length > 0 AndAlso Double.TryParse(szScore, Globalization.NumberStyles.Integer, _
                        Globalization.CultureInfo.CurrentCulture, dblScore) = True Then
                    ' Integer-only parsing in the current culture; "12" gives 12, while anything
                    ' that is neither a number nor X reads as 0.
                    nScores(nIndex) = Convert.ToInt32(dblScore)
                ElseIf String.Compare(szScore, mc_szX, True) = 0 Then
                    nScores(nIndex) = mc_nXScore
                Else
                    nScores(nIndex) = 0
                End If
            Next nIndex
            Return nScores
        End Get
        Set(ByVal Value As Integer())
            Dim nIndex As Integer
            Dim nValue As Integer

            ' Writes all 18 boxes regardless of Side. Setting Text is not limited by MaxLength, so
            ' two-digit values such as 12 are kept even though the handler then sets MaxLength to
            ' 1.
            m_bNoSum = True
            For nIndex = 0 To m_txtGross.Length - 1
                If Value IsNot Nothing AndAlso Value.Length > nIndex Then
                    nValue = Value(nIndex)
                    If nValue = mc_nNoScore Then
                        m_txtGross(nIndex).Text = mc_szX
                    ElseIf nValue > 0 Then
                        m_txtGross(nIndex).Text = Value(nIndex).ToString
                    Else
                        m_txtGross(nIndex).Text = Nothing
                    End If  '  nValue = mc_nNoScore
                Else
                    m_txtGross(nIndex).Text = Nothing
                End If  ' Value IsNot Nothing AndAlso Value.Length > nIndex
            Next nIndex
            ' One sum after the bulk load replaces the 18 per-box sums that m_bNoSum suppressed.
            m_bNoSum = False
            SumControls(m_txtGross, lblGrossFront, lblGrossBack, lblGrossTotal)
        End Set
    End Property  ' Scores() As Integer()

#Region "Add event handlers"

    ''' <summary>
    ''' Child mouse events are forwarded to the control's own events so a host can drag by any part
    ''' of the card; the arguments pass unchanged, so positions are relative to the child.
    ''' </summary>
    Private Sub MouseDownHandler(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblHole1.MouseDown
        MyBase.OnMouseDown(e)
    End Sub  ' MouseDownHandler(ByVal sender As Object, ByVal e As MouseEventArgs)

    Private Sub MouseMoveHandler(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lblHole1.MouseMove
        MyBase.OnMouseMove(e)
    End Sub  ' MouseMoveHandler(ByVal sender As Object, ByVal e As MouseEventArgs)

    Private Sub HoleTrackerHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim txtGross As GARMEREXTextbox
        Dim szHole As String

        txtGross = CType(sender, GARMEREXTextbox)
        ' Hole number is the part of the box name after its first eight characters, so txtGross12
        ' gives 12; the designer names must keep that pattern.
        szHole = txtGross.Name.Substring(8)
        m_nHoleLast = Convert.ToInt32(szHole)
    End Sub  ' HoleTrackerHandler(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub SetupControl()
        Dim ctls As GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList
        Dim ctl As Control
        Dim txt As GARMEREXTextbox

        ' Each array lists controls in hole order, so index 0 is hole 1; SumControls assumes
        ' exactly 18 entries.
        m_lblHole = New Label() {lblHole1, lblHole2, lblHole3, lblHole4, lblHole5, _
            lblHole6, lblHole7, lblHole8, lblHole9, lblHole10, _
            lblHole11, lblHole12, lblHole13, lblHole14, lblHole15, _
            lblHole16, lblHole17, lblHole18}

        m_lblPar = New Label() {lblPar1, lblPar2, lblPar3, lblPar4, lblPar5, _
            lblPar6, lblPar7, lblPar8, lblPar9, lblPar10, _
            lblPar11, lblPar12, lblPar13, lblPar14, lblPar15, _
            lblPar16, lblPar17, lblPar18}

        m_lblYards = New Label() {lblYards1, lblYards2, lblYards3, lblYards4, _
            lblYards5, lblYards6, lblYards7, lblYards8, _
            lblYards9, lblYards10, lblYards11, lblYards12, _
            lblYards13, lblYards14, lblYards15, lblYards16, _
            lblYards17, lblYards18}

        m_txtGross = New GARMEREXTextbox() {txtGross1, txtGross2, txtGross3, txtGross4, txtGross5, txtGross6, txtGross7, txtGross8, txtGross9, txtGross10, _
            txtGross11, txtGross12, txtGross13, txtGross14, txtGross15, txtGross16, txtGross17, txtGross18}

        ' Hack for dragging form using control
        ctls = New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(Me)
        For Each ctl In ctls
            AddHandler ctl.MouseDown, AddressOf MouseDownHandler
            AddHandler ctl.MouseMove, AddressOf MouseMoveHandler
        Next ctl

        ' Set up score textboxes
        For Each txt In m_txtGross
            txt.CharacterCasing = CharacterCasing.Upper
            AddHandler txt.TextChanged, AddressOf ScoreChangedHandler
            AddHandler txt.KeyPress, AddressOf KeyPressHandler
            AddHandler txt.KeyUp, AddressOf AutoAdvanceHandler
            AddHandler txt.GotFocus, AddressOf HoleTrackerHandler
        Next txt  ' txt In m_txtGross
    End Sub  ' SetupControl()

    ''' <summary>
    ''' Blocks every key except digits, backspace and x/X. Enter stays blocked; with auto-advance
    ''' off it raises EnterPressed, and with it on the move happens in AutoAdvanceHandler on key-up.
    ''' </summary>
    Private Sub KeyPressHandler(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        e.Handled = Not Char.IsDigit(e.KeyChar)
        If e.Handled Then
            ' Allow X's and backspace
            Select Case e.KeyChar
            Case Convert.ToChar(Keys.Back), mc_chrXLower, mc_chrXUpper
                e.Handled = False
            Case ControlChars.Cr
                If m_bEnterAutoAdvance = False Then
                    RaiseEvent EnterPressed(Me, Nothing)
                End If
            End Select
        End If  ' e.Handled
    End Sub  ' KeyPressHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    ''' <summary>
    ''' Works on key-up, after the text has changed. Enter (only when auto-advance is on) and Right
    ''' move forward, Left moves back; the last shown box (18, or 9 in nine-hole modes) and box 1
    ''' leave the card through the parent form only when AdvanceOutOfCard is set, otherwise focus
    ''' stays.
    ''' </summary>
    Private Sub AutoAdvanceHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim bLastControl As Boolean

        Select Case e.KeyCode
        Case Keys.Enter, Keys.Right
            If m_bEnterAutoAdvance OrElse e.KeyCode = Keys.Right Then
                Select Case m_nSide
                Case DisplaySide.Side18
                    bLastControl = sender Is txtGross18
                Case Else
                    bLastControl = sender Is txtGross9
                End Select

                If bLastControl Then
                    ' Handle last control
                    If m_bAdvanceOutOfCard Then
                        Me.ParentForm.SelectNextControl(Me, True, True, True, True)
                    End If  ' m_bAdvanceOutOfCard
                Else
                    ' Within the card the search wraps, but the last-box test above stops Enter
                    ' and Right from wrapping back to hole 1.
                    SelectNextControl(CType(sender, Control), True, True, True, True)
                End If  ' bLastControl
            End If  '  m_bEnterAutoAdvance OrElse e.KeyCode = Keys.Right
        Case Keys.Left
            If sender Is txtGross1 Then
                ' First control
                If m_bAdvanceOutOfCard Then
                    Me.ParentForm.SelectNextControl(Me, False, True, True, True)
                End If  ' m_bAdvanceOutOfCard 
            Else
                SelectNextControl(CType(sender, Control), False, True, True, True)
            End If
        End Select
    End Sub  ' AutoAdvanceHandler(ByVal sender As Object, ByVal e As KeyEventArgs)

    ''' <summary>
    ''' Runs on every text change of a score box, including ones set by code.
    ''' </summary>
    Private Sub ScoreChangedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim szHole As String
        Dim nHole As Integer
        Dim txtGross As GARMEREXTextbox
        Dim nGross As Integer
        Dim szPar As String
        Dim nPar As Integer
        Dim bNoScore As Boolean

        txtGross = CType(sender, GARMEREXTextbox)
        szHole = txtGross.Name.Substring(8)
        ' Hole number is used below as a one-based index into the par labels.
        nHole = Convert.ToInt32(szHole)

        bNoScore = False
        If txtGross.Text Is Nothing OrElse txtGross.Text.Length = 0 Then
            nGross = 0
        ElseIf txtGross.Text.ToUpper().Contains(mc_szX) Then
            ' An X typed or pasted beside a digit ("1X") leaves the X alone, so the box never holds
            ' a mix; setting the text runs this handler again for the X.
            If txtGross.Text.Length > 1 Then txtGross.Text = mc_szX : Return
            bNoScore = True
            ' X marks a finished hole without a number; -1 keeps it out of the par colouring
            ' below.
            nGross = -1
        Else
            nGross = Convert.ToInt32(txtGross.Text)
        End If

        ' A leading 1 allows a second digit; any other score fixes the box at one character.
        ' Typing 1 then 2 gives 12 and MaxLength drops back to 1, so scores of 20 or more cannot
        ' be typed.
        If nGross = 1 Then
            ' Double-digit scores allowed for '1', for 10, 11, 12, etc.
            txtGross.MaxLength = 2
        Else
            txtGross.MaxLength = 1
        End If

        If m_bNoSum = False Then
            ' A score above 1, or an X, is complete and moves focus on; a lone 1 waits, since it
            ' may begin 10-19, so a score of 1 needs Enter or Right to advance.
            If nGross > 1 OrElse bNoScore Then
                ' Score is complete, so jump on to next
                If SelectNextControl(txtGross, True, True, True, False) = False AndAlso m_bAdvanceOutOfCard Then
                    Me.Parent.SelectNextControl(Me, True, True, True, True)
                End If  ' SelectNextControl(txtGross, True, True, True, False) = False
            End If  ' nGross > 1
            SumControls(m_txtGross, lblGrossFront, lblGrossBack, lblGrossTotal)
        End If  ' m_bNoSum = False

        ' Handle whether to show as red/blue/black against par
        szPar = m_lblPar(nHole - 1).Text
        ' Empty boxes, X and holes without a par stay black.
        If nGross = 0 OrElse szPar Is Nothing OrElse szPar.Length = 0 OrElse bNoScore Then
            txtGross.ForeColor = Color.Black
        Else
            nPar = Convert.ToInt32(szPar)
            ' Under par is red, par is blue and over par is black; par 4 with score 3 gives red.
            If nPar > nGross Then
                txtGross.ForeColor = Color.Red
            ElseIf nPar = nGross Then
                txtGross.ForeColor = Color.Blue
            Else
                txtGross.ForeColor = Color.Black
            End If
        End If

        If m_bNoSum = False Then
            RaiseEvent ScoreChanged(Me, Nothing)
        End If  ' m_bNoSum = False
    End Sub  ' ScoreChangedHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)

#End Region  ' Add event handlers

#Region "Read-only methods"

    ''' <summary>
    ''' True when every shown box holds text; an X counts as filled, and nothing checks that the
    ''' text is a number.
    ''' </summary>
    Public Function CardCompleted() As Boolean
        Dim bValid As Boolean
        Dim nIndex As Integer
        Dim nLast As Integer
        Dim nFirst As Integer

        bValid = True
        ' Check all
        Select Case m_nSide
        Case DisplaySide.Front, DisplaySide.Back
            nFirst = 0
            nLast = 8
        Case DisplaySide.Side18
            nFirst = 0
            nLast = 17
        Case Else
            ' Always True
        End Select

        For nIndex = nFirst To nLast
            If m_txtGross(nIndex).Text Is Nothing OrElse m_txtGross(nIndex).Text.Length = 0 Then
                bValid = False
                Exit For
            End If
        Next nIndex
        Return bValid
    End Function  ' CardCompleted()

#End Region ' Read-only methods

#Region "Overrides"

    ''' <summary>
    ''' For message number 7 with ReturnToCurrentHole set, the tracked box is focused and the
    ''' message is not passed to the base control. m_nHoleLast starts at 1, so that is hole 1 until
    ''' a box takes focus.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = 7 Then
            If m_bKeepHoleFocus AndAlso m_nHoleLast >= 1 Then
                m_txtGross(m_nHoleLast - 1).Focus()
            Else
                MyBase.WndProc(m)
            End If
        Else
            MyBase.WndProc(m)
        End If  ' m.Msg = 7
    End Sub  ' WndProc(ByRef m As System.Windows.Forms.Message)

    ''' <summary>
    ''' Only the first nine or all eighteen hole labels are renumbered; labels 10-18 keep their text
    ''' while hidden and are reset to 10-18 when Side18 is chosen again.
    ''' </summary>
    Private Sub DrawControl()
        Dim nIndex As Integer
        Dim nCount As Integer
        Dim nStart As Integer
        Dim bShowBack As Boolean

        bShowBack = m_nSide = DisplaySide.Side18
        pnlGrossBack.Visible = bShowBack
        pnlHoleBack.Visible = bShowBack
        pnlParBack.Visible = bShowBack
        pnlYardsBack.Visible = bShowBack

        If bShowBack Then
            nCount = 18
        Else
            nCount = 9
        End If

        If m_nSide = DisplaySide.Back Then
            ' Back mode reuses boxes 0-8, so index 0 is labelled 10 and index 8 is labelled 18.
            nStart = 10
        Else
            nStart = 1
        End If

        ' Setup holes
        For nIndex = 0 To nCount - 1
            ' Manual offset, so the back nine starts with 10 at index 0
            m_lblHole(nIndex).Text = (nIndex + nStart).ToString
        Next nIndex  ' nIndex = 0 To nCount - 1

        ' Out / total toggle
        Select Case m_nSide
        Case DisplaySide.Side18
            lblHoleFront.Text = "Out"
        Case DisplaySide.Front, DisplaySide.Back
            lblHoleFront.Text = "Total"
        Case Else
            ' No need to change
        End Select  ' m_nSide

    End Sub  ' DrawControl()

#End Region  ' Overrides

#Region "Button Handlers"

    ''' <summary>
    ''' Sums all 18 controls: indexes 0-8 go to the front, 9-17 to the back. Empty cells are
    ''' skipped, so partial sums are shown; any non-numeric text such as X blanks its half and the
    ''' total. For example, front nine all 4 and back empty shows 36, blank, 36. A sum of zero also
    ''' shows blank.
    ''' </summary>
    Private Sub SumControls(ByVal objCtrl() As Control, ByVal lblFront As Label, ByVal lblBack As Label, ByVal lblTotal As Label)
        Dim nIndex As Integer
        Dim szValue As String
        Dim dblValue As Double
        Dim nValue As Integer
        Dim nTotal As Integer
        Dim nBack As Integer
        Dim nFront As Integer
        Dim bFrontEmpty As Boolean
        Dim bBackEmpty As Boolean

        nIndex = 0
        Do
            szValue = objCtrl(nIndex).Text
            If szValue IsNot Nothing AndAlso szValue.Length > 0 Then
                dblValue = 0
                If Double.TryParse(szValue, Globalization.NumberStyles.Integer, Globalization.CultureInfo.CurrentCulture, dblValue) = True Then
                    nValue = Convert.ToInt32(dblValue)
                    nTotal += nValue
                    If nIndex <= 8 Then
                        nFront += nValue
                    Else
                        nBack += nValue
                    End If  ' nIndex <= 8
                Else  ' Set to true so won't display partial
                    If nIndex <= 8 Then
                        bFrontEmpty = True
                    Else
                        bBackEmpty = True

                    End If  ' nIndex <= 8
                End If  ' Double.TryParse ...
            End If  '  szValue IsNot Nothing AndAlso szValue.Length > 0
            nIndex += 1
        Loop While nIndex <= 17

        ' Front and back are judged separately, so an X on the back still leaves a valid front
        ' total showing.
        If nFront > 0 AndAlso bFrontEmpty = False Then
            lblFront.Text = nFront.ToString
        Else
            lblFront.Text = Nothing
        End If

        If nBack > 0 AndAlso bBackEmpty = False Then
            lblBack.Text = nBack.ToString
        Else
            lblBack.Text = Nothing
        End If

        If nTotal > 0 AndAlso bFrontEmpty = False AndAlso bBackEmpty = False Then
            lblTotal.Text = nTotal.ToString
        Else
            lblTotal.Text = Nothing
        End If
    End Sub  ' SumControls(ByVal objCtrl() As Control, ByVal lblFront As Label, ByVal lblBack As Label, ByVal lblTotal As Label)

#End Region  ' Button Handlers

#Region "Other Handlers"

    ''' <summary>
    ''' Focusing the card itself sends focus on to the first empty score box from the start tee.
    ''' </summary>
    Private Sub Scorecard_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        SetNextHole()
    End Sub

    ''' <summary>
    ''' Side18 shows all boxes; Front and Back both show only boxes 0-8, differing in the hole
    ''' numbers drawn.
    ''' </summary>
    Public Enum DisplaySide
        Side18
        Front
        Back
    End Enum

#End Region  ' Other Handlers

End Class
