Imports C1.Win.C1FlexGrid
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports GARMEREX.Infrastructure
Imports GARMEREX.Infrastructure.Controls
Imports GARMEREX.Infrastructure.Utilities
Imports GARMEREX.Infrastructure.Utilities.Forms

Partial Public Class Scorecard
    Inherits System.Windows.Forms.UserControl

#Region "Public Methods and Accessors"

    Public Sub PositionHoleCursor(ByVal nHole As Integer)
        Dim nHoles As Integer

        ' Determine how many holes are in this card
        Select Case m_nMode
            Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18 _
               , ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                ' Only the four 18-hole modes accept holes 10 to 18. Every other mode stops at
                ' 9.
                nHoles = 18
            Case Else
                nHoles = 9
        End Select

        ' If the hole number sent in is within the valid bounds focus on the control
        ' that represents that hole
        If nHole >= 1 And nHole <= nHoles Then
            m_txtGross(nHole - 1).Focus()
            ' This is called directly as well as through GotFocus, so the last hole is
            ' recorded even when Focus cannot take effect, for instance while the card is
            ' hidden.
            HoleTrackerHandler(m_txtGross(nHole - 1), Nothing)
        End If
    End Sub

    ' flag to determine if entering the last score on a card moves the focus to the next control on the form
    Public Property EnterAutoAdvance() As Boolean
        Get
            Return m_bEnterAutoAdvance
        End Get
        Set(ByVal value As Boolean)
            m_bEnterAutoAdvance = value
        End Set
    End Property

    ' this flag determines if the focus can jump ahead
    Public Property ReturnToCurrentHole() As Boolean
        Get
            Return m_bKeepHoleFocus
        End Get
        Set(ByVal value As Boolean)
            m_bKeepHoleFocus = value
        End Set
    End Property

    ' the mode determines which configuration this scorecard will use to control how many
    ' rows and holes wide it will be
    Public Property Mode() As ScorecardModes
        Get
            Return m_nMode
        End Get
        Set(ByVal value As ScorecardModes)
            ' Setting Mode always redraws, even when the value is unchanged.
            m_nMode = value

            ' since we may have changed the formats, draw the whole thing again
            DrawControl()
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public WriteOnly Property CourseHandicap18() As Integer
    Set(ByVal value As Integer)
        Dim nVal As Integer
        Dim nHole As Integer

        ' set the value into the property buffer for later usage
        m_nCH = value

        ' now that we have the CH in place, recalculate the ESC of the gross scores
        For Each txt As GARMEREXTextbox In m_txtGross
            ' This is reset on each pass so that an empty box sends 0 to the ESC calculation
            ' instead of the previous hole's score.
            nVal = 0
            ' The hole number is the text after the eighth character of the textbox name, so
            ' "txtGross12" gives 12. All 18 boxes are visited whatever the mode.
            nHole = Convert.ToInt32(txt.Name.Substring(8))

            ' get the value of the test control (all strings default to empty)
            If Not txt.Text Is Nothing AndAlso txt.Text.Length > 0 Then

                ' check for the capital X on the card
                If String.Compare(txt.Text, mc_szX, True) = 0 Then
                    nVal = mc_nXScore
                Else
                    ' The key filter admits only digits, backspace and X, so any text other
                    ' than X is expected to be a whole number here.
                    nVal = Convert.ToInt32(txt.Text)
                End If
            End If

            ' calculate the ESC of the score
            CalculateESC(nHole, nVal)
        Next

        ' sum the ESC controls
        SumControls(m_lblESC, Me.lblESCFront, Me.lblESCBack, Me.lblESCTotal)
    End Set
End Property

#End Region

