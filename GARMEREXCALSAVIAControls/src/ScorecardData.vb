' Partial class of a Windows Forms user control that lays out a golf scorecard grid: labels for
' holes 1 to 18 and totals, panels for the front and back rows, and numeric text boxes for
' back-nine yardage. It declares change events for yards, par and HCP, and holds per-hole control
' arrays plus option flags. Construction runs the designer setup and then SetupControl, and
' Dispose releases the designer's component container.
Imports GARMEREX.Infrastructure.Controls

Partial Public Class ScorecardData
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' WithEvents lets methods declared with Handles attach to these controls; assigning a new
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Private WithEvents txtYards14 As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents pnlYardsBack As System.Windows.Forms.Panel
    Private WithEvents txtYards15 As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards16 As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents lblYardsBack As System.Windows.Forms.Label
    Private WithEvents txtYards17 As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards18 As GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents pnlHoleBack As System.Windows.Forms.Panel
    Private WithEvents lblHoleBack As System.Windows.Forms.Label
    Private WithEvents lblHole5 As System.Windows.Forms.Label
    Private WithEvents lblHole18 As System.Windows.Forms.Label
    Private WithEvents lblHole17 As System.Windows.Forms.Label
    Private WithEvents lblHole16 As System.Windows.Forms.Label
    Private WithEvents lblHole15 As System.Windows.Forms.Label
    Private WithEvents lblHole14 As System.Windows.Forms.Label
    Private WithEvents lblHole13 As System.Windows.Forms.Label
    Private WithEvents lblHole12 As System.Windows.Forms.Label
    Private WithEvents lblHole11 As System.Windows.Forms.Label
    Private WithEvents lblHole10 As System.Windows.Forms.Label
    Private WithEvents lblYardsTotal As System.Windows.Forms.Label
    Private WithEvents lblHoleTotal As System.Windows.Forms.Label
    Private WithEvents lblHole4 As System.Windows.Forms.Label
    Private WithEvents lblHole6 As System.Windows.Forms.Label
    Private WithEvents lblHole7 As System.Windows.Forms.Label
    Private WithEvents lblHole8 As System.Windows.Forms.Label
    Private WithEvents pnlHoleFront As System.Windows.Forms.Panel
    Private WithEvents lblHole9 As System.Windows.Forms.Label
    Private WithEvents lblHoleLabelFront As System.Windows.Forms.Label
    Private WithEvents lblHole1 As System.Windows.Forms.Label
    Private WithEvents lblHole2 As System.Windows.Forms.Label
    Private WithEvents lblHole3 As System.Windows.Forms.Label
    Private WithEvents lblHoleFront As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public events that a host form can subscribe to; their delegate types fix each handler's
    ''' signature.
    ''' </summary>
    Public Event YardsChange As YardsChangeEventHandler
    Public Event ParChange As ParChangeEventHandler
    Public Event HCPChange As HCPChangeEventHandler

    ''' <summary>
    ''' Starts as True, while the other Boolean flags start as False.
    ''' </summary>
    Private m_bEnterAutoAdvance As Boolean = True
    ''' <summary>
    ''' Per-hole control arrays that stay Nothing until they are assigned, so any code indexing them
    ''' must run after that.
    ''' </summary>
    Private m_txtPar() As GARMEREXTextboxNumeric
    Private m_txtYards() As GARMEREXTextboxNumeric
    Private m_txtHCP() As GARMEREXTextboxNumeric
    Private m_lblHole() As Label
    Private m_bNoSum As Boolean
    Private m_bNoAdvance As Boolean
    ''' <summary>
    ''' The gender field starts at the enum's zero value, while the hole count starts explicitly at
    ''' Holes18.
    ''' </summary>
    Private m_nGender As ScorecardGender
    Private m_nHoles As ScorecardHoles = ScorecardHoles.Holes18

    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent so that the designer-created controls exist before
        ' the control's own setup.
        SetupControl()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not on the finalizer path,
        ' and only if the container was created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base dispose runs in both cases so the control's own handle is freed.
        MyBase.Dispose(disposing)
    End Sub

End Class
