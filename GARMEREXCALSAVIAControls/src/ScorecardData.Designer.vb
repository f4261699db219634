Option Explicit On 
Option Strict On

Partial Public Class ScorecardData
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Private WithEvents txtYards13 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards12 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards11 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards10 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents pnlYardsFront As System.Windows.Forms.Panel
    Private WithEvents lblYardsFront As System.Windows.Forms.Label
    Private WithEvents txtYards9 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards8 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards7 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards6 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards5 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards4 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards3 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards2 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtYards1 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents lblYardsLabelFront As System.Windows.Forms.Label
    Private WithEvents pnlParBack As System.Windows.Forms.Panel
    Private WithEvents lblParTotal As System.Windows.Forms.Label
    Private WithEvents lblParBack As System.Windows.Forms.Label
    Private WithEvents txtPar18 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar17 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar16 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar15 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar14 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar13 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar12 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar11 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar10 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents pnlParFront As System.Windows.Forms.Panel
    Private WithEvents lblParFront As System.Windows.Forms.Label
    Private WithEvents txtPar9 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar8 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar7 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar6 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar5 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar4 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar3 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar2 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtPar1 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents lblParLabelFront As System.Windows.Forms.Label
    Private WithEvents pnlHCPBack As System.Windows.Forms.Panel
    Private WithEvents txtHCP18 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP17 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP16 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP15 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP14 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP13 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP12 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP11 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP10 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents pnlHCPFront As System.Windows.Forms.Panel
    Private WithEvents txtHCP9 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP8 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP7 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP6 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP5 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP4 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP3 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP2 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Private WithEvents txtHCP1 As Infrastructure.Controls.GARMEREXTextboxNumeric
    Friend WithEvents lblHCPLabelFront As System.Windows.Forms.Label
#End Region

End Class