#Region "Property Drawing Methods"

    'this function draws the holes on the card, and determines which of the various modes
    'to use when drawing the control
    Private Sub DrawControl()
        ' This is paired with ResumeLayout at the end, so the many size and position changes
        ' are laid out once.
        Me.SuspendLayout()

        ' place items in the control large enough so we can fill based on the mode
        Dim flOrigSize As Font
        Dim objSizeLabel As Size
        Dim objSizeHole As Size
        Dim objSizeTotal As Size
        Dim nOrigLeft As Integer
        Dim nOrigTop As Integer
        Dim nIndex As Integer
        Dim nCount As Integer
        Dim nNum As Integer

        ' setup font sizes/width/heights of elements for this mode
        Select Case m_nMode
            ' Only these normal modes use the control's own font. The large 9-hole and large
            ' 18-hole modes all fall to Case Else.
            Case ScorecardModes.VerticalNormal18, ScorecardModes.HorizontalNormal18 _
               , ScorecardModes.Normal9Front, ScorecardModes.Normal9Back
                flOrigSize = Me.Font
                objSizeLabel = New Size(mc_nWidthNormalLabel, mc_nHeightNormal)
                objSizeHole = New Size(mc_nWidthNormalHole, mc_nHeightNormal)
                objSizeTotal = New Size(mc_nWidthNormalTotal, mc_nHeightNormal)
            Case Else
                ' any mode not covered above will be handled as the vertical large mode
                flOrigSize = New Font("Arial", 12, FontStyle.Regular)
                objSizeLabel = New Size(mc_nWidthLargeLabel, mc_nHeightLarge)
                objSizeHole = New Size(mc_nWidthLargeHole, mc_nHeightLarge)
                objSizeTotal = New Size(mc_nWidthLargeTotal, mc_nHeightLarge)
        End Select

        ' set the font of all the elements
        SetFont(flOrigSize, Me.Controls)

        ' set positions of back elements to visible 
        ' (will be hidden if its a 9 hole card mode)
        ' and place items on the card
        Select Case m_nMode
            Case ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                ' if we're drawing the back elements make sure we set it to true
                pnlParBack.Visible = True
                pnlYardsBack.Visible = True
                pnlHoleBack.Visible = True
                pnlGrossBack.Visible = True
                pnlESCBack.Visible = True

                ' setup front of the card
                ResizeControls(Me.pnlHoleFront, Me.lblHoleLabelFront, Me.m_lblHole, Me.lblHoleFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlHoleFront.Top = 0
                nOrigTop = pnlHoleFront.Height

                ResizeControls(Me.pnlYardsFront, Me.lblYardsLabelFront, Me.m_lblYards, Me.lblYardsFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlYardsFront.Top = nOrigTop
                nOrigTop += pnlYardsFront.Height

                ResizeControls(Me.pnlParFront, Me.lblParLabelFront, Me.m_lblPar, Me.lblParFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlParFront.Top = nOrigTop
                nOrigTop += pnlParFront.Height

                ResizeControls(Me.pnlGrossFront, Me.lblGrossLabelFront, Me.m_txtGross, Me.lblGrossFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlGrossFront.Top = nOrigTop
                nOrigTop += pnlGrossFront.Height

                ResizeControls(Me.pnlESCFront, Me.lblESCLabelFront, Me.m_lblESC, Me.lblESCFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlESCFront.Top = nOrigTop

                ' set x-position of other side for the horizontal modes
                nOrigLeft = pnlHoleFront.Width + 4

                ' add space between the front and back
                ResizeControls(Me.pnlHoleBack, Me.lblHoleLabelBack, Me.m_lblHole, Me.lblHoleBack, Me.lblHoleTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal, True)
                pnlHoleBack.Top = 0
                pnlHoleBack.Left = nOrigLeft
                nOrigTop = pnlHoleBack.Height

                ResizeControls(Me.pnlYardsBack, Me.lblYardsLabelBack, Me.m_lblYards, Me.lblYardsBack, Me.lblYardsTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal, True)
                pnlYardsBack.Top = nOrigTop
                nOrigTop += pnlYardsBack.Height
                pnlYardsBack.Left = nOrigLeft

                ResizeControls(Me.pnlParBack, Me.lblParLabelBack, Me.m_lblPar, Me.lblParBack, Me.lblParTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal, True)
                pnlParBack.Top = nOrigTop
                nOrigTop += pnlParBack.Height
                pnlParBack.Left = nOrigLeft

                ResizeControls(Me.pnlGrossBack, Me.lblGrossLabelBack, Me.m_txtGross, Me.lblGrossBack, Me.lblGrossTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal, True)
                pnlGrossBack.Top = nOrigTop
                nOrigTop += pnlGrossBack.Height
                pnlGrossBack.Left = nOrigLeft

                ResizeControls(Me.pnlESCBack, Me.lblESCLabelBack, Me.m_lblESC, Me.lblESCBack, Me.lblESCTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal, True)
                pnlESCBack.Top = nOrigTop
                pnlESCBack.Left = nOrigLeft

            Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18
                ' if we're drawing the back elements make sure we set it to true
                pnlParBack.Visible = True
                pnlYardsBack.Visible = True
                pnlHoleBack.Visible = True
                pnlGrossBack.Visible = True
                pnlESCBack.Visible = True

                ' setup front of the card
                ResizeControls(Me.pnlHoleFront, Me.lblHoleLabelFront, Me.m_lblHole, Me.lblHoleFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlHoleFront.Top = 0
                nOrigTop = pnlHoleFront.Height

                ResizeControls(Me.pnlYardsFront, Me.lblYardsLabelFront, Me.m_lblYards, Me.lblYardsFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlYardsFront.Top = nOrigTop
                nOrigTop += pnlYardsFront.Height

                ResizeControls(Me.pnlParFront, Me.lblParLabelFront, Me.m_lblPar, Me.lblParFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlParFront.Top = nOrigTop
                nOrigTop += pnlParFront.Height

                ResizeControls(Me.pnlGrossFront, Me.lblGrossLabelFront, Me.m_txtGross, Me.lblGrossFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlGrossFront.Top = nOrigTop
                nOrigTop += pnlGrossFront.Height

                ResizeControls(Me.pnlESCFront, Me.lblESCLabelFront, Me.m_lblESC, Me.lblESCFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlESCFront.Top = nOrigTop
                nOrigTop += pnlESCFront.Height

                ' add some space between the front and back
                nOrigTop += 4

                ' setup back of the card
                ResizeControls(Me.pnlHoleBack, Me.lblHoleLabelBack, Me.m_lblHole, Me.lblHoleBack, Me.lblHoleTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal)
                pnlHoleBack.Top = nOrigTop
                nOrigTop += pnlHoleBack.Height
                pnlHoleBack.Left = 0

                ResizeControls(Me.pnlYardsBack, Me.lblYardsLabelBack, Me.m_lblYards, Me.lblYardsBack, Me.lblYardsTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal)
                pnlYardsBack.Top = nOrigTop
                nOrigTop += pnlYardsBack.Height
                pnlYardsBack.Left = 0

                ResizeControls(Me.pnlParBack, Me.lblParLabelBack, Me.m_lblPar, Me.lblParBack, Me.lblParTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal)
                pnlParBack.Top = nOrigTop
                nOrigTop += pnlParBack.Height
                pnlParBack.Left = 0

                ResizeControls(Me.pnlGrossBack, Me.lblGrossLabelBack, Me.m_txtGross, Me.lblGrossBack, Me.lblGrossTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal)
                pnlGrossBack.Top = nOrigTop
                nOrigTop += pnlGrossBack.Height
                pnlGrossBack.Left = 0

                ResizeControls(Me.pnlESCBack, Me.lblESCLabelBack, Me.m_lblESC, Me.lblESCBack, Me.lblESCTotal, 9, 17, objSizeLabel, objSizeHole, objSizeTotal)
                pnlESCBack.Top = nOrigTop
                pnlESCBack.Left = 0

            ' On 9-hole cards only the front rows are laid out. The back panels are hidden,
            ' and with them hole labels 10 to 18.
            Case ScorecardModes.Normal9Front, ScorecardModes.Normal9Back _
               , ScorecardModes.Large9Front, ScorecardModes.Large9Back
                ' if we're drawing the back elements make sure we set it to false
                pnlParBack.Visible = False
                pnlYardsBack.Visible = False
                pnlHoleBack.Visible = False
                pnlGrossBack.Visible = False
                pnlESCBack.Visible = False

                ' setup front of the card, this function will work for both handicapper and
                ' the tournament control
                ResizeControls(Me.pnlHoleFront, Me.lblHoleLabelFront, Me.m_lblHole, Me.lblHoleFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlHoleFront.Top = 0
                nOrigTop = pnlHoleFront.Height

                ResizeControls(Me.pnlYardsFront, Me.lblYardsLabelFront, Me.m_lblYards, Me.lblYardsFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlYardsFront.Top = nOrigTop
                nOrigTop += pnlYardsFront.Height

                ResizeControls(Me.pnlParFront, Me.lblParLabelFront, Me.m_lblPar, Me.lblParFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlParFront.Top = nOrigTop
                nOrigTop += pnlParFront.Height

                ResizeControls(Me.pnlGrossFront, Me.lblGrossLabelFront, Me.m_txtGross, Me.lblGrossFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlGrossFront.Top = nOrigTop
                nOrigTop += pnlGrossFront.Height

                ResizeControls(Me.pnlESCFront, Me.lblESCLabelFront, Me.m_lblESC, Me.lblESCFront, Nothing, 0, 8, objSizeLabel, objSizeHole, objSizeTotal)
                pnlESCFront.Top = nOrigTop

        End Select

        ' Set the values in all the elements. First determine how many holes are on this card
        Select Case m_nMode
            Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18 _
               , ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                ' determine the number the first hole will have to store in each label
                ' 18 hole cards
                For nIndex = 0 To m_lblHole.Length - 1
                    nCount = nIndex + 1
                    m_lblHole(nIndex).Text = nCount.ToString()
                Next
                lblHoleFront.Text = "Front"
                lblHoleBack.Text = "Back"
                lblHoleTotal.Text = "Total"
            Case Else
                ' 9 hole cards
                nNum = 1
                Select Case m_nMode
                    ' A back-nine card numbers its labels from 10 to 18.
                    Case ScorecardModes.Normal9Back, ScorecardModes.Large9Back
                        nNum += 9
                End Select

                ' get the starting number, and set into each label
                For nCount = 0 To 8
                    ' Only the first nine labels are renumbered. Labels 10 to 18 keep older
                    ' text, but they sit in the hidden back panels.
                    m_lblHole(nCount).Text = nNum.ToString()
                    nNum += 1
                Next
                ' On 9-hole cards the front sum is the whole card's total, hence this caption.
                lblHoleFront.Text = "Total"
        End Select

        Me.ResumeLayout()
    End Sub

    'this routine resizes the references controls to the proper locations and sizes
    'please note, ranges in this routine are inclusive
    Private Sub ResizeControls(ByVal pnl As Panel _
                               , ByVal lblLabel As Label _
                               , ByVal ctlHoles() As Control _
                               , ByVal lbl9 As Label _
                               , ByVal lbl18 As Label _
                               , ByVal nIndexStart As Integer _
                               , ByVal nIndexEnd As Integer _
                               , ByVal objSizeLabel As Size _
                               , ByVal objSizeHole As Size _
                               , ByVal objSizeTotal As Size _
                               , Optional ByVal bHideLabel As Boolean = False)
        Dim ctl As Control
        Dim nIndex As Integer
        Dim nX As Integer

        ' Set the size of the Scorecard label, if its the back, dont hide the left lable
        lblLabel.Visible = Not bHideLabel
        lblLabel.Size = objSizeLabel
        If bHideLabel = False Then
            ' The holes start right of the caption. A hidden caption takes no space.
            nX = lblLabel.Width
        Else
            nX = 0
        End If

        ' now set the controls for each hole
        For nIndex = nIndexStart To nIndexEnd
            ' size and place the control for this hole
            ctl = ctlHoles(nIndex)
            ctl.Size = objSizeHole

            ' set the length after size is set so we dont get default property sizes
            ctl.Left = nX
            nX += ctl.Width
        Next

        ' size the and place the total controls
        lbl9.Size = objSizeTotal
        lbl9.Left = nX
        nX += lbl9.Width

        ' the back label is optional, depending on if we have it or not
        If Not lbl18 Is Nothing Then
            lbl18.Size = objSizeTotal
            lbl18.Left = nX
            nX += lbl18.Width
        End If

        ' set the panel widths/height for each section (the panel is used to set visibility
        ' if this is a back nine setup
        pnl.Width = nX
        ' Every row takes the caption height, so callers stack rows by adding pnl.Height to
        ' the running top.
        pnl.Height = objSizeLabel.Height
    End Sub

    ' utility method to set fonts
    Private Sub SetFont(ByVal objFont As Font, ByVal ctlColl As System.Windows.Forms.Control.ControlCollection)
        Dim ctl As Control

        ' drill down recursively through the control and its children
        For Each ctl In ctlColl
            ' set the default font into the parent control and recursively call for the
            ' child control set
            ctl.Font = objFont
            SetFont(objFont, ctl.Controls())
        Next
    End Sub

#End Region

#Region "Clear Methods"

    'routine to clear the screen of scores
    Public Sub ClearScores()
        Dim txt As GARMEREXTextbox

        For Each txt In Me.m_txtGross
            ' Each assignment raises TextChanged on its box.
            txt.Text = Nothing
        Next
    End Sub

    ' clear everything off the card
    Public Sub ClearCard()
        Dim i As Integer

        ' Scores are left untouched here. Only par and yards are blanked, and their totals are
        ' summed again so they show the blanks.
        For i = 0 To Me.m_lblPar.Length - 1
            Me.m_lblPar(i).Text = Nothing
            Me.m_lblYards(i).Text = Nothing
        Next
        SumControls(m_lblPar, Me.lblParFront, Me.lblParBack, Me.lblParTotal)
        SumControls(Me.m_lblYards, Me.lblYardsFront, Me.lblYardsBack, Me.lblYardsTotal)
    End Sub

#End Region

#Region "Totaling Functions"

    ' Read Only Total of ESC
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public ReadOnly Property ESCTotal() As Integer
    Get
        ' determine if this is the whole card, or just half of the card
        Select Case m_nMode
            Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18 _
               , ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                ' On 18-hole cards the total label holds front plus back. An empty label
                ' counts as 0.
                If Me.lblESCTotal.Text Is Nothing OrElse Me.lblESCTotal.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(Me.lblESCTotal.Text)
                End If
            Case Else
                ' On 9-hole cards the front label holds the whole card's sum, so it is read
                ' instead of the total label.
                If Me.lblESCFront.Text Is Nothing OrElse Me.lblESCFront.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(Me.lblESCFront.Text)
                End If
        End Select
    End Get
    End Property

    ' Read Only Total of Gross
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GrossTotal() As Integer
    Get
        ' determine if this is the whole card, or just half of a card
        Select Case m_nMode
            Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18 _
                , ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                If Me.lblGrossTotal.Text Is Nothing OrElse Me.lblGrossTotal.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(Me.lblGrossTotal.Text)
                End If
            Case Else
                ' As with ESCTotal, a 9-hole card keeps its whole sum in the front label.
                If Me.lblGrossFront.Text Is Nothing OrElse Me.lblGrossFront.Text.Length = 0 Then
                    Return 0
                Else
                    Return Convert.ToInt32(Me.lblGrossFront.Text)
                End If
        End Select
    End Get
    End Property

#End Region

#Region "Property Setting/Getting Methods"

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public WriteOnly Property Pars() As Integer()
    Set(ByVal value As Integer())
        Dim i As Integer

        For i = 0 To Me.m_lblPar.Length - 1
            ' A missing, short or non-positive entry blanks the hole rather than showing 0.
            ' Example: {4, 3} fills holes 1 and 2 and leaves 16 blank, and the sum below then
            ' reflects only those two.
            If Not value Is Nothing AndAlso value.Length > i AndAlso value(i) > 0 Then
                Me.m_lblPar(i).Text = value(i).ToString()
            Else
                Me.m_lblPar(i).Text = Nothing
            End If
        Next
        SumControls(m_lblPar, Me.lblParFront, Me.lblParBack, Me.lblParTotal)
    End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public WriteOnly Property Yards() As Integer()
    Set(ByVal value As Integer())
        Dim i As Integer

        For i = 0 To Me.m_lblYards.Length - 1
            ' This follows the same rules as Pars: a missing, short or non-positive entry
            ' leaves the hole blank, and the sums are redone afterwards.
            If Not value Is Nothing AndAlso value.Length > i AndAlso value(i) > 0 Then
                Me.m_lblYards(i).Text = value(i).ToString()
            Else
                Me.m_lblYards(i).Text = Nothing
            End If
        Next
        SumControls(m_lblYards, Me.lblYardsFront, Me.lblYardsBack, Me.lblYardsTotal)
    End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)> _
    Public Property Scores() As Integer()
    Get
        Dim anScores() As Integer
        Dim i As Integer
        Dim nNum As Double
        Dim nCnt As Integer
        Dim sNum As String

        ' Get the scores array size by getting the # of holes
        ' in this card. We need to know how many holes there are
        ' so we can size the array correctly
        Select Case m_nMode
            Case ScorecardModes.Normal9Front, ScorecardModes.Normal9Back _
                , ScorecardModes.Large9Front, ScorecardModes.Large9Back
                nCnt = 9
            Case Else
                nCnt = 18
        End Select
        ' ReDim takes the upper bound, so nCnt - 1 gives exactly nCnt elements. On back-nine
        ' cards the values still come from boxes 0 to 8, so element 0 is the hole labelled 10.
        ReDim anScores(nCnt - 1)

        ' Fill the array with the scores of each textbox
        For i = 0 To nCnt - 1
            sNum = m_txtGross(i).Text
            nNum = 0

            If Not sNum Is Nothing AndAlso sNum.Length > 0 Then
                ' NumberStyles.Integer accepts only sign, whitespace and digits, so "X" fails
                ' and is read as 0. The setter writes "X" for 0 or less, so 0 or -2 reads back
                ' as 0. An empty box also reads as 0, so a blank hole and an X look alike to
                ' callers.
                If Double.TryParse(sNum, System.Globalization.NumberStyles.Integer _
                        , Globalization.CultureInfo.CurrentCulture, nNum) Then

                    ' Convert non-zero number score into an integer
                    anScores(i) = Convert.ToInt32(nNum)
                Else
                    ' Non-numeric scores (such as the capital X) are read in as zero scores
                    anScores(i) = 0
                End If
            Else
                ' Empty strings are read in as zero scores
                anScores(i) = 0
            End If
        Next

        Return anScores
    End Get
    Set(value As Integer())
        Dim i As Integer

        ' set a flag to ensure that we dont fire any event that might trap and eat the screen
        Me.m_bNoSum = True

        ' if the array is passed in initialize the controls with the values in the array, otherwise
        ' clear all scores on the card
        For i = 0 To Me.m_txtGross.Length - 1
            ' All 18 boxes are written even on a 9-hole card. Entries past the end of the
            ' array, or every entry when the array is Nothing, leave the box empty. Example:
            ' {5, 0} gives "5", "X" and sixteen blanks.
            If Not value Is Nothing AndAlso value.Length > i Then
                ' if the value in the element is 0 or negative, use the X score
                If value(i) > 0 Then
                    Me.m_txtGross(i).Text = value(i).ToString()
                Else
                    Me.m_txtGross(i).Text = mc_szX
                End If
            Else
                Me.m_txtGross(i).Text = Nothing
            End If
        Next

        ' we need to reset this flag
        Me.m_bNoSum = False

        'sum the front, the back and the total
        SumControls(m_txtGross, Me.lblGrossFront, Me.lblGrossBack, Me.lblGrossTotal)

        ' sum the ESC
        SumControls(m_lblESC, Me.lblESCFront, Me.lblESCBack, Me.lblESCTotal)
    End Set
    End Property

#End Region

#Region "Event Handlers"

    ' event handlers for delegating non-handled mouse events to the parent form for move, (show current hole), and left
    ' drag to control window movement
    Private Sub MouseDownHandler(ByVal sender As Object, ByVal e As MouseEventArgs) _
    Handles lblHole1.MouseDown
        ' This raises the scorecard's own MouseDown, so handlers attached to the card also see
        ' presses on its children. The event arguments are passed on unchanged.
        MyBase.OnMouseDown(e)
    End Sub

    Private Sub MouseMoveHandler(ByVal sender As Object, ByVal e As MouseEventArgs) _
    Handles lblHole1.MouseMove
        ' This raises the scorecard's own MouseMove for movement over its children, in the
        ' same way as MouseDownHandler.
        MyBase.OnMouseMove(e)
    End Sub

    ' handler to trap holes getting focus and report which hole is currently current
    ' this is used with the enter/right arrow move ahead method of score
    ' entry to allow back and forth score entry
    Private Sub HoleTrackerHandler(ByVal sender As Object, ByVal e As EventArgs)
        Dim sHole As String
        Dim txtGross As GARMEREXTextbox

        ' cast to a textbox
        txtGross = CType(sender, GARMEREXTextbox)

        ' track the last hole worked with
        sHole = txtGross.Name.Substring(8)
        ' This uses the same naming rule as the ESC loop: "txtGross7" gives 7. The number is
        ' the box index plus one, so on a back-nine card the first box reports 1 even though
        ' its label shows 10.
        m_nHoleLast = Convert.ToInt32(sHole)
    End Sub

    ' local function to show all the input elements on the face of the form
    Private Sub SetupControl()
        Dim ctl As Control
        Dim ctls As GARMEREXControlList
        Dim txt As GARMEREXTextbox

        ' initialize sub-array objects
        Me.m_lblHole = {Me.lblHole1, Me.lblHole2, Me.lblHole3, Me.lblHole4, Me.lblHole5 _
                        , Me.lblHole6, Me.lblHole7, Me.lblHole8, Me.lblHole9, Me.lblHole10 _
                        , Me.lblHole11, Me.lblHole12, Me.lblHole13, Me.lblHole14, Me.lblHole15 _
                        , Me.lblHole16, Me.lblHole17, Me.lblHole18}
        Me.m_lblPar = {Me.lblPar1, Me.lblPar2, Me.lblPar3, Me.lblPar4, Me.lblPar5 _
                        , Me.lblPar6, Me.lblPar7, Me.lblPar8, Me.lblPar9, Me.lblPar10 _
                        , Me.lblPar11, Me.lblPar12, Me.lblPar13, Me.lblPar14, Me.lblPar15 _
                        , Me.lblPar16, Me.lblPar17, Me.lblPar18}
        Me.m_lblYards = {Me.lblYards1, Me.lblYards2, Me.lblYards3, Me.lblYards4, Me.lblYards5 _
                        , Me.lblYards6, Me.lblYards7, Me.lblYards8, Me.lblYards9, Me.lblYards10 _
                        , Me.lblYards11, Me.lblYards12, Me.lblYards13, Me.lblYards14, Me.lblYards15 _
                        , Me.lblYards16, Me.lblYards17, Me.lblYards18}
        Me.m_lblESC = {Me.lblESC1, Me.lblESC2, Me.lblESC3, Me.lblESC4, Me.lblESC5 _
                        , Me.lblESC6, Me.lblESC7, Me.lblESC8, Me.lblESC9, Me.lblESC10 _
                        , Me.lblESC11, Me.lblESC12, Me.lblESC13, Me.lblESC14, Me.lblESC15 _
                        , Me.lblESC16, Me.lblESC17, Me.lblESC18}
        Me.m_txtGross = {Me.txtGross1, Me.txtGross2, Me.txtGross3, Me.txtGross4, Me.txtGross5 _
                        , Me.txtGross6, Me.txtGross7, Me.txtGross8, Me.txtGross9, Me.txtGross10 _
                        , Me.txtGross11, Me.txtGross12, Me.txtGross13, Me.txtGross14, Me.txtGross15 _
                        , Me.txtGross16, Me.txtGross17, Me.txtGross18}

        ' handle special events on the control so that the parent form dragging can take place
        ' even when the user clicks down on the control. do this by trapping the left mouse button down
        ' event to allow non delegated events to pass through to the onmousedown event of the form
        ' (asssuming we follow microsoft's guidelines for handling control event handling
        ctls = New GARMEREXControlList(Me)
        For Each ctl In ctls
            ' add specific delegate handlers for handling the mouse movement, over the controls
            ' directly (this will allow us to track which hole the mouse is up to at any give time
            ' during the vertical drag/drop
            AddHandler ctl.MouseDown, AddressOf MouseDownHandler
            AddHandler ctl.MouseMove, AddressOf MouseMoveHandler
        Next

        ' set up the casing and handlers of each textbox
        For Each txt In m_txtGross
            ' upper case so only the capital X is captured
            txt.CharacterCasing = CharacterCasing.Upper
            ' Each AddHandler adds another subscription, so SetupControl must run only once or
            ' every event fires repeatedly.
            AddHandler txt.TextChanged, AddressOf ScoreChangedHandler
            AddHandler txt.KeyPress, AddressOf KeyPressHandler
            AddHandler txt.KeyUp, AddressOf AutoAdvanceHandler
            AddHandler txt.GotFocus, AddressOf HoleTrackerHandler
        Next
    End Sub

    ' local callback function for setting the key handling of the textboxes on the card
    Private Sub KeyPressHandler(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' make sure only numbers are entered into the entry boxes
        e.Handled = Not (Char.IsDigit(e.KeyChar))
        ' Marking KeyPress handled suppresses only the character. KeyUp is still raised, so
        ' Enter and the arrow keys still reach AutoAdvanceHandler.
        If e.Handled Then
            ' allow these key presses
            Select Case e.KeyChar
                ' Keys.Back converts to the backspace character, so deleting still works. A
                ' lower-case x becomes X through the upper casing set in SetupControl.
                Case Convert.ToChar(Keys.Back), mc_chrXLower, mc_chrXUpper
                    e.Handled = False
            End Select
        End If
        ' The text is X or a whole number, never a mix: an X, or a digit after an X, replaces it.
        If Not e.Handled AndAlso e.KeyChar <> Convert.ToChar(Keys.Back) AndAlso (Not Char.IsDigit(e.KeyChar) OrElse CType(sender, Control).Text = mc_szX) Then CType(sender, Control).Text = Nothing
    End Sub

    ' Local function to determine autoadvance event, current events are the
    ' right arrow key (due to overriding of normal keymapping happeneing
    ' the right key by design has become the forward progress key (hole to hole)
    ' the reason for this is that since we overrode one key. If we had overridden
    ' the tab key, there is no guarentee that when the tab key is pressed that we
    ' will go to the next control. We have to force some movement action, so the
    ' arrow key seemed like the officially sanctioned low priority movement key
    ' partially because it flows on the screen the same direction that the flow
    ' of move ahead would logically follow (entering score hole to hole)
    Private Sub AutoAdvanceHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
        Dim bMove As Boolean

        Select Case e.KeyCode
            Case Keys.Enter, Keys.Right
                ' Enter and Right move only when EnterAutoAdvance is set. Left, below, moves
                ' regardless of the flag.
                If Me.m_bEnterAutoAdvance Then
                    ' determine if we are in the big mode or small mode, which
                    ' will determine which of the controls we are looking for
                    Select Case m_nMode
                        Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18 _
                             , ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
                            ' On 18-hole cards box 18 is the last one. On both 9-hole modes
                            ' box 9 is last, including the back nine.
                            bMove = sender Is txtGross18
                        Case Else
                            bMove = sender Is txtGross9
                    End Select

                    ' if the source of the event is the last on this card, move out, otherwise
                    ' select the next control in the tabbing order
                    If bMove Then
                        ' use the form logic to move next, as we're moving out of the scorecard
                        Me.ParentForm.SelectNextControl(Me, True, True, True, True)
                    Else
                        ' use the control logic, as we're moving within the card
                        Me.SelectNextControl(CType(sender, Control), True, True, True, True)
                    End If
                End If

            ' From box 1 this leaves the card backwards to the previous control on the form.
            Case Keys.Left
                ' if the source of the event is the last on this card, move out
                '  backward, otherwise
                ' select the next control in the tabbing order
                If sender Is txtGross1 Then
                    ' use the form logic to move next, as we're moving out of the scorecard
                    Me.ParentForm.SelectNextControl(Me, False, True, True, True)
                Else
                    ' use the control logic, as we're moving within the card
                    Me.SelectNextControl(CType(sender, Control), False, True, True, True)
                End If
        End Select
    End Sub

#End Region

End Class
