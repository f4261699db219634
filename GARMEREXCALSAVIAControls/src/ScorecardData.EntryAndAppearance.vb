' Runs a golf scorecard entry grid of up to 18 holes, each with a par, a yardage and an HCP box,
' plus front, back and total labels. SetupControl gathers the designer's boxes into hole-ordered
' arrays and wires their events. After that, typing in a box sums its row, raises a change event
' and may move focus on, and leaving a yardage box fills in that hole's par. Bulk loads, property
' setters and clears raise m_bNoSum so the per-box handlers skip their work, then sum once;
' m_bNoAdvance likewise stops focus jumps while par is written from code. The Holes setting bounds
' the data loops and shows or hides holes 10 to 18, and the CardCompleted functions require each
' row to be fully filled or fully blank, with no repeated HCP.
Imports GARMEREX.Infrastructure.Utilities.Forms

Partial Public Class ScorecardData
    Inherits System.Windows.Forms.UserControl

#Region "Events"
    ''' <summary>
    ''' Sender/EventArgs shape for the HCP change notification; HCPChanged raises it with Nothing as
    ''' the event args.
    ''' </summary>
    Public Delegate Sub HCPChangeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Same shape for par changes; ParChanged raises its event with Nothing as the event args.
    ''' </summary>
    Public Delegate Sub ParChangeEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "Public Enums"
    ''' <summary>
    ''' Each member's value is the hole count itself, so code can use it directly as a loop bound
    ''' (m_nHoles - 1) and as the highest legal HCP in HCPValidating.
    ''' </summary>
    Public Enum ScorecardHoles
        ''' <summary>
        ''' Full card: all 18 boxes per row are in use and the back-nine and total labels are shown.
        ''' </summary>
        Holes18 = 18
        ''' <summary>
        ''' Half card: only indices 0 to 8 are read, written or checked, and SetupHolesDisplay hides
        ''' the rest.
        ''' </summary>
        Holes9 = 9
    End Enum

    ''' <summary>
    ''' Chooses which yardage-to-par table YardsValidated applies.
    ''' </summary>
    Public Enum ScorecardGender
        Male = 0
        ''' <summary>
        ''' Any value other than Male, not just Female, takes the shorter-yardage table in
        ''' YardsValidated.
        ''' </summary>
        Female = 1
    End Enum
#End Region

#Region "Properties"
    Public Property Holes() As ScorecardHoles
        Get
            Return m_nHoles
        End Get
        Set(ByVal nHoles As ScorecardHoles)
            ' The layout is rebuilt only on an actual change. SetupHolesDisplay indexes m_lblHole
            ' and the text box arrays, so a change must not come before SetupControl has filled
            ' them.
            If nHoles <> m_nHoles Then
                m_nHoles = nHoles
                SetupHolesDisplay()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read only by AutoAdvanceHandler. When False, Enter does nothing, and only the typed-value
    ''' advances in the Changed handlers move focus.
    ''' </summary>
    Public Property EnterAutoAdvance() As Boolean
        Get
            Return m_bEnterAutoAdvance
        End Get
        Set(ByVal Value As Boolean)
            m_bEnterAutoAdvance = Value
        End Set
    End Property

    Public Property Gender() As ScorecardGender
        Get
            Return m_nGender
        End Get
        Set(ByVal nGender As ScorecardGender)
            ' No redisplay or recalculation happens here; the new value only affects pars derived
            ' at later yardage validations.
            m_nGender = nGender
        End Set
    End Property
#End Region

#Region "Public Functions"
    ''' <summary>
    ''' Fills the par, yardage and HCP boxes of the current hole count from three parallel arrays,
    ''' where index 0 is hole 1.
    ''' </summary>
    Public Sub LoadControl(ByVal nPar() As Int32, _
                      ByVal nYards() As Int32, _
                      ByVal nHCP() As Int32)
        ' Suppresses the sum, auto-advance and change event in each TextChanged handler while
        ' boxes are filled one by one, so focus does not jump across the card during a load.
        m_bNoSum = True

        Dim x As Int32
        ' Only the first m_nHoles boxes are touched; on a 9-hole card, boxes 10 to 18 keep
        ' whatever they held.
        For x = 0 To m_nHoles - 1
            ' A Nothing array, a short array or a value of zero or below all leave the box blank.
            ' For example, nPar = {4, 3} on a 9-hole card fills holes 1 and 2 and blanks holes 3
            ' to 9.
            If Not IsNothing(nPar) AndAlso nPar.Length > x AndAlso nPar(x) > 0 Then
                m_txtPar(x).Text = nPar(x).ToString()
            Else
                m_txtPar(x).Text = Nothing
            End If

            If Not IsNothing(nYards) AndAlso nYards.Length > x AndAlso nYards(x) > 0 Then
                m_txtYards(x).Text = nYards(x).ToString()
            Else
                m_txtYards(x).Text = Nothing
            End If

            If Not IsNothing(nHCP) AndAlso nHCP.Length > x AndAlso nHCP(x) > 0 Then
                m_txtHCP(x).Text = nHCP(x).ToString()
            Else
                m_txtHCP(x).Text = Nothing
            End If
        Next

        ' The flag must be cleared before summing, so the rows are totalled once from the final
        ' contents. HCP has no totals, so only par and yards are summed.
        m_bNoSum = False

        SumControls(m_txtPar, lblParFront, lblParBack, lblParTotal)
        SumControls(m_txtYards, lblYardsFront, lblYardsBack, lblYardsTotal)
    End Sub

    'added mouse handlers
    Private Sub MouseDownHandler(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles lblHole1.MouseDown
        ' Forwards a child's mouse press to this control's own MouseDown listeners. The event args
        ' are passed unchanged, so their coordinates are relative to the child, not to the
        ' scorecard.
        MyBase.OnMouseDown(e)
    End Sub

    Private Sub MouseMoveHandler(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles lblHole1.MouseMove
        ' Forwards mouse movement the same way, with the child's coordinates.
        MyBase.OnMouseMove(e)
    End Sub

#End Region

#Region "Private Functions"

    ''' <summary>
    ''' Must run before the arrays are used: every other method addresses hole n through index n - 1
    ''' of m_lblHole, m_txtPar, m_txtYards and m_txtHCP, which are built here in hole order.
    ''' </summary>
    Private Sub SetupControl()
        Dim lblaryHoleTemp(17) As System.Windows.Forms.Label

        lblaryHoleTemp(0) = lblHole1
        lblaryHoleTemp(1) = lblHole2
        lblaryHoleTemp(2) = lblHole3
        lblaryHoleTemp(3) = lblHole4
        lblaryHoleTemp(4) = lblHole5
        lblaryHoleTemp(5) = lblHole6
        lblaryHoleTemp(6) = lblHole7
        lblaryHoleTemp(7) = lblHole8
        lblaryHoleTemp(8) = lblHole9
        lblaryHoleTemp(9) = lblHole10
        lblaryHoleTemp(10) = lblHole11
        lblaryHoleTemp(11) = lblHole12
        lblaryHoleTemp(12) = lblHole13
        lblaryHoleTemp(13) = lblHole14
        lblaryHoleTemp(14) = lblHole15
        lblaryHoleTemp(15) = lblHole16
        lblaryHoleTemp(16) = lblHole17
        lblaryHoleTemp(17) = lblHole18

        m_lblHole = lblaryHoleTemp

        Dim txtTemp(17) As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric

        txtTemp(0) = txtPar1
        txtTemp(1) = txtPar2
        txtTemp(2) = txtPar3
        txtTemp(3) = txtPar4
        txtTemp(4) = txtPar5
        txtTemp(5) = txtPar6
        txtTemp(6) = txtPar7
        txtTemp(7) = txtPar8
        txtTemp(8) = txtPar9
        txtTemp(9) = txtPar10
        txtTemp(10) = txtPar11
        txtTemp(11) = txtPar12
        txtTemp(12) = txtPar13
        txtTemp(13) = txtPar14
        txtTemp(14) = txtPar15
        txtTemp(15) = txtPar16
        txtTemp(16) = txtPar17
        txtTemp(17) = txtPar18

        m_txtPar = txtTemp

        ' ReDim allocates a fresh array. Refilling the old one would overwrite the boxes that
        ' m_txtPar already references, because the field holds the same array object, not a copy.
        ReDim txtTemp(17)
        txtTemp(0) = txtYards1
        txtTemp(1) = txtYards2
        txtTemp(2) = txtYards3
        txtTemp(3) = txtYards4
        txtTemp(4) = txtYards5
        txtTemp(5) = txtYards6
        txtTemp(6) = txtYards7
        txtTemp(7) = txtYards8
        txtTemp(8) = txtYards9
        txtTemp(9) = txtYards10
        txtTemp(10) = txtYards11
        txtTemp(11) = txtYards12
        txtTemp(12) = txtYards13
        txtTemp(13) = txtYards14
        txtTemp(14) = txtYards15
        txtTemp(15) = txtYards16
        txtTemp(16) = txtYards17
        txtTemp(17) = txtYards18

        m_txtYards = txtTemp

        ' A new array again, so m_txtYards keeps its own yardage boxes.
        ReDim txtTemp(17)
        txtTemp(0) = txtHCP1
        txtTemp(1) = txtHCP2
        txtTemp(2) = txtHCP3
        txtTemp(3) = txtHCP4
        txtTemp(4) = txtHCP5
        txtTemp(5) = txtHCP6
        txtTemp(6) = txtHCP7
        txtTemp(7) = txtHCP8
        txtTemp(8) = txtHCP9
        txtTemp(9) = txtHCP10
        txtTemp(10) = txtHCP11
        txtTemp(11) = txtHCP12
        txtTemp(12) = txtHCP13
        txtTemp(13) = txtHCP14
        txtTemp(14) = txtHCP15
        txtTemp(15) = txtHCP16
        txtTemp(16) = txtHCP17
        txtTemp(17) = txtHCP18

        m_txtHCP = txtTemp

        'Get a list of all our controls for handling below
        Dim ctls As GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList = New GARMEREX.Infrastructure.Utilities.Forms.GARMEREXControlList(Me)

        'added mouse handlers for every control including this one
        'so mouse events get to this control from child controls
        Dim ctlTemp As System.Windows.Forms.Control
        ' Every control in the list, which by the comment above includes this one, forwards
        ' MouseDown and MouseMove to the handlers above.
        For Each ctlTemp In ctls
            AddHandler ctlTemp.MouseDown, AddressOf Me.MouseDownHandler
            AddHandler ctlTemp.MouseMove, AddressOf Me.MouseMoveHandler
        Next


        Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric

        ' HCP boxes get Validating, so an out-of-range handicap can keep focus in the box; they
        ' are never summed.
        For Each txtControl In m_txtHCP
            AddHandler txtControl.TextChanged, AddressOf HCPChanged
            AddHandler txtControl.Validating, AddressOf HCPValidating
            AddHandler txtControl.KeyUp, AddressOf AutoAdvanceHandler
        Next

        ' Par boxes get no validation handler; besides being typed, they are written by
        ' YardsValidated.
        For Each txtControl In m_txtPar
            AddHandler txtControl.TextChanged, AddressOf ParChanged
            AddHandler txtControl.KeyUp, AddressOf AutoAdvanceHandler
        Next

        ' Yardage boxes use Validated, which runs only after validation succeeds, to derive the
        ' hole's par.
        For Each txtControl In m_txtYards
            AddHandler txtControl.TextChanged, AddressOf YardsChanged
            AddHandler txtControl.Validated, AddressOf YardsValidated
            AddHandler txtControl.KeyUp, AddressOf AutoAdvanceHandler
        Next

    End Sub

    ''' <summary>
    ''' Moves focus forward when Enter is released in any entry box, if EnterAutoAdvance is on.
    ''' </summary>
    Private Sub AutoAdvanceHandler(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Enter
                If m_bEnterAutoAdvance Then
                    ' The HCP box of the last hole in play counts as the end of the card. On a
                    ' 9-hole card that is txtHCP9, because the later boxes are hidden.
                    If (sender Is Me.txtHCP18 AndAlso m_nHoles = ScorecardHoles.Holes18) OrElse _
                      (sender Is Me.txtHCP9 AndAlso m_nHoles = ScorecardHoles.Holes9) Then
                        ' The parent form picks the next tab stop after the whole scorecard, so
                        ' focus leaves the control instead of wrapping inside it.
                        Me.ParentForm. _
                            SelectNextControl(Me, True, True, True, True)
                    Else
                        ' Otherwise the next tab stop after the sender within this control,
                        ' wrapping back to the first if none follows.
                        Me.SelectNextControl(sender, True, True, True, True)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every par edit: it auto-advances on a plausible par, re-totals the par row and
    ''' raises ParChange.
    ''' </summary>
    Private Sub ParChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim txtSender As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric = _
            CType(sender, GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric)

        ' The prefix "txtPar" is six characters, so a box named txtPar12 yields 12. A box name
        ' without a number after the prefix makes Convert.ToInt32 throw.
        Dim szTemp As String = txtSender.Name.Substring(6)
        Dim nIndex As Int32 = Convert.ToInt32(szTemp)

        ' Skipped entirely during LoadControl, the Par setter and ClearPar, which sum once
        ' themselves.
        If Not m_bNoSum Then

            'Auto advance if data valid
            If Not m_bNoAdvance AndAlso _
                Not txtSender.Text Is Nothing AndAlso _
                txtSender.Text.Length > 0 Then
                Dim nPar As Int32 = Convert.ToInt32(txtSender.Text)
                ' Only pars 3 to 6 move focus on. Typing 4 jumps at once, while 2 or 7 leaves
                ' focus in the box for correction.
                If nPar >= 3 AndAlso nPar <= 6 Then
                    ' The last argument is False (no wrap), so at the control's last tab stop
                    ' focus stays put.
                    Me.SelectNextControl(txtSender, True, True, True, False)
                End If
            End If

            SumControls(m_txtPar, lblParFront, lblParBack, lblParTotal)

            RaiseEvent ParChange(Me, Nothing)

        End If
    End Sub

    ''' <summary>
    ''' Rejects a handicap outside 1 to the hole count. On a 9-hole card, 12 cancels and keeps focus
    ''' in the box; an empty box always passes.
    ''' </summary>
    Private Sub HCPValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim txtSender As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric = _
            CType(sender, GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric)

        If Not txtSender.Text Is Nothing AndAlso txtSender.Text.Length > 0 Then
            Dim nHCP As Int32 = Convert.ToInt32(txtSender.Text)

            ' Converting the enum gives 18 or 9 directly, the hole count.
            If nHCP < 1 OrElse nHCP > CType(m_nHoles, Int32) Then
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on every HCP edit: it may auto-advance and raises HCPChange, but there is no total to
    ''' update.
    ''' </summary>
    Private Sub HCPChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtSender As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric = _
            CType(sender, GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric)

        ' The prefix "txtHCP" is also six characters, so txtHCP7 yields 7.
        Dim szTemp As String = txtSender.Name.Substring(6)
        Dim nIndex As Int32 = Convert.ToInt32(szTemp)

        If Not m_bNoSum Then
            'Auto advance if data valid
            If Not m_bNoAdvance AndAlso _
                Not txtSender.Text Is Nothing AndAlso _
                txtSender.Text.Length > 0 Then

                Dim nHCP As Int32 = Convert.ToInt32(txtSender.Text)
                ' On an 18-hole card, a typed 1 does not advance, which leaves room for a second
                ' digit (10 to 18), while 2 through 18 advance at once. On a 9-hole card every
                ' non-empty value advances.
                If m_nHoles = ScorecardHoles.Holes9 OrElse _
                  (nHCP > 1 AndAlso nHCP <= 18) Then
                    'Auto Advance
                    Me.SelectNextControl(txtSender, True, True, True, False)
                End If
            End If

            RaiseEvent HCPChange(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every yardage edit: it auto-advances once the number reaches three digits, re-totals
    ''' the yardage row and raises YardsChange.
    ''' </summary>
    Private Sub YardsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtSender As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric = _
            CType(sender, GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric)

        ' The prefix "txtYards" is eight characters, so txtYards3 yields 3.
        Dim szTemp As String = txtSender.Name.Substring(8)
        Dim nIndex As Int32 = Convert.ToInt32(szTemp)

        If Not m_bNoSum Then
            'Auto advance if data valid
            If Not m_bNoAdvance AndAlso _
                Not txtSender.Text Is Nothing AndAlso _
                txtSender.Text.Length > 0 Then

                Dim nYards As Int32 = Convert.ToInt32(txtSender.Text)
                ' Focus stays until the value reaches 100. Typing 385 advances only on the final
                ' 5, and a value below 100 never advances by itself.
                If nYards >= 100 Then
                    'Auto Advance
                    Me.SelectNextControl(txtSender, True, True, True, False)
                End If
            End If

            SumControls(m_txtYards, lblYardsFront, lblYardsBack, lblYardsTotal)

            RaiseEvent YardsChange(Me, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs after a yardage box passes validation, usually as focus leaves it, and writes a par for
    ''' the same hole.
    ''' </summary>
    Private Sub YardsValidated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim txtSender As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric = _
            CType(sender, GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric)

        ' The number comes from the box name, not from its position in the array; it is 1-based,
        ' hence nIndex - 1 below.
        Dim szTemp As String = txtSender.Name.Substring(8)
        Dim nIndex As Int32 = Convert.ToInt32(szTemp)

        'When the yardage is validated we will automatically set the par
        If Not txtSender.Text Is Nothing AndAlso txtSender.Text.Length > 0 Then
            Dim nYards As Int32 = Convert.ToInt32(txtSender.Text)
            Dim nPar As Integer

            ' Saves the caller's setting so it can be restored, and blocks the jump that
            ' ParChanged would otherwise make from the par box being written.
            Dim bTempNoAdvance As Boolean = m_bNoAdvance
            m_bNoAdvance = True

            'Par 3 0 - 250, Par 4 251 - 470, Par 5 471 - 690, Par 6 691 - 900
            If m_nGender = ScorecardGender.Male Then
                ' Any yardage above 690 is par 6, with no upper limit. For example, 470 gives par
                ' 4 and 471 gives par 5.
                Select Case nYards
                    Case Is <= 250
                        nPar = 3
                    Case 251 To 470
                        nPar = 4
                    Case 471 To 690
                        nPar = 5
                    Case Else
                        nPar = 6
                End Select
            Else
                ' The same four bands, shifted down: 210 or less is par 3, 211 to 400 par 4, 401
                ' to 590 par 5, and anything more par 6. For example, 420 yards is par 5 here but
                ' par 4 on the other table.
                Select Case nYards
                    Case Is <= 210
                        nPar = 3
                    Case 211 To 400
                        nPar = 4
                    Case 401 To 590
                        nPar = 5
                    Case Else
                        nPar = 6
                End Select
            End If

            ' This overwrites any par typed earlier. m_bNoSum is not raised, so ParChanged still
            ' re-totals the par row and raises ParChange.
            m_txtPar(nIndex - 1).Text = nPar.ToString()

            ' Restored only inside this block, since the flag changes only when a par is written.
            m_bNoAdvance = bTempNoAdvance

        End If

    End Sub

#End Region

#Region "Public Methods used to clear the control"
    ''' <summary>
    ''' Blanks all 18 par boxes, hidden ones included, with per-box handling suppressed, then totals
    ''' once so the labels reflect the empty row.
    ''' </summary>
    Public Sub ClearPar()
        m_bNoSum = True
        Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        For Each txtControl In m_txtPar
            txtControl.Text = Nothing
        Next
        m_bNoSum = False
        SumControls(m_txtPar, lblParFront, lblParBack, lblParTotal)
    End Sub

    ''' <summary>
    ''' m_bNoSum is not raised here, so each of the 18 blanked boxes runs HCPChanged, which skips
    ''' the advance for empty text but raises HCPChange once per box.
    ''' </summary>
    Public Sub ClearHCP()
        Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        For Each txtControl In m_txtHCP
            txtControl.Text = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Same pattern as ClearPar for the yardage row.
    ''' </summary>
    Public Sub ClearYards()
        m_bNoSum = True
        Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        For Each txtControl In m_txtYards
            txtControl.Text = Nothing
        Next
        m_bNoSum = False
        SumControls(m_txtYards, lblYardsFront, lblYardsBack, lblYardsTotal)
    End Sub

    Public Sub ClearAll()
        ' Yards are cleared first. Blanking text does not run YardsValidated, so no par is written
        ' back before ClearPar runs.
        ClearYards()
        ClearPar()
        ClearHCP()
    End Sub
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' True when the visible par boxes are all filled or all blank; false only for a partly filled
    ''' row.
    ''' </summary>
    Public Function CardCompletedPar() As Boolean
        Return CardCompleted(m_txtPar)
    End Function

    Public Function CardCompletedYards() As Boolean
        Return CardCompleted(m_txtYards)
    End Function

    ''' <summary>
    ''' Adds a uniqueness rule to the fill check. On an 18-hole card with two boxes both holding 5,
    ''' this returns False; an all-blank row returns True without scanning.
    ''' </summary>
    Public Function CardCompletedHCP() As Boolean
        Dim bEmpty As Boolean

        ' bEmpty comes back True only when every visible HCP box is blank.
        If CardCompleted(m_txtHCP, bEmpty) Then
            Dim bNoDuplicates As Boolean = True
            If Not bEmpty Then
                Dim alValues As New ArrayList

                Dim txtCtl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
                ' Only the first m_nHoles boxes are scanned: boxes hidden for 9 holes keep their text.
                For x As Int32 = 0 To m_nHoles - 1
                    txtCtl = m_txtHCP(x)
                    If txtCtl.Text Is Nothing OrElse txtCtl.Text.Length = 0 Then
                        Exit For
                    End If
                    ' Values are compared as integers, so 05 and 5 count as duplicates.
                    If alValues.Contains(Convert.ToInt32(txtCtl.Text)) Then
                        bNoDuplicates = False
                        Exit For
                    Else
                        alValues.Add(Convert.ToInt32(txtCtl.Text))
                    End If
                Next
            End If
            Return bNoDuplicates
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' OrElse stops at the first incomplete row, so the HCP duplicate scan runs only when par and
    ''' yards both pass.
    ''' </summary>
    Public Function CardCompleted() As Boolean
        If Not CardCompletedPar() OrElse _
          Not CardCompletedYards() OrElse _
          Not CardCompletedHCP() Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Scans only the first m_nHoles boxes. With 9 holes and 5 filled, bFull is False and bHasData
    ''' True, so the result is False; with 0 filled it is True and bEmpty is set True.
    ''' </summary>
    Private Function CardCompleted(ByVal txt() As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric, _
      Optional ByRef bEmpty As Boolean = False) As Boolean
        Dim bFull As Boolean = True
        Dim bHasData As Boolean = False
        Dim x As Int32
        For x = 0 To m_nHoles - 1
            If txt(x).Text Is Nothing OrElse txt(x).Text.Length = 0 Then
                bFull = False
            Else
                bHasData = True
            End If
        Next

        bEmpty = Not bHasData


        ' A row counts as complete when it is entirely full or entirely empty; only a mix fails.
        If Not bFull AndAlso bHasData Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Hidden from the property grid and left out of designer-generated code, so the array is set
    ''' only at run time.
    ''' </summary>
    <System.ComponentModel.Browsable(False), _
        System.ComponentModel. _
        DesignerSerializationVisibility(System.ComponentModel. _
        DesignerSerializationVisibility.Hidden)> _
   Property Par() As Int32()
        Get
            ' The length follows the current hole count, so the returned array has 9 or 18
            ' elements.
            Dim aryTemp(m_nHoles - 1) As Int32

            Dim x As Int32
            For x = 0 To aryTemp.Length - 1
                Dim szTemp As String = m_txtPar(x).Text
                If Not szTemp Is Nothing AndAlso szTemp.Length > 0 Then
                    ' Blank boxes stay 0 in the result, and the setter turns 0 back into a blank,
                    ' so a get followed by a set leaves the boxes unchanged.
                    aryTemp(x) = Convert.ToInt32(szTemp)
                End If
            Next

            Return aryTemp
        End Get
        Set(ByVal ary() As Int32)
            ' Same as LoadControl for the par row: handlers are suppressed, entries of 0 or less
            ' or past the end become blank, and the row is summed once at the end.
            m_bNoSum = True
            Dim x As Int32
            For x = 0 To m_nHoles - 1
                If Not IsNothing(ary) AndAlso ary.Length > x AndAlso ary(x) > 0 Then
                    m_txtPar(x).Text = ary(x).ToString()
                Else
                    m_txtPar(x).Text = Nothing
                End If
            Next
            m_bNoSum = False
            SumControls(m_txtPar, lblParFront, lblParBack, lblParTotal)
        End Set
    End Property

    <System.ComponentModel.Browsable(False), _
        System.ComponentModel. _
        DesignerSerializationVisibility(System.ComponentModel. _
        DesignerSerializationVisibility.Hidden)> _
         Property Yards() As Int32()
        Get
            ' Same layout as the Par getter: one element per hole in play, 0 for a blank box.
            Dim aryTemp(m_nHoles - 1) As Int32

            Dim x As Int32
            For x = 0 To aryTemp.Length - 1
                Dim szTemp As String = m_txtYards(x).Text
                If Not szTemp Is Nothing AndAlso szTemp.Length > 0 Then
                    aryTemp(x) = Convert.ToInt32(szTemp)
                End If
            Next

            Return aryTemp
        End Get
        Set(ByVal ary() As Int32)
            ' Same suppression and single sum as the Par setter, applied to the yardage row.
            m_bNoSum = True
            Dim x As Int32
            For x = 0 To m_nHoles - 1
                If Not IsNothing(ary) AndAlso ary.Length > x AndAlso ary(x) > 0 Then
                    m_txtYards(x).Text = ary(x).ToString()
                Else
                    m_txtYards(x).Text = Nothing
                End If
            Next
            m_bNoSum = False
            SumControls(m_txtYards, lblYardsFront, lblYardsBack, lblYardsTotal)
        End Set
    End Property

    <System.ComponentModel.Browsable(False), _
       System.ComponentModel. _
       DesignerSerializationVisibility(System.ComponentModel. _
       DesignerSerializationVisibility.Hidden)> _
           Property HCP() As Int32()
        Get
            ' One element per hole in play, 0 for a blank box.
            Dim aryTemp(m_nHoles - 1) As Int32

            Dim x As Int32
            For x = 0 To aryTemp.Length - 1
                Dim szTemp As String = m_txtHCP(x).Text
                If Not szTemp Is Nothing AndAlso szTemp.Length > 0 Then
                    aryTemp(x) = Convert.ToInt32(szTemp)
                End If
            Next

            Return aryTemp
        End Get
        Set(ByVal ary() As Int32)
            ' No SumControls call follows, as HCP has no totals. With m_bNoSum set, HCPChange is
            ' not raised for these writes.
            m_bNoSum = True
            Dim x As Int32
            For x = 0 To m_nHoles - 1
                If Not IsNothing(ary) AndAlso ary.Length > x AndAlso ary(x) > 0 Then
                    m_txtHCP(x).Text = ary(x).ToString()
                Else
                    m_txtHCP(x).Text = Nothing
                End If
            Next
            m_bNoSum = False
        End Set
    End Property

#End Region

#Region "Appearance Properties"
    ''' <summary>
    ''' The getter reads the front label only; the setter colours the front, back and total labels
    ''' together.
    ''' </summary>
    Property BackColorHoleTotals() As System.Drawing.Color
        Get
            Return lblHoleFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHoleFront.BackColor = Value
            lblHoleBack.BackColor = Value
            lblHoleTotal.BackColor = Value
        End Set
    End Property
    Property ForeColorHoleTotals() As System.Drawing.Color
        Get
            Return lblHoleFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHoleFront.ForeColor = Value
            lblHoleBack.ForeColor = Value
            lblHoleTotal.ForeColor = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter colours all 18 hole labels, hidden ones included, so the colour still holds after
    ''' switching to 18 holes. The getter reads hole 1.
    ''' </summary>
    Property BackColorHole() As System.Drawing.Color
        Get
            Return lblHole1.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim lblControl As System.Windows.Forms.Label
            For Each lblControl In m_lblHole
                lblControl.BackColor = Value
            Next
        End Set
    End Property
    Property ForeColorHole() As System.Drawing.Color
        Get
            Return lblHole1.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim lblControl As System.Windows.Forms.Label
            For Each lblControl In m_lblHole
                lblControl.ForeColor = Value
            Next
        End Set
    End Property
    ''' <summary>
    ''' Only the front label of the row is styled here.
    ''' </summary>
    Property BackColorHoleLabel() As System.Drawing.Color
        Get
            Return lblHoleLabelFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHoleLabelFront.BackColor = Value
        End Set
    End Property
    Property ForeColorHoleLabel() As System.Drawing.Color
        Get
            Return lblHoleLabelFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHoleLabelFront.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter reads the front label, and the setter applies the colour to all three par total
    ''' labels.
    ''' </summary>
    Property BackColorParTotals() As System.Drawing.Color
        Get
            Return lblParFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblParFront.BackColor = Value
            lblParBack.BackColor = Value
            lblParTotal.BackColor = Value
        End Set
    End Property
    Property ForeColorParTotals() As System.Drawing.Color
        Get
            Return lblParFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblParFront.ForeColor = Value
            lblParBack.ForeColor = Value
            lblParTotal.ForeColor = Value
        End Set
    End Property
    ''' <summary>
    ''' All 18 par boxes are coloured, and the getter reports hole 1's box.
    ''' </summary>
    Property BackColorPar() As System.Drawing.Color
        Get
            Return txtPar1.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtPar
                txtControl.BackColor = Value
            Next
        End Set
    End Property
    Property ForeColorPar() As System.Drawing.Color
        Get
            Return txtPar1.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtPar
                txtControl.ForeColor = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Styles the front par caption label only.
    ''' </summary>
    Property BackColorParLabel() As System.Drawing.Color
        Get
            Return lblParLabelFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblParLabelFront.BackColor = Value
        End Set
    End Property
    Property ForeColorParLabel() As System.Drawing.Color
        Get
            Return lblParLabelFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblParLabelFront.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Same three-label pattern for the yardage totals.
    ''' </summary>
    Property BackColorYardsTotals() As System.Drawing.Color
        Get
            Return lblYardsFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblYardsFront.BackColor = Value
            lblYardsBack.BackColor = Value
            lblYardsTotal.BackColor = Value
        End Set
    End Property
    Property ForeColorYardsTotals() As System.Drawing.Color
        Get
            Return lblYardsFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblYardsFront.ForeColor = Value
            lblYardsBack.ForeColor = Value
            lblYardsTotal.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' All 18 yardage boxes are coloured; the getter reports hole 1's box.
    ''' </summary>
    Property BackColorYards() As System.Drawing.Color
        Get
            Return txtYards1.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtYards
                txtControl.BackColor = Value
            Next
        End Set
    End Property
    Property ForeColorYards() As System.Drawing.Color
        Get
            Return txtYards1.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtYards
                txtControl.ForeColor = Value
            Next
        End Set
    End Property

    Property BackColorYardsLabel() As System.Drawing.Color
        Get
            Return lblYardsLabelFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblYardsLabelFront.BackColor = Value
        End Set
    End Property
    Property ForeColorYardsLabel() As System.Drawing.Color
        Get
            Return lblYardsLabelFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblYardsLabelFront.ForeColor = Value
        End Set
    End Property

    ''' <summary>
    ''' All 18 HCP boxes are coloured; the getter reports hole 1's box.
    ''' </summary>
    Property BackColorHCP() As System.Drawing.Color
        Get
            Return txtHCP1.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtHCP
                txtControl.BackColor = Value
            Next
        End Set
    End Property
    Property ForeColorHCP() As System.Drawing.Color
        Get
            Return txtHCP1.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            Dim txtControl As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
            For Each txtControl In m_txtHCP
                txtControl.ForeColor = Value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Styles the front HCP caption label only.
    ''' </summary>
    Property BackColorHCPLabel() As System.Drawing.Color
        Get
            Return lblHCPLabelFront.BackColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHCPLabelFront.BackColor = Value
        End Set
    End Property
    Property ForeColorHCPLabel() As System.Drawing.Color
        Get
            Return lblHCPLabelFront.ForeColor
        End Get
        Set(Value As System.Drawing.Color)
            lblHCPLabelFront.ForeColor = Value
        End Set
    End Property


#End Region

#Region "Appearance in general"
    ''' <summary>
    ''' Called by the Holes setter; it changes only what is shown and leaves the boxes' text as it
    ''' is.
    ''' </summary>
    Private Sub SetupHolesDisplay()
        If m_nHoles = ScorecardHoles.Holes18 Then
            ' On a 9-hole card the front nine are the whole round, so the front header reads
            ' "Total" instead.
            lblHoleFront.Text = "Front"
        Else
            lblHoleFront.Text = "Total"
        End If

        Dim bVisible As Boolean = m_nHoles = ScorecardHoles.Holes18

        lblHoleBack.Visible = bVisible
        lblHoleTotal.Visible = bVisible

        lblYardsBack.Visible = bVisible
        lblYardsTotal.Visible = bVisible

        lblParBack.Visible = bVisible
        lblParTotal.Visible = bVisible

        ' Indices 9 to 17 are holes 10 to 18; hiding them keeps their text, which the 9-hole loops
        ' elsewhere skip.
        For x As Int32 = 9 To 17
            m_lblHole(x).Visible = bVisible
            m_txtPar(x).Visible = bVisible
            m_txtHCP(x).Visible = bVisible
            m_txtYards(x).Visible = bVisible
        Next
    End Sub
#End Region

End Class
