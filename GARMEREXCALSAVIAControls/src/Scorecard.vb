' Declares a scorecard user control: the designer-created labels, panels and gross-score text
' boxes, sizing constants for two sizes, the working state, and a ScoreChanged event. The per-hole
' controls cover holes 1 to 18, each with hole, par, yards and ESC labels plus a gross-score box.
' They are grouped into Front and Back panels with label and total controls for each row. The
' constructor builds all designer controls before running SetupControl and then DrawControl, so
' both can rely on every control field being assigned.
Option Strict Off
Option Explicit On 

Imports GARMEREX.Infrastructure.Controls
Imports System.Windows.Forms

Partial Public Class Scorecard
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base UserControl constructor must finish before InitializeComponent adds child
        ' controls to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SetupControl()

        ' DrawControl runs last, after SetupControl, so it works on whatever state SetupControl
        ' leaves in the fields below.
        DrawControl()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Owned components are released only on an explicit Dispose; when disposing is False,
        ' managed objects are left alone and only the base class runs.
        If disposing Then
            ' The container can be Nothing when the designer placed no components in it, so the
            ' check avoids a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both branches so the control's window handle and child controls
        ' are released either way.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


#End Region
    ''' <summary>
    ''' WithEvents lets handlers bind to these controls with Handles clauses, and Friend lets code
    ''' elsewhere in the same assembly reach them directly. The declaration order is not by hole
    ''' number, so code should not rely on it.
    ''' </summary>
    Friend WithEvents lblPar18 As System.Windows.Forms.Label
    Friend WithEvents lblParBack As System.Windows.Forms.Label
    Friend WithEvents pnlParBack As System.Windows.Forms.Panel
    Friend WithEvents lblParLabelFront As System.Windows.Forms.Label
    Friend WithEvents lblPar1 As System.Windows.Forms.Label
    Friend WithEvents lblPar2 As System.Windows.Forms.Label
    Friend WithEvents lblPar3 As System.Windows.Forms.Label
    Friend WithEvents lblPar16 As System.Windows.Forms.Label
    Friend WithEvents lblPar4 As System.Windows.Forms.Label
    Friend WithEvents lblPar15 As System.Windows.Forms.Label
    Friend WithEvents lblPar14 As System.Windows.Forms.Label
    Friend WithEvents lblPar5 As System.Windows.Forms.Label
    Friend WithEvents lblPar13 As System.Windows.Forms.Label
    Friend WithEvents lblPar6 As System.Windows.Forms.Label
    Friend WithEvents lblPar12 As System.Windows.Forms.Label
    Friend WithEvents lblPar11 As System.Windows.Forms.Label
    Friend WithEvents lblPar10 As System.Windows.Forms.Label
    Friend WithEvents lblParLabelBack As System.Windows.Forms.Label
    Friend WithEvents pnlYardsBack As System.Windows.Forms.Panel
    Friend WithEvents lblYardsBack As System.Windows.Forms.Label
    Friend WithEvents lblYards18 As System.Windows.Forms.Label
    Friend WithEvents lblYards17 As System.Windows.Forms.Label
    Friend WithEvents lblYards16 As System.Windows.Forms.Label
    Friend WithEvents lblPar7 As System.Windows.Forms.Label
    Friend WithEvents lblYards15 As System.Windows.Forms.Label
    Friend WithEvents lblYards14 As System.Windows.Forms.Label
    Friend WithEvents lblYards13 As System.Windows.Forms.Label
    Friend WithEvents lblYards12 As System.Windows.Forms.Label
    Friend WithEvents lblYards11 As System.Windows.Forms.Label
    Friend WithEvents lblYards10 As System.Windows.Forms.Label
    Friend WithEvents lblYardsLabelBack As System.Windows.Forms.Label
    Friend WithEvents pnlESCBack As System.Windows.Forms.Panel
    Friend WithEvents lblESCBack As System.Windows.Forms.Label
    Friend WithEvents lblESC18 As System.Windows.Forms.Label
    Friend WithEvents lblESC17 As System.Windows.Forms.Label
    Friend WithEvents lblESC16 As System.Windows.Forms.Label
    Friend WithEvents lblPar8 As System.Windows.Forms.Label
    Friend WithEvents lblESC15 As System.Windows.Forms.Label
    Friend WithEvents lblESC14 As System.Windows.Forms.Label
    Friend WithEvents lblESC13 As System.Windows.Forms.Label
    Friend WithEvents lblESC12 As System.Windows.Forms.Label
    Friend WithEvents lblESC11 As System.Windows.Forms.Label
    Friend WithEvents lblESC10 As System.Windows.Forms.Label
    Friend WithEvents pnlGrossBack As System.Windows.Forms.Panel
    Friend WithEvents lblGrossBack As System.Windows.Forms.Label
    ''' <summary>
    ''' Gross scores are entered through GARMEREXTextbox rather than the standard TextBox, so input
    ''' behaviour comes from that class.
    ''' </summary>
    Friend WithEvents txtGross18 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross17 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross16 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross15 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents lblPar9 As System.Windows.Forms.Label
    Friend WithEvents txtGross14 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross13 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross12 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross11 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross10 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents lblGrossLabelBack As System.Windows.Forms.Label
    Friend WithEvents pnlHoleBack As System.Windows.Forms.Panel
    Friend WithEvents lblHoleBack As System.Windows.Forms.Label
    Friend WithEvents lblHole18 As System.Windows.Forms.Label
    Friend WithEvents lblHole17 As System.Windows.Forms.Label
    Friend WithEvents lblHole16 As System.Windows.Forms.Label
    Friend WithEvents lblHole15 As System.Windows.Forms.Label
    Friend WithEvents lblParFront As System.Windows.Forms.Label
    Friend WithEvents lblHole14 As System.Windows.Forms.Label
    Friend WithEvents lblHole13 As System.Windows.Forms.Label
    Friend WithEvents lblHole12 As System.Windows.Forms.Label
    Friend WithEvents lblHole11 As System.Windows.Forms.Label
    Friend WithEvents lblHole10 As System.Windows.Forms.Label
    Friend WithEvents lblHoleLabelBack As System.Windows.Forms.Label
    Friend WithEvents pnlGrossFront As System.Windows.Forms.Panel
    Friend WithEvents pnlESCFront As System.Windows.Forms.Panel
    Friend WithEvents lblESCLabelBack As System.Windows.Forms.Label
    Friend WithEvents lblYardsTotal As System.Windows.Forms.Label
    Friend WithEvents lblHoleTotal As System.Windows.Forms.Label
    Friend WithEvents lblParTotal As System.Windows.Forms.Label
    Friend WithEvents pnlParFront As System.Windows.Forms.Panel
    Friend WithEvents lblGrossTotal As System.Windows.Forms.Label
    Friend WithEvents lblESCTotal As System.Windows.Forms.Label
    Friend WithEvents lblHole6 As System.Windows.Forms.Label
    Friend WithEvents lblHole7 As System.Windows.Forms.Label
    Friend WithEvents lblHole8 As System.Windows.Forms.Label
    Friend WithEvents lblHole9 As System.Windows.Forms.Label
    Friend WithEvents lblHoleFront As System.Windows.Forms.Label
    Friend WithEvents lblHole3 As System.Windows.Forms.Label
    Friend WithEvents lblHole2 As System.Windows.Forms.Label
    Friend WithEvents lblHole1 As System.Windows.Forms.Label
    Friend WithEvents lblHoleLabelFront As System.Windows.Forms.Label
    Friend WithEvents lblHole4 As System.Windows.Forms.Label
    Friend WithEvents lblYardsLabelFront As System.Windows.Forms.Label
    Friend WithEvents lblHole5 As System.Windows.Forms.Label
    Friend WithEvents pnlHoleFront As System.Windows.Forms.Panel
    Friend WithEvents lblGrossFront As System.Windows.Forms.Label
    Friend WithEvents txtGross9 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross8 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross7 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross6 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross5 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross4 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents lblYards1 As System.Windows.Forms.Label
    Friend WithEvents txtGross3 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross2 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents txtGross1 As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    Friend WithEvents lblGrossLabelFront As System.Windows.Forms.Label
    Friend WithEvents lblESCFront As System.Windows.Forms.Label
    Friend WithEvents lblPar17 As System.Windows.Forms.Label
    Friend WithEvents lblESC9 As System.Windows.Forms.Label
    Friend WithEvents lblESC8 As System.Windows.Forms.Label
    Friend WithEvents lblESC7 As System.Windows.Forms.Label
    Friend WithEvents lblESC6 As System.Windows.Forms.Label
    Friend WithEvents lblESC5 As System.Windows.Forms.Label
    Friend WithEvents lblESC4 As System.Windows.Forms.Label
    Friend WithEvents lblYards2 As System.Windows.Forms.Label
    Friend WithEvents lblESC3 As System.Windows.Forms.Label
    Friend WithEvents lblESC2 As System.Windows.Forms.Label
    Friend WithEvents lblESC1 As System.Windows.Forms.Label
    Friend WithEvents lblESCLabelFront As System.Windows.Forms.Label
    Friend WithEvents pnlYardsFront As System.Windows.Forms.Panel
    Friend WithEvents lblYardsFront As System.Windows.Forms.Label
    Friend WithEvents lblYards9 As System.Windows.Forms.Label
    Friend WithEvents lblYards8 As System.Windows.Forms.Label
    Friend WithEvents lblYards7 As System.Windows.Forms.Label
    Friend WithEvents lblYards6 As System.Windows.Forms.Label
    Friend WithEvents lblYards5 As System.Windows.Forms.Label
    Friend WithEvents lblYards4 As System.Windows.Forms.Label
    Friend WithEvents lblYards3 As System.Windows.Forms.Label

    ''' <summary>
    ''' Paired sizes for the two layouts: rows are 20 or 28 high, and the Hole, Label and Total
    ''' widths are 28/36, 40/60 and 36/48 for normal and large.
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
    ''' The string and both letter cases of X are kept together so a check can accept lower- or
    ''' upper-case input without converting the text first.
    ''' </summary>
    Private Const mc_szX As String = "X"
    Private Const mc_chrXLower As Char = "x"c
    Private Const mc_chrXUpper As Char = "X"c
    ''' <summary>
    ''' The integer 999 is the value paired with the X constants, and it sits next to them under the
    ''' same name stem.
    ''' </summary>
    Private Const mc_nXScore As Integer = 999

    ''' <summary>
    ''' No initializer, so this starts False.
    ''' </summary>
    Private m_bNoSum As Boolean
    ''' <summary>
    ''' Starts True, so the Enter-advance behaviour its name refers to is on unless a caller turns
    ''' it off.
    ''' </summary>
    Private m_bEnterAutoAdvance As Boolean = True
    ''' <summary>
    ''' Starts False until code in the class sets it.
    ''' </summary>
    Private m_bFocusSet As Boolean
    Private m_nCH As Integer = 0
    ''' <summary>
    ''' The layout starts as ScorecardModes.HorizontalNormal18 until another mode is assigned.
    ''' </summary>
    Private m_nMode As ScorecardModes = ScorecardModes.HorizontalNormal18
    ''' <summary>
    ''' These per-row arrays are declared without bounds, so they stay Nothing until assigned; any
    ''' loop over them must come after that assignment.
    ''' </summary>
    Private m_lblHole() As System.Windows.Forms.Label
    Private m_lblPar() As System.Windows.Forms.Label
    Private m_lblYards() As System.Windows.Forms.Label
    Private m_lblESC() As System.Windows.Forms.Label
    Private m_txtGross() As GARMEREX.Infrastructure.Controls.GARMEREXTextbox
    ''' <summary>
    ''' Starts at 1, so hole numbering in this field is 1-based rather than 0-based like the arrays
    ''' above.
    ''' </summary>
    Private m_nHoleLast As Integer = 1
    ''' <summary>
    ''' Starts True and is kept beside m_nHoleLast, which tracks a hole number.
    ''' </summary>
    Private m_bKeepHoleFocus As Boolean = True

    ''' <summary>
    ''' Subscribers get the argument list defined by the ScoreChangedEventHandler delegate, and
    ''' raising the event with no subscribers does nothing.
    ''' </summary>
    Public Event ScoreChanged As ScoreChangedEventHandler
End Class
