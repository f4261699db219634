Imports GARMEREX.Infrastructure
Imports System.ComponentModel

Partial Public Class Scorecard
  Inherits System.Windows.Forms.UserControl

#Region "Member Variables"
  Public Delegate Sub ScoreChangedEventHandler(ByVal sender As Object, ByVal e As EventArgs)

  Public Enum ScorecardModes As Integer
    VerticalNormal18 = 0
    VerticalLarge18 = 1
    HorizontalNormal18 = 2
    HorizontalLarge18 = 3
    Normal9Front = 4
    Normal9Back = 5
    Large9Front = 6
    Large9Back = 7
  End Enum

#End Region

#Region "Private Subs and Functions"
  Private Sub ScoreChangedHandler(ByVal sender As Object, ByVal e As EventArgs)
    Dim txt As Infrastructure.Controls.GARMEREXTextbox = CType(sender, Infrastructure.Controls.GARMEREXTextbox)
    ' The hole number comes from the box name, which must be an eight-character prefix followed by
    ' the 1-based hole number. A name of that form ending in 12 gives hole 12.
    Dim strHole As String = txt.Name.Substring(8)
    Dim nHole As Integer = Convert.ToInt32(strHole)
    Dim bX As Boolean = False
    Dim nGross As Integer
    If txt.Text Is Nothing OrElse txt.Text.Length = 0 Then
      nGross = 0
    ElseIf String.Compare(txt.Text, mc_szX, True) = 0 Then
      bX = True
      ' X is kept as -1 so the colouring below leaves it black and the ESC call passes the large
      ' score instead.
      nGross = -1
    Else
      ' The text must be an integer or X by this point. Any other text makes Convert.ToInt32 throw
      ' a FormatException.
      nGross = Convert.ToInt32(txt.Text)
    End If
    If bX Then
      'Calc ESC with large gross score to force it to max esc
      CalculateESC(nHole, mc_nXScore)
    Else
      CalculateESC(nHole, nGross)
    End If

    ' With m_bNoSum set, focus, totals and the event are skipped. The ESC label and the colour
    ' below are still updated.
    If Not m_bNoSum Then
      ' Empty, 0 and 1 leave focus in the box. A score of 2 or more, or X, moves focus on.
      If nGross > 1 OrElse bX Then
        ' This is False when no next box is activated inside the scorecard, as after the last
        ' hole. In that case focus moves to the next control on the parent, so Parent must be set.
        Dim bMovePrevented As Boolean = Me.SelectNextControl(txt, True, True, True, False)
        If Not bMovePrevented Then
          Me.Parent.SelectNextControl(Me, True, True, True, True)
        End If
      End If
      ' If txt.text is empty sum control will just clear that totals label
      SumControls(m_txtGross, lblGrossFront, lblGrossBack, lblGrossTotal)
      ' The ESC labels are summed after CalculateESC has updated this hole's label, so the total
      ' includes it.
      SumControls(m_lblESC, lblESCFront, lblESCBack, lblESCTotal)
    End If

    ' Holes are 1-based and the arrays are 0-based, so hole 1 is index 0.
    Dim strPar As String = m_lblPar(nHole - 1).Text
    If nGross = 0 OrElse strPar Is Nothing OrElse strPar.Length = 0 OrElse bX Then
      txt.ForeColor = Color.Black
    Else
      Dim nPar As Integer = Convert.ToInt32(strPar)
      ' Under par shows red, par shows blue, and over par shows black.
      If nPar > nGross Then
        txt.ForeColor = Color.Red
      ElseIf nPar = nGross Then
        txt.ForeColor = Color.Blue
      Else
        txt.ForeColor = Color.Black
      End If
    End If

    'Tell parent THIS control changed
    If Not m_bNoSum Then
      ' The event is raised with Nothing for e, so handlers must not read e.
      RaiseEvent ScoreChanged(Me, Nothing)
    End If
  End Sub

  Private Sub CalculateESC(ByVal nHole As Integer, ByVal nGross As Integer)
    'Set Equitable Stroke Control for the given gross score

    Dim lblPar As Label = m_lblPar(nHole - 1)
    Dim nPar As Integer = 4 'Default par if the par label cannot be read
    Dim dPar As Double
    Dim nESC As Integer

    ' Both an empty box (0) and 0 clear the ESC label rather than showing 0.
    If nGross <= 0 Then
      m_lblESC(nHole - 1).Text = Nothing
    Else
      ' If the par text does not parse as an integer in the current culture, par stays at 4.
      If Double.TryParse(lblPar.Text, Globalization.NumberStyles.Integer, Globalization.CultureInfo.CurrentCulture, dPar) Then
        nPar = Convert.ToInt32(dPar)
      End If

      'Create formula and use for all handicap playing indexes instead of table of values for every par value to get equitable stroke control values

      Select Case m_nCH
        ' This case also covers negative course handicaps. For example, par 5 caps at 7.
        Case Is <= 9
          'CH = Par + 2 up to CH 9 (Max est = double bogey (par + 2)
          nESC = nPar + 2
        Case 10 To 39
          'CH 10-19 ESC = 7; 20-29 ESC = 8; 30-39 ESC = 9
          '10/10 + 6 = 7; 20/10 + 6 = 8; 30/10 + 6 = 9
          nESC = 6 + m_nCH \ 10
        Case Else '(m_nCH > 39)
          'CH for Esc = 40 and up
          nESC = 10
      End Select

      'Check limit
      If nGross > nESC Then nGross = nESC
      ' With CH 15 the cap is 7, so a gross of 11 shows 7 and a gross of 5 shows 5.
      m_lblESC(nHole - 1).Text = nGross.ToString
    End If
  End Sub

  ''' <summary>
  ''' Returns true if all holes have some gross score entered
  ''' </summary>
  ''' <returns>True if all holes have entered gross score</returns>
  ''' <remarks></remarks>
  Public Function CardCompleted() As Boolean
    Dim bComplete As Boolean = True

    Dim n1 As Integer
    Dim n2 As Integer
    Select Case m_nMode
      Case ScorecardModes.VerticalNormal18, ScorecardModes.VerticalLarge18, ScorecardModes.HorizontalNormal18, ScorecardModes.HorizontalLarge18
        n1 = 0
        n2 = 17
      ' All four 9-hole modes, front or back, check the first nine boxes, indices 0 to 8.
      Case Else
        '9 hole
        n1 = 0
        n2 = 8
    End Select

    ' Any text counts as filled, so X passes this check.
    For n As Integer = n1 To n2
      If m_txtGross(n).Text Is Nothing OrElse m_txtGross(n).Text.Length = 0 Then
        bComplete = False
        Exit For
      End If
    Next

    Return bComplete

  End Function

#End Region

#Region "Properties"
  Public Property BackColorHole() As Color
    Get
      ' The getter reports only hole 1. The setter paints every hole label and the front, back and
      ' total labels alike. The other colour properties follow the same pattern.
      Return lblHole1.BackColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblHole
        lbl.BackColor = value
      Next
      lblHoleFront.BackColor = value
      lblHoleBack.BackColor = value
      lblHoleTotal.BackColor = value
    End Set
  End Property

  Public Property ForeColorHole() As Color
    Get
      Return lblHole1.ForeColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblHole
        lbl.ForeColor = value
      Next
      lblHoleFront.ForeColor = value
      lblHoleBack.ForeColor = value
      lblHoleTotal.ForeColor = value
    End Set
  End Property

  Public Property BackColorHoleLabel() As Color
    Get
      Return lblHoleLabelFront.BackColor
    End Get
    Set(ByVal value As Color)
      lblHoleLabelFront.BackColor = value
      lblHoleLabelBack.BackColor = value
    End Set
  End Property

  Public Property ForeColorHoleLabel() As Color
    Get
      Return lblHoleLabelFront.ForeColor
    End Get
    Set(ByVal value As Color)
      lblHoleLabelFront.ForeColor = value
      lblHoleLabelBack.ForeColor = value
    End Set
  End Property

  Public Property BackColorESC() As Color
    Get
      Return lblESC1.BackColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblESC
        lbl.BackColor = value
      Next
      lblESCFront.BackColor = value
      lblESCBack.BackColor = value
      lblESCTotal.BackColor = value
    End Set
  End Property

  Public Property ForeColorESC() As Color
    Get
      Return lblESC1.ForeColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblESC
        lbl.ForeColor = value
      Next
      lblESCFront.ForeColor = value
      lblESCBack.ForeColor = value
      lblESCTotal.ForeColor = value
    End Set
  End Property

  Public Property BackColorESCLabel() As Color
    Get
      Return lblESCLabelFront.BackColor
    End Get
    Set(ByVal value As Color)
      lblESCLabelFront.BackColor = value
      lblESCLabelBack.BackColor = value
    End Set
  End Property

  Public Property ForeColorESCLabel() As Color
    Get
      Return lblESCLabelFront.ForeColor
    End Get
    Set(ByVal value As Color)
      lblESCLabelFront.ForeColor = value
      lblESCLabelBack.ForeColor = value
    End Set
  End Property

  Public Property BackColorPar() As Color
    Get
      Return lblPar1.BackColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblPar
        lbl.BackColor = value
      Next
      lblParFront.BackColor = value
      lblParBack.BackColor = value
      lblParTotal.BackColor = value
    End Set
  End Property

  Public Property ForeColorPar() As Color
    Get
      Return lblPar1.ForeColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblPar
        lbl.ForeColor = value
      Next
      lblParFront.ForeColor = value
      lblParBack.ForeColor = value
      lblParTotal.ForeColor = value
    End Set
  End Property

  Public Property BackColorParLabel() As Color
    Get
      Return lblParLabelFront.BackColor
    End Get
    Set(ByVal value As Color)
      lblParLabelFront.BackColor = value
      lblParLabelBack.BackColor = value
    End Set
  End Property

  Public Property ForeColorParLabel() As Color
    Get
      Return lblParLabelFront.ForeColor
    End Get
    Set(ByVal value As Color)
      lblParLabelFront.ForeColor = value
      lblParLabelBack.ForeColor = value
    End Set
  End Property

  Public Property BackColorYards() As Color
    Get
      Return lblYards1.BackColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblYards
        lbl.BackColor = value
      Next
      lblYardsFront.BackColor = value
      lblYardsBack.BackColor = value
      lblYardsTotal.BackColor = value
    End Set
  End Property

  Public Property ForeColorYards() As Color
    Get
      Return lblYards1.ForeColor
    End Get
    Set(ByVal value As Color)
      For Each lbl As Label In m_lblYards
        lbl.ForeColor = value
      Next
      lblYardsFront.ForeColor = value
      lblYardsBack.ForeColor = value
      lblYardsTotal.ForeColor = value
    End Set
  End Property

  Public Property BackColorYardsLabel() As Color
    Get
      Return lblYardsLabelFront.BackColor
    End Get
    Set(ByVal value As Color)
      lblYardsLabelFront.BackColor = value
      lblYardsLabelBack.BackColor = value
    End Set
  End Property

  Public Property ForeColorYardsLabel() As Color
    Get
      Return lblYardsLabelFront.ForeColor
    End Get
    Set(ByVal value As Color)
      lblYardsLabelFront.ForeColor = value
      lblYardsLabelBack.ForeColor = value
    End Set
  End Property

  Public Property BackColorGrossLabel() As Color
    Get
      Return lblGrossLabelFront.BackColor
    End Get
    Set(ByVal value As Color)
      lblGrossLabelFront.BackColor = value
      lblGrossLabelBack.BackColor = value
    End Set
  End Property

  Public Property ForeColorGrossLabel() As Color
    Get
      Return lblGrossLabelFront.ForeColor
    End Get
    Set(ByVal value As Color)
      lblGrossLabelFront.ForeColor = value
      lblGrossLabelBack.ForeColor = value
    End Set
  End Property

#End Region

#Region "Controls Overrides"
  Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
    'On WM_SETFOCUS the user control passes the focus on to the next control in the tab order.
    'Bypass this so the last entered hole frame does not lose focus when
    'the cursor is moved out of the scorecard - then back into the scorecard.
    If m.Msg = &H7 Then
      ' m_nHoleLast is 1-based, and 0 means no hole yet. When focus is restored here, the message
      ' is not passed to the base, so the default hand-off to the next control does not happen.
      If m_bKeepHoleFocus AndAlso m_nHoleLast >= 1 Then
        m_txtGross(m_nHoleLast - 1).Focus()
      Else
        MyBase.WndProc(m)
      End If
    Else
      MyBase.WndProc(m)
    End If
  End Sub
#End Region

  ''' <summary>
  ''' Subclass this to avoid the complications of adding events to the UserControl designer user control.
  ''' </summary>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Protected Overrides Sub OnBackgroundImageChanged(ByVal e As EventArgs)
    MyBase.OnBackgroundImageChanged(e)

    'Both the label and backgound components of these labels must be transparent 
    'to prevent the image from being trashed and need to be set from their positions
    'on the parent.  The entire background image also needs to be uploaded to them or
    'they do not get updated when the actual background image is changed.
    Dim moLbls() As Label = New Label() { _
        lblHoleLabelBack, lblHoleLabelFront, _
        lblGrossLabelBack, lblGrossLabelFront, _
        lblESCLabelBack, lblESCLabelFront, _
        lblYardsLabelBack, lblYardsLabelFront, _
        lblParLabelBack, lblParLabelFront}

    ' Without a background image, the labels' copies are cleared so they do not keep showing a
    ' stale crop.
    If Me.BackgroundImage Is Nothing Then
      For Each label As Label In moLbls
        label.BackgroundImage = Nothing
      Next
    Else
      For Each label As Label In moLbls
        ' The offset adds only the label's parent position. This matches the control's own
        ' coordinates only when that parent sits directly on this control.
        Dim nTop As Integer = label.Top + label.Parent.Top
        Dim nLeft As Integer = label.Left + label.Parent.Left
        label.BackgroundImage = Infrastructure.Utilities.Drawing.CropOrResize(Me.BackgroundImage, nLeft, nTop, _
            label.Width, label.Height, label.Width, label.Height)
      Next
    End If
  End Sub

End Class
