Partial Public Class ScorecardData
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlHoleBack = New System.Windows.Forms.Panel
        Me.lblHoleTotal = New System.Windows.Forms.Label
        Me.lblHoleBack = New System.Windows.Forms.Label
        Me.lblHole18 = New System.Windows.Forms.Label
        Me.lblHole17 = New System.Windows.Forms.Label
        Me.lblHole16 = New System.Windows.Forms.Label
        Me.lblHole15 = New System.Windows.Forms.Label
        Me.lblHole14 = New System.Windows.Forms.Label
        Me.lblHole13 = New System.Windows.Forms.Label
        Me.lblHole12 = New System.Windows.Forms.Label
        Me.lblHole11 = New System.Windows.Forms.Label
        Me.lblHole10 = New System.Windows.Forms.Label
        Me.pnlHoleFront = New System.Windows.Forms.Panel
        Me.lblHole6 = New System.Windows.Forms.Label
        Me.lblHole7 = New System.Windows.Forms.Label
        Me.lblHole8 = New System.Windows.Forms.Label
        Me.lblHole9 = New System.Windows.Forms.Label
        Me.lblHoleFront = New System.Windows.Forms.Label
        Me.lblHole3 = New System.Windows.Forms.Label
        Me.lblHole2 = New System.Windows.Forms.Label
        Me.lblHole1 = New System.Windows.Forms.Label
        Me.lblHoleLabelFront = New System.Windows.Forms.Label
        Me.lblHole4 = New System.Windows.Forms.Label
        Me.lblHole5 = New System.Windows.Forms.Label
        Me.pnlYardsBack = New System.Windows.Forms.Panel
        Me.lblYardsTotal = New System.Windows.Forms.Label
        Me.lblYardsBack = New System.Windows.Forms.Label
        Me.txtYards18 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards17 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards16 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards15 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards14 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards13 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards12 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards11 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards10 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.pnlYardsFront = New System.Windows.Forms.Panel
        Me.lblYardsFront = New System.Windows.Forms.Label
        Me.txtYards9 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards8 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards7 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards6 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards5 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards4 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards3 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards2 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtYards1 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.lblYardsLabelFront = New System.Windows.Forms.Label
        Me.pnlParBack = New System.Windows.Forms.Panel
        Me.lblParTotal = New System.Windows.Forms.Label
        Me.lblParBack = New System.Windows.Forms.Label
        Me.txtPar18 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar17 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar16 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar15 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar14 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar13 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar12 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar11 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar10 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.pnlParFront = New System.Windows.Forms.Panel
        Me.lblParFront = New System.Windows.Forms.Label
        Me.txtPar9 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar8 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar7 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar6 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar5 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar4 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar3 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar2 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtPar1 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.lblParLabelFront = New System.Windows.Forms.Label
        Me.pnlHCPBack = New System.Windows.Forms.Panel
        Me.txtHCP18 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP17 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP16 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP15 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP14 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP13 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP12 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP11 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP10 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.pnlHCPFront = New System.Windows.Forms.Panel
        Me.txtHCP9 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP8 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP7 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP6 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP5 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP4 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP3 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP2 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.txtHCP1 = New GARMEREX.Infrastructure.Controls.GARMEREXTextboxNumeric
        Me.lblHCPLabelFront = New System.Windows.Forms.Label
        Me.pnlHoleBack.SuspendLayout()
        Me.pnlHoleFront.SuspendLayout()
        Me.pnlYardsBack.SuspendLayout()
        Me.pnlYardsFront.SuspendLayout()
        Me.pnlParBack.SuspendLayout()
        Me.pnlParFront.SuspendLayout()
        Me.pnlHCPBack.SuspendLayout()
        Me.pnlHCPFront.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHoleBack
        '
        Me.pnlHoleBack.Controls.Add(Me.lblHoleTotal)
        Me.pnlHoleBack.Controls.Add(Me.lblHoleBack)
        Me.pnlHoleBack.Controls.Add(Me.lblHole18)
        Me.pnlHoleBack.Controls.Add(Me.lblHole17)
        Me.pnlHoleBack.Controls.Add(Me.lblHole16)
        Me.pnlHoleBack.Controls.Add(Me.lblHole15)
        Me.pnlHoleBack.Controls.Add(Me.lblHole14)
        Me.pnlHoleBack.Controls.Add(Me.lblHole13)
        Me.pnlHoleBack.Controls.Add(Me.lblHole12)
        Me.pnlHoleBack.Controls.Add(Me.lblHole11)
        Me.pnlHoleBack.Controls.Add(Me.lblHole10)
        Me.pnlHoleBack.Location = New System.Drawing.Point(332, 0)
        Me.pnlHoleBack.Name = "pnlHoleBack"
        Me.pnlHoleBack.Size = New System.Drawing.Size(328, 20)
        Me.pnlHoleBack.TabIndex = 1
        '
        'lblHoleTotal
        '
        Me.lblHoleTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHoleTotal.Location = New System.Drawing.Point(288, 0)
        Me.lblHoleTotal.Name = "lblHoleTotal"
        Me.lblHoleTotal.Size = New System.Drawing.Size(36, 20)
        Me.lblHoleTotal.TabIndex = 10
        Me.lblHoleTotal.Text = "Total"
        Me.lblHoleTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHoleBack
        '
        Me.lblHoleBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHoleBack.Location = New System.Drawing.Point(252, 0)
        Me.lblHoleBack.Name = "lblHoleBack"
        Me.lblHoleBack.Size = New System.Drawing.Size(36, 20)
        Me.lblHoleBack.TabIndex = 9
        Me.lblHoleBack.Text = "Back"
        Me.lblHoleBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole18
        '
        Me.lblHole18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole18.Location = New System.Drawing.Point(224, 0)
        Me.lblHole18.Name = "lblHole18"
        Me.lblHole18.Size = New System.Drawing.Size(28, 20)
        Me.lblHole18.TabIndex = 8
        Me.lblHole18.Text = "18"
        Me.lblHole18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole17
        '
        Me.lblHole17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole17.Location = New System.Drawing.Point(196, 0)
        Me.lblHole17.Name = "lblHole17"
        Me.lblHole17.Size = New System.Drawing.Size(28, 20)
        Me.lblHole17.TabIndex = 7
        Me.lblHole17.Text = "17"
        Me.lblHole17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole16
        '
        Me.lblHole16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole16.Location = New System.Drawing.Point(168, 0)
        Me.lblHole16.Name = "lblHole16"
        Me.lblHole16.Size = New System.Drawing.Size(28, 20)
        Me.lblHole16.TabIndex = 6
        Me.lblHole16.Text = "16"
        Me.lblHole16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole15
        '
        Me.lblHole15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole15.Location = New System.Drawing.Point(140, 0)
        Me.lblHole15.Name = "lblHole15"
        Me.lblHole15.Size = New System.Drawing.Size(28, 20)
        Me.lblHole15.TabIndex = 5
        Me.lblHole15.Text = "15"
        Me.lblHole15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole14
        '
        Me.lblHole14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole14.Location = New System.Drawing.Point(112, 0)
        Me.lblHole14.Name = "lblHole14"
        Me.lblHole14.Size = New System.Drawing.Size(28, 20)
        Me.lblHole14.TabIndex = 4
        Me.lblHole14.Text = "14"
        Me.lblHole14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole13
        '
        Me.lblHole13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole13.Location = New System.Drawing.Point(84, 0)
        Me.lblHole13.Name = "lblHole13"
        Me.lblHole13.Size = New System.Drawing.Size(28, 20)
        Me.lblHole13.TabIndex = 3
        Me.lblHole13.Text = "13"
        Me.lblHole13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole12
        '
        Me.lblHole12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole12.Location = New System.Drawing.Point(56, 0)
        Me.lblHole12.Name = "lblHole12"
        Me.lblHole12.Size = New System.Drawing.Size(28, 20)
        Me.lblHole12.TabIndex = 2
        Me.lblHole12.Text = "12"
        Me.lblHole12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole11
        '
        Me.lblHole11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole11.Location = New System.Drawing.Point(28, 0)
        Me.lblHole11.Name = "lblHole11"
        Me.lblHole11.Size = New System.Drawing.Size(28, 20)
        Me.lblHole11.TabIndex = 1
        Me.lblHole11.Text = "11"
        Me.lblHole11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole10
        '
        Me.lblHole10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole10.Location = New System.Drawing.Point(0, 0)
        Me.lblHole10.Name = "lblHole10"
        Me.lblHole10.Size = New System.Drawing.Size(28, 20)
        Me.lblHole10.TabIndex = 0
        Me.lblHole10.Text = "10"
        Me.lblHole10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlHoleFront
        '
        Me.pnlHoleFront.Controls.Add(Me.lblHole6)
        Me.pnlHoleFront.Controls.Add(Me.lblHole7)
        Me.pnlHoleFront.Controls.Add(Me.lblHole8)
        Me.pnlHoleFront.Controls.Add(Me.lblHole9)
        Me.pnlHoleFront.Controls.Add(Me.lblHoleFront)
        Me.pnlHoleFront.Controls.Add(Me.lblHole3)
        Me.pnlHoleFront.Controls.Add(Me.lblHole2)
        Me.pnlHoleFront.Controls.Add(Me.lblHole1)
        Me.pnlHoleFront.Controls.Add(Me.lblHoleLabelFront)
        Me.pnlHoleFront.Controls.Add(Me.lblHole4)
        Me.pnlHoleFront.Controls.Add(Me.lblHole5)
        Me.pnlHoleFront.Location = New System.Drawing.Point(0, 0)
        Me.pnlHoleFront.Name = "pnlHoleFront"
        Me.pnlHoleFront.Size = New System.Drawing.Size(332, 20)
        Me.pnlHoleFront.TabIndex = 0
        '
        'lblHole6
        '
        Me.lblHole6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole6.Location = New System.Drawing.Point(180, 0)
        Me.lblHole6.Name = "lblHole6"
        Me.lblHole6.Size = New System.Drawing.Size(28, 20)
        Me.lblHole6.TabIndex = 6
        Me.lblHole6.Text = "6"
        Me.lblHole6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole7
        '
        Me.lblHole7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole7.Location = New System.Drawing.Point(208, 0)
        Me.lblHole7.Name = "lblHole7"
        Me.lblHole7.Size = New System.Drawing.Size(28, 20)
        Me.lblHole7.TabIndex = 7
        Me.lblHole7.Text = "7"
        Me.lblHole7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole8
        '
        Me.lblHole8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole8.Location = New System.Drawing.Point(236, 0)
        Me.lblHole8.Name = "lblHole8"
        Me.lblHole8.Size = New System.Drawing.Size(28, 20)
        Me.lblHole8.TabIndex = 8
        Me.lblHole8.Text = "8"
        Me.lblHole8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole9
        '
        Me.lblHole9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole9.Location = New System.Drawing.Point(264, 0)
        Me.lblHole9.Name = "lblHole9"
        Me.lblHole9.Size = New System.Drawing.Size(28, 20)
        Me.lblHole9.TabIndex = 9
        Me.lblHole9.Text = "9"
        Me.lblHole9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHoleFront
        '
        Me.lblHoleFront.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHoleFront.Location = New System.Drawing.Point(292, 0)
        Me.lblHoleFront.Name = "lblHoleFront"
        Me.lblHoleFront.Size = New System.Drawing.Size(36, 20)
        Me.lblHoleFront.TabIndex = 10
        Me.lblHoleFront.Text = "Front"
        Me.lblHoleFront.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole3
        '
        Me.lblHole3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole3.Location = New System.Drawing.Point(96, 0)
        Me.lblHole3.Name = "lblHole3"
        Me.lblHole3.Size = New System.Drawing.Size(28, 20)
        Me.lblHole3.TabIndex = 3
        Me.lblHole3.Text = "3"
        Me.lblHole3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole2
        '
        Me.lblHole2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole2.Location = New System.Drawing.Point(68, 0)
        Me.lblHole2.Name = "lblHole2"
        Me.lblHole2.Size = New System.Drawing.Size(28, 20)
        Me.lblHole2.TabIndex = 2
        Me.lblHole2.Text = "2"
        Me.lblHole2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole1
        '
        Me.lblHole1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole1.Location = New System.Drawing.Point(40, 0)
        Me.lblHole1.Name = "lblHole1"
        Me.lblHole1.Size = New System.Drawing.Size(28, 20)
        Me.lblHole1.TabIndex = 1
        Me.lblHole1.Text = "1"
        Me.lblHole1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHoleLabelFront
        '
        Me.lblHoleLabelFront.BackColor = System.Drawing.Color.Transparent
        Me.lblHoleLabelFront.Location = New System.Drawing.Point(0, 0)
        Me.lblHoleLabelFront.Name = "lblHoleLabelFront"
        Me.lblHoleLabelFront.Size = New System.Drawing.Size(40, 20)
        Me.lblHoleLabelFront.TabIndex = 0
        Me.lblHoleLabelFront.Text = "Hole:"
        Me.lblHoleLabelFront.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblHole4
        '
        Me.lblHole4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole4.Location = New System.Drawing.Point(124, 0)
        Me.lblHole4.Name = "lblHole4"
        Me.lblHole4.Size = New System.Drawing.Size(28, 20)
        Me.lblHole4.TabIndex = 4
        Me.lblHole4.Text = "4"
        Me.lblHole4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHole5
        '
        Me.lblHole5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHole5.Location = New System.Drawing.Point(152, 0)
        Me.lblHole5.Name = "lblHole5"
        Me.lblHole5.Size = New System.Drawing.Size(28, 20)
        Me.lblHole5.TabIndex = 5
        Me.lblHole5.Text = "5"
        Me.lblHole5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlYardsBack
        '
        Me.pnlYardsBack.Controls.Add(Me.lblYardsTotal)
        Me.pnlYardsBack.Controls.Add(Me.lblYardsBack)
        Me.pnlYardsBack.Controls.Add(Me.txtYards18)
        Me.pnlYardsBack.Controls.Add(Me.txtYards17)
        Me.pnlYardsBack.Controls.Add(Me.txtYards16)
        Me.pnlYardsBack.Controls.Add(Me.txtYards15)
        Me.pnlYardsBack.Controls.Add(Me.txtYards14)
        Me.pnlYardsBack.Controls.Add(Me.txtYards13)
        Me.pnlYardsBack.Controls.Add(Me.txtYards12)
        Me.pnlYardsBack.Controls.Add(Me.txtYards11)
        Me.pnlYardsBack.Controls.Add(Me.txtYards10)
        Me.pnlYardsBack.Location = New System.Drawing.Point(332, 20)
        Me.pnlYardsBack.Name = "pnlYardsBack"
        Me.pnlYardsBack.Size = New System.Drawing.Size(328, 20)
        Me.pnlYardsBack.TabIndex = 3
        '
        'lblYardsTotal
        '
        Me.lblYardsTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYardsTotal.Location = New System.Drawing.Point(288, 0)
        Me.lblYardsTotal.Name = "lblYardsTotal"
        Me.lblYardsTotal.Size = New System.Drawing.Size(36, 20)
        Me.lblYardsTotal.TabIndex = 10
        Me.lblYardsTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblYardsBack
        '
        Me.lblYardsBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYardsBack.Location = New System.Drawing.Point(252, 0)
        Me.lblYardsBack.Name = "lblYardsBack"
        Me.lblYardsBack.Size = New System.Drawing.Size(36, 20)
        Me.lblYardsBack.TabIndex = 9
        Me.lblYardsBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtYards18
        '
        Me.txtYards18.AllowDecimal = False
        Me.txtYards18.AllowNegative = False
        Me.txtYards18.AllowSelectAll = True
        Me.txtYards18.Format = Nothing
        Me.txtYards18.Location = New System.Drawing.Point(224, 0)
        Me.txtYards18.MaxLength = 3
        Me.txtYards18.Name = "txtYards18"
        Me.txtYards18.Size = New System.Drawing.Size(28, 20)
        Me.txtYards18.TabIndex = 8
        Me.txtYards18.Text = ""
        Me.txtYards18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards17
        '
        Me.txtYards17.AllowDecimal = False
        Me.txtYards17.AllowNegative = False
        Me.txtYards17.AllowSelectAll = True
        Me.txtYards17.Format = Nothing
        Me.txtYards17.Location = New System.Drawing.Point(196, 0)
        Me.txtYards17.MaxLength = 3
        Me.txtYards17.Name = "txtYards17"
        Me.txtYards17.Size = New System.Drawing.Size(28, 20)
        Me.txtYards17.TabIndex = 7
        Me.txtYards17.Text = ""
        Me.txtYards17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards16
        '
        Me.txtYards16.AllowDecimal = False
        Me.txtYards16.AllowNegative = False
        Me.txtYards16.AllowSelectAll = True
        Me.txtYards16.Format = Nothing
        Me.txtYards16.Location = New System.Drawing.Point(168, 0)
        Me.txtYards16.MaxLength = 3
        Me.txtYards16.Name = "txtYards16"
        Me.txtYards16.Size = New System.Drawing.Size(28, 20)
        Me.txtYards16.TabIndex = 6
        Me.txtYards16.Text = ""
        Me.txtYards16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards15
        '
        Me.txtYards15.AllowDecimal = False
        Me.txtYards15.AllowNegative = False
        Me.txtYards15.AllowSelectAll = True
        Me.txtYards15.Format = Nothing
        Me.txtYards15.Location = New System.Drawing.Point(140, 0)
        Me.txtYards15.MaxLength = 3
        Me.txtYards15.Name = "txtYards15"
        Me.txtYards15.Size = New System.Drawing.Size(28, 20)
        Me.txtYards15.TabIndex = 5
        Me.txtYards15.Text = ""
        Me.txtYards15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards14
        '
        Me.txtYards14.AllowDecimal = False
        Me.txtYards14.AllowNegative = False
        Me.txtYards14.AllowSelectAll = True
        Me.txtYards14.Format = Nothing
        Me.txtYards14.Location = New System.Drawing.Point(112, 0)
        Me.txtYards14.MaxLength = 3
        Me.txtYards14.Name = "txtYards14"
        Me.txtYards14.Size = New System.Drawing.Size(28, 20)
        Me.txtYards14.TabIndex = 4
        Me.txtYards14.Text = ""
        Me.txtYards14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards13
        '
        Me.txtYards13.AllowDecimal = False
        Me.txtYards13.AllowNegative = False
        Me.txtYards13.AllowSelectAll = True
        Me.txtYards13.Format = Nothing
        Me.txtYards13.Location = New System.Drawing.Point(84, 0)
        Me.txtYards13.MaxLength = 3
        Me.txtYards13.Name = "txtYards13"
        Me.txtYards13.Size = New System.Drawing.Size(28, 20)
        Me.txtYards13.TabIndex = 3
        Me.txtYards13.Text = ""
        Me.txtYards13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards12
        '
        Me.txtYards12.AllowDecimal = False
        Me.txtYards12.AllowNegative = False
        Me.txtYards12.AllowSelectAll = True
        Me.txtYards12.Format = Nothing
        Me.txtYards12.Location = New System.Drawing.Point(56, 0)
        Me.txtYards12.MaxLength = 3
        Me.txtYards12.Name = "txtYards12"
        Me.txtYards12.Size = New System.Drawing.Size(28, 20)
        Me.txtYards12.TabIndex = 2
        Me.txtYards12.Text = ""
        Me.txtYards12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards11
        '
        Me.txtYards11.AllowDecimal = False
        Me.txtYards11.AllowNegative = False
        Me.txtYards11.AllowSelectAll = True
        Me.txtYards11.Format = Nothing
        Me.txtYards11.Location = New System.Drawing.Point(28, 0)
        Me.txtYards11.MaxLength = 3
        Me.txtYards11.Name = "txtYards11"
        Me.txtYards11.Size = New System.Drawing.Size(28, 20)
        Me.txtYards11.TabIndex = 1
        Me.txtYards11.Text = ""
        Me.txtYards11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards10
        '
        Me.txtYards10.AllowDecimal = False
        Me.txtYards10.AllowNegative = False
        Me.txtYards10.AllowSelectAll = True
        Me.txtYards10.Format = Nothing
        Me.txtYards10.Location = New System.Drawing.Point(0, 0)
        Me.txtYards10.MaxLength = 3
        Me.txtYards10.Name = "txtYards10"
        Me.txtYards10.Size = New System.Drawing.Size(28, 20)
        Me.txtYards10.TabIndex = 0
        Me.txtYards10.Text = ""
        Me.txtYards10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlYardsFront
        '
        Me.pnlYardsFront.Controls.Add(Me.lblYardsFront)
        Me.pnlYardsFront.Controls.Add(Me.txtYards9)
        Me.pnlYardsFront.Controls.Add(Me.txtYards8)
        Me.pnlYardsFront.Controls.Add(Me.txtYards7)
        Me.pnlYardsFront.Controls.Add(Me.txtYards6)
        Me.pnlYardsFront.Controls.Add(Me.txtYards5)
        Me.pnlYardsFront.Controls.Add(Me.txtYards4)
        Me.pnlYardsFront.Controls.Add(Me.txtYards3)
        Me.pnlYardsFront.Controls.Add(Me.txtYards2)
        Me.pnlYardsFront.Controls.Add(Me.txtYards1)
        Me.pnlYardsFront.Controls.Add(Me.lblYardsLabelFront)
        Me.pnlYardsFront.Location = New System.Drawing.Point(0, 20)
        Me.pnlYardsFront.Name = "pnlYardsFront"
        Me.pnlYardsFront.Size = New System.Drawing.Size(332, 20)
        Me.pnlYardsFront.TabIndex = 2
        '
        'lblYardsFront
        '
        Me.lblYardsFront.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblYardsFront.Location = New System.Drawing.Point(292, 0)
        Me.lblYardsFront.Name = "lblYardsFront"
        Me.lblYardsFront.Size = New System.Drawing.Size(36, 20)
        Me.lblYardsFront.TabIndex = 10
        Me.lblYardsFront.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtYards9
        '
        Me.txtYards9.AllowDecimal = False
        Me.txtYards9.AllowNegative = False
        Me.txtYards9.AllowSelectAll = True
        Me.txtYards9.Format = Nothing
        Me.txtYards9.Location = New System.Drawing.Point(264, 0)
        Me.txtYards9.MaxLength = 3
        Me.txtYards9.Name = "txtYards9"
        Me.txtYards9.Size = New System.Drawing.Size(28, 20)
        Me.txtYards9.TabIndex = 9
        Me.txtYards9.Text = ""
        Me.txtYards9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards8
        '
        Me.txtYards8.AllowDecimal = False
        Me.txtYards8.AllowNegative = False
        Me.txtYards8.AllowSelectAll = True
        Me.txtYards8.Format = Nothing
        Me.txtYards8.Location = New System.Drawing.Point(236, 0)
        Me.txtYards8.MaxLength = 3
        Me.txtYards8.Name = "txtYards8"
        Me.txtYards8.Size = New System.Drawing.Size(28, 20)
        Me.txtYards8.TabIndex = 8
        Me.txtYards8.Text = ""
        Me.txtYards8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards7
        '
        Me.txtYards7.AllowDecimal = False
        Me.txtYards7.AllowNegative = False
        Me.txtYards7.AllowSelectAll = True
        Me.txtYards7.Format = Nothing
        Me.txtYards7.Location = New System.Drawing.Point(208, 0)
        Me.txtYards7.MaxLength = 3
        Me.txtYards7.Name = "txtYards7"
        Me.txtYards7.Size = New System.Drawing.Size(28, 20)
        Me.txtYards7.TabIndex = 7
        Me.txtYards7.Text = ""
        Me.txtYards7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards6
        '
        Me.txtYards6.AllowDecimal = False
        Me.txtYards6.AllowNegative = False
        Me.txtYards6.AllowSelectAll = True
        Me.txtYards6.Format = Nothing
        Me.txtYards6.Location = New System.Drawing.Point(180, 0)
        Me.txtYards6.MaxLength = 3
        Me.txtYards6.Name = "txtYards6"
        Me.txtYards6.Size = New System.Drawing.Size(28, 20)
        Me.txtYards6.TabIndex = 6
        Me.txtYards6.Text = ""
        Me.txtYards6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards5
        '
        Me.txtYards5.AllowDecimal = False
        Me.txtYards5.AllowNegative = False
        Me.txtYards5.AllowSelectAll = True
        Me.txtYards5.Format = Nothing
        Me.txtYards5.Location = New System.Drawing.Point(152, 0)
        Me.txtYards5.MaxLength = 3
        Me.txtYards5.Name = "txtYards5"
        Me.txtYards5.Size = New System.Drawing.Size(28, 20)
        Me.txtYards5.TabIndex = 5
        Me.txtYards5.Text = ""
        Me.txtYards5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards4
        '
        Me.txtYards4.AllowDecimal = False
        Me.txtYards4.AllowNegative = False
        Me.txtYards4.AllowSelectAll = True
        Me.txtYards4.Format = Nothing
        Me.txtYards4.Location = New System.Drawing.Point(124, 0)
        Me.txtYards4.MaxLength = 3
        Me.txtYards4.Name = "txtYards4"
        Me.txtYards4.Size = New System.Drawing.Size(28, 20)
        Me.txtYards4.TabIndex = 4
        Me.txtYards4.Text = ""
        Me.txtYards4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards3
        '
        Me.txtYards3.AllowDecimal = False
        Me.txtYards3.AllowNegative = False
        Me.txtYards3.AllowSelectAll = True
        Me.txtYards3.Format = Nothing
        Me.txtYards3.Location = New System.Drawing.Point(96, 0)
        Me.txtYards3.MaxLength = 3
        Me.txtYards3.Name = "txtYards3"
        Me.txtYards3.Size = New System.Drawing.Size(28, 20)
        Me.txtYards3.TabIndex = 3
        Me.txtYards3.Text = ""
        Me.txtYards3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards2
        '
        Me.txtYards2.AllowDecimal = False
        Me.txtYards2.AllowNegative = False
        Me.txtYards2.AllowSelectAll = True
        Me.txtYards2.Format = Nothing
        Me.txtYards2.Location = New System.Drawing.Point(68, 0)
        Me.txtYards2.MaxLength = 3
        Me.txtYards2.Name = "txtYards2"
        Me.txtYards2.Size = New System.Drawing.Size(28, 20)
        Me.txtYards2.TabIndex = 2
        Me.txtYards2.Text = ""
        Me.txtYards2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYards1
        '
        Me.txtYards1.AllowDecimal = False
        Me.txtYards1.AllowNegative = False
        Me.txtYards1.AllowSelectAll = True
        Me.txtYards1.Format = Nothing
        Me.txtYards1.Location = New System.Drawing.Point(40, 0)
        Me.txtYards1.MaxLength = 3
        Me.txtYards1.Name = "txtYards1"
        Me.txtYards1.Size = New System.Drawing.Size(28, 20)
        Me.txtYards1.TabIndex = 1
        Me.txtYards1.Text = ""
        Me.txtYards1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblYardsLabelFront
        '
        Me.lblYardsLabelFront.BackColor = System.Drawing.Color.Transparent
        Me.lblYardsLabelFront.Location = New System.Drawing.Point(0, 0)
        Me.lblYardsLabelFront.Name = "lblYardsLabelFront"
        Me.lblYardsLabelFront.Size = New System.Drawing.Size(40, 20)
        Me.lblYardsLabelFront.TabIndex = 0
        Me.lblYardsLabelFront.Text = "Yards:"
        Me.lblYardsLabelFront.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlParBack
        '
        Me.pnlParBack.Controls.Add(Me.lblParTotal)
        Me.pnlParBack.Controls.Add(Me.lblParBack)
        Me.pnlParBack.Controls.Add(Me.txtPar18)
        Me.pnlParBack.Controls.Add(Me.txtPar17)
        Me.pnlParBack.Controls.Add(Me.txtPar16)
        Me.pnlParBack.Controls.Add(Me.txtPar15)
        Me.pnlParBack.Controls.Add(Me.txtPar14)
        Me.pnlParBack.Controls.Add(Me.txtPar13)
        Me.pnlParBack.Controls.Add(Me.txtPar12)
        Me.pnlParBack.Controls.Add(Me.txtPar11)
        Me.pnlParBack.Controls.Add(Me.txtPar10)
        Me.pnlParBack.Location = New System.Drawing.Point(332, 40)
        Me.pnlParBack.Name = "pnlParBack"
        Me.pnlParBack.Size = New System.Drawing.Size(328, 20)
        Me.pnlParBack.TabIndex = 5
        '
        'lblParTotal
        '
        Me.lblParTotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParTotal.Location = New System.Drawing.Point(288, 0)
        Me.lblParTotal.Name = "lblParTotal"
        Me.lblParTotal.Size = New System.Drawing.Size(36, 20)
        Me.lblParTotal.TabIndex = 10
        Me.lblParTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblParBack
        '
        Me.lblParBack.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParBack.Location = New System.Drawing.Point(252, 0)
        Me.lblParBack.Name = "lblParBack"
        Me.lblParBack.Size = New System.Drawing.Size(36, 20)
        Me.lblParBack.TabIndex = 9
        Me.lblParBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPar18
        '
        Me.txtPar18.AllowDecimal = False
        Me.txtPar18.AllowNegative = False
        Me.txtPar18.AllowSelectAll = True
        Me.txtPar18.Format = Nothing
        Me.txtPar18.Location = New System.Drawing.Point(224, 0)
        Me.txtPar18.MaxLength = 1
        Me.txtPar18.Name = "txtPar18"
        Me.txtPar18.Size = New System.Drawing.Size(28, 20)
        Me.txtPar18.TabIndex = 8
        Me.txtPar18.Text = ""
        Me.txtPar18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar17
        '
        Me.txtPar17.AllowDecimal = False
        Me.txtPar17.AllowNegative = False
        Me.txtPar17.AllowSelectAll = True
        Me.txtPar17.Format = Nothing
        Me.txtPar17.Location = New System.Drawing.Point(196, 0)
        Me.txtPar17.MaxLength = 1
        Me.txtPar17.Name = "txtPar17"
        Me.txtPar17.Size = New System.Drawing.Size(28, 20)
        Me.txtPar17.TabIndex = 7
        Me.txtPar17.Text = ""
        Me.txtPar17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar16
        '
        Me.txtPar16.AllowDecimal = False
        Me.txtPar16.AllowNegative = False
        Me.txtPar16.AllowSelectAll = True
        Me.txtPar16.Format = Nothing
        Me.txtPar16.Location = New System.Drawing.Point(168, 0)
        Me.txtPar16.MaxLength = 1
        Me.txtPar16.Name = "txtPar16"
        Me.txtPar16.Size = New System.Drawing.Size(28, 20)
        Me.txtPar16.TabIndex = 6
        Me.txtPar16.Text = ""
        Me.txtPar16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar15
        '
        Me.txtPar15.AllowDecimal = False
        Me.txtPar15.AllowNegative = False
        Me.txtPar15.AllowSelectAll = True
        Me.txtPar15.Format = Nothing
        Me.txtPar15.Location = New System.Drawing.Point(140, 0)
        Me.txtPar15.MaxLength = 1
        Me.txtPar15.Name = "txtPar15"
        Me.txtPar15.Size = New System.Drawing.Size(28, 20)
        Me.txtPar15.TabIndex = 5
        Me.txtPar15.Text = ""
        Me.txtPar15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar14
        '
        Me.txtPar14.AllowDecimal = False
        Me.txtPar14.AllowNegative = False
        Me.txtPar14.AllowSelectAll = True
        Me.txtPar14.Format = Nothing
        Me.txtPar14.Location = New System.Drawing.Point(112, 0)
        Me.txtPar14.MaxLength = 1
        Me.txtPar14.Name = "txtPar14"
        Me.txtPar14.Size = New System.Drawing.Size(28, 20)
        Me.txtPar14.TabIndex = 4
        Me.txtPar14.Text = ""
        Me.txtPar14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar13
        '
        Me.txtPar13.AllowDecimal = False
        Me.txtPar13.AllowNegative = False
        Me.txtPar13.AllowSelectAll = True
        Me.txtPar13.Format = Nothing
        Me.txtPar13.Location = New System.Drawing.Point(84, 0)
        Me.txtPar13.MaxLength = 1
        Me.txtPar13.Name = "txtPar13"
        Me.txtPar13.Size = New System.Drawing.Size(28, 20)
        Me.txtPar13.TabIndex = 3
        Me.txtPar13.Text = ""
        Me.txtPar13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar12
        '
        Me.txtPar12.AllowDecimal = False
        Me.txtPar12.AllowNegative = False
        Me.txtPar12.AllowSelectAll = True
        Me.txtPar12.Format = Nothing
        Me.txtPar12.Location = New System.Drawing.Point(56, 0)
        Me.txtPar12.MaxLength = 1
        Me.txtPar12.Name = "txtPar12"
        Me.txtPar12.Size = New System.Drawing.Size(28, 20)
        Me.txtPar12.TabIndex = 2
        Me.txtPar12.Text = ""
        Me.txtPar12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar11
        '
        Me.txtPar11.AllowDecimal = False
        Me.txtPar11.AllowNegative = False
        Me.txtPar11.AllowSelectAll = True
        Me.txtPar11.Format = Nothing
        Me.txtPar11.Location = New System.Drawing.Point(28, 0)
        Me.txtPar11.MaxLength = 1
        Me.txtPar11.Name = "txtPar11"
        Me.txtPar11.Size = New System.Drawing.Size(28, 20)
        Me.txtPar11.TabIndex = 1
        Me.txtPar11.Text = ""
        Me.txtPar11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar10
        '
        Me.txtPar10.AllowDecimal = False
        Me.txtPar10.AllowNegative = False
        Me.txtPar10.AllowSelectAll = True
        Me.txtPar10.Format = Nothing
        Me.txtPar10.Location = New System.Drawing.Point(0, 0)
        Me.txtPar10.MaxLength = 1
        Me.txtPar10.Name = "txtPar10"
        Me.txtPar10.Size = New System.Drawing.Size(28, 20)
        Me.txtPar10.TabIndex = 0
        Me.txtPar10.Text = ""
        Me.txtPar10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlParFront
        '
        Me.pnlParFront.Controls.Add(Me.lblParFront)
        Me.pnlParFront.Controls.Add(Me.txtPar9)
        Me.pnlParFront.Controls.Add(Me.txtPar8)
        Me.pnlParFront.Controls.Add(Me.txtPar7)
        Me.pnlParFront.Controls.Add(Me.txtPar6)
        Me.pnlParFront.Controls.Add(Me.txtPar5)
        Me.pnlParFront.Controls.Add(Me.txtPar4)
        Me.pnlParFront.Controls.Add(Me.txtPar3)
        Me.pnlParFront.Controls.Add(Me.txtPar2)
        Me.pnlParFront.Controls.Add(Me.txtPar1)
        Me.pnlParFront.Controls.Add(Me.lblParLabelFront)
        Me.pnlParFront.Location = New System.Drawing.Point(0, 40)
        Me.pnlParFront.Name = "pnlParFront"
        Me.pnlParFront.Size = New System.Drawing.Size(332, 20)
        Me.pnlParFront.TabIndex = 4
        '
        'lblParFront
        '
        Me.lblParFront.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblParFront.Location = New System.Drawing.Point(292, 0)
        Me.lblParFront.Name = "lblParFront"
        Me.lblParFront.Size = New System.Drawing.Size(36, 20)
        Me.lblParFront.TabIndex = 10
        Me.lblParFront.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPar9
        '
        Me.txtPar9.AllowDecimal = False
        Me.txtPar9.AllowNegative = False
        Me.txtPar9.AllowSelectAll = True
        Me.txtPar9.Format = Nothing
        Me.txtPar9.Location = New System.Drawing.Point(264, 0)
        Me.txtPar9.MaxLength = 1
        Me.txtPar9.Name = "txtPar9"
        Me.txtPar9.Size = New System.Drawing.Size(28, 20)
        Me.txtPar9.TabIndex = 9
        Me.txtPar9.Text = ""
        Me.txtPar9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar8
        '
        Me.txtPar8.AllowDecimal = False
        Me.txtPar8.AllowNegative = False
        Me.txtPar8.AllowSelectAll = True
        Me.txtPar8.Format = Nothing
        Me.txtPar8.Location = New System.Drawing.Point(236, 0)
        Me.txtPar8.MaxLength = 1
        Me.txtPar8.Name = "txtPar8"
        Me.txtPar8.Size = New System.Drawing.Size(28, 20)
        Me.txtPar8.TabIndex = 8
        Me.txtPar8.Text = ""
        Me.txtPar8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar7
        '
        Me.txtPar7.AllowDecimal = False
        Me.txtPar7.AllowNegative = False
        Me.txtPar7.AllowSelectAll = True
        Me.txtPar7.Format = Nothing
        Me.txtPar7.Location = New System.Drawing.Point(208, 0)
        Me.txtPar7.MaxLength = 1
        Me.txtPar7.Name = "txtPar7"
        Me.txtPar7.Size = New System.Drawing.Size(28, 20)
        Me.txtPar7.TabIndex = 7
        Me.txtPar7.Text = ""
        Me.txtPar7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar6
        '
        Me.txtPar6.AllowDecimal = False
        Me.txtPar6.AllowNegative = False
        Me.txtPar6.AllowSelectAll = True
        Me.txtPar6.Format = Nothing
        Me.txtPar6.Location = New System.Drawing.Point(180, 0)
        Me.txtPar6.MaxLength = 1
        Me.txtPar6.Name = "txtPar6"
        Me.txtPar6.Size = New System.Drawing.Size(28, 20)
        Me.txtPar6.TabIndex = 6
        Me.txtPar6.Text = ""
        Me.txtPar6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar5
        '
        Me.txtPar5.AllowDecimal = False
        Me.txtPar5.AllowNegative = False
        Me.txtPar5.AllowSelectAll = True
        Me.txtPar5.Format = Nothing
        Me.txtPar5.Location = New System.Drawing.Point(152, 0)
        Me.txtPar5.MaxLength = 1
        Me.txtPar5.Name = "txtPar5"
        Me.txtPar5.Size = New System.Drawing.Size(28, 20)
        Me.txtPar5.TabIndex = 5
        Me.txtPar5.Text = ""
        Me.txtPar5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar4
        '
        Me.txtPar4.AllowDecimal = False
        Me.txtPar4.AllowNegative = False
        Me.txtPar4.AllowSelectAll = True
        Me.txtPar4.Format = Nothing
        Me.txtPar4.Location = New System.Drawing.Point(124, 0)
        Me.txtPar4.MaxLength = 1
        Me.txtPar4.Name = "txtPar4"
        Me.txtPar4.Size = New System.Drawing.Size(28, 20)
        Me.txtPar4.TabIndex = 4
        Me.txtPar4.Text = ""
        Me.txtPar4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar3
        '
        Me.txtPar3.AllowDecimal = False
        Me.txtPar3.AllowNegative = False
        Me.txtPar3.AllowSelectAll = True
        Me.txtPar3.Format = Nothing
        Me.txtPar3.Location = New System.Drawing.Point(96, 0)
        Me.txtPar3.MaxLength = 1
        Me.txtPar3.Name = "txtPar3"
        Me.txtPar3.Size = New System.Drawing.Size(28, 20)
        Me.txtPar3.TabIndex = 3
        Me.txtPar3.Text = ""
        Me.txtPar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar2
        '
        Me.txtPar2.AllowDecimal = False
        Me.txtPar2.AllowNegative = False
        Me.txtPar2.AllowSelectAll = True
        Me.txtPar2.Format = Nothing
        Me.txtPar2.Location = New System.Drawing.Point(68, 0)
        Me.txtPar2.MaxLength = 1
        Me.txtPar2.Name = "txtPar2"
        Me.txtPar2.Size = New System.Drawing.Size(28, 20)
        Me.txtPar2.TabIndex = 2
        Me.txtPar2.Text = ""
        Me.txtPar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPar1
        '
        Me.txtPar1.AllowDecimal = False
        Me.txtPar1.AllowNegative = False
        Me.txtPar1.AllowSelectAll = True
        Me.txtPar1.Format = Nothing
        Me.txtPar1.Location = New System.Drawing.Point(40, 0)
        Me.txtPar1.MaxLength = 1
        Me.txtPar1.Name = "txtPar1"
        Me.txtPar1.Size = New System.Drawing.Size(28, 20)
        Me.txtPar1.TabIndex = 1
        Me.txtPar1.Text = ""
        Me.txtPar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblParLabelFront
        '
        Me.lblParLabelFront.BackColor = System.Drawing.Color.Transparent
        Me.lblParLabelFront.Location = New System.Drawing.Point(0, 0)
        Me.lblParLabelFront.Name = "lblParLabelFront"
        Me.lblParLabelFront.Size = New System.Drawing.Size(40, 20)
        Me.lblParLabelFront.TabIndex = 0
        Me.lblParLabelFront.Text = "Par:"
        Me.lblParLabelFront.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlHCPBack
        '
        Me.pnlHCPBack.Controls.Add(Me.txtHCP18)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP17)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP16)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP15)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP14)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP13)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP12)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP11)
        Me.pnlHCPBack.Controls.Add(Me.txtHCP10)
        Me.pnlHCPBack.Location = New System.Drawing.Point(332, 60)
        Me.pnlHCPBack.Name = "pnlHCPBack"
        Me.pnlHCPBack.Size = New System.Drawing.Size(328, 20)
        Me.pnlHCPBack.TabIndex = 7
        '
        'txtHCP18
        '
        Me.txtHCP18.AllowDecimal = False
        Me.txtHCP18.AllowNegative = False
        Me.txtHCP18.AllowSelectAll = True
        Me.txtHCP18.Format = Nothing
        Me.txtHCP18.Location = New System.Drawing.Point(224, 0)
        Me.txtHCP18.MaxLength = 2
        Me.txtHCP18.Name = "txtHCP18"
        Me.txtHCP18.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP18.TabIndex = 8
        Me.txtHCP18.Text = ""
        Me.txtHCP18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP17
        '
        Me.txtHCP17.AllowDecimal = False
        Me.txtHCP17.AllowNegative = False
        Me.txtHCP17.AllowSelectAll = True
        Me.txtHCP17.Format = Nothing
        Me.txtHCP17.Location = New System.Drawing.Point(196, 0)
        Me.txtHCP17.MaxLength = 2
        Me.txtHCP17.Name = "txtHCP17"
        Me.txtHCP17.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP17.TabIndex = 7
        Me.txtHCP17.Text = ""
        Me.txtHCP17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP16
        '
        Me.txtHCP16.AllowDecimal = False
        Me.txtHCP16.AllowNegative = False
        Me.txtHCP16.AllowSelectAll = True
        Me.txtHCP16.Format = Nothing
        Me.txtHCP16.Location = New System.Drawing.Point(168, 0)
        Me.txtHCP16.MaxLength = 2
        Me.txtHCP16.Name = "txtHCP16"
        Me.txtHCP16.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP16.TabIndex = 6
        Me.txtHCP16.Text = ""
        Me.txtHCP16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP15
        '
        Me.txtHCP15.AllowDecimal = False
        Me.txtHCP15.AllowNegative = False
        Me.txtHCP15.AllowSelectAll = True
        Me.txtHCP15.Format = Nothing
        Me.txtHCP15.Location = New System.Drawing.Point(140, 0)
        Me.txtHCP15.MaxLength = 2
        Me.txtHCP15.Name = "txtHCP15"
        Me.txtHCP15.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP15.TabIndex = 5
        Me.txtHCP15.Text = ""
        Me.txtHCP15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP14
        '
        Me.txtHCP14.AllowDecimal = False
        Me.txtHCP14.AllowNegative = False
        Me.txtHCP14.AllowSelectAll = True
        Me.txtHCP14.Format = Nothing
        Me.txtHCP14.Location = New System.Drawing.Point(112, 0)
        Me.txtHCP14.MaxLength = 2
        Me.txtHCP14.Name = "txtHCP14"
        Me.txtHCP14.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP14.TabIndex = 4
        Me.txtHCP14.Text = ""
        Me.txtHCP14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP13
        '
        Me.txtHCP13.AllowDecimal = False
        Me.txtHCP13.AllowNegative = False
        Me.txtHCP13.AllowSelectAll = True
        Me.txtHCP13.Format = Nothing
        Me.txtHCP13.Location = New System.Drawing.Point(84, 0)
        Me.txtHCP13.MaxLength = 2
        Me.txtHCP13.Name = "txtHCP13"
        Me.txtHCP13.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP13.TabIndex = 3
        Me.txtHCP13.Text = ""
        Me.txtHCP13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP12
        '
        Me.txtHCP12.AllowDecimal = False
        Me.txtHCP12.AllowNegative = False
        Me.txtHCP12.AllowSelectAll = True
        Me.txtHCP12.Format = Nothing
        Me.txtHCP12.Location = New System.Drawing.Point(56, 0)
        Me.txtHCP12.MaxLength = 2
        Me.txtHCP12.Name = "txtHCP12"
        Me.txtHCP12.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP12.TabIndex = 2
        Me.txtHCP12.Text = ""
        Me.txtHCP12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP11
        '
        Me.txtHCP11.AllowDecimal = False
        Me.txtHCP11.AllowNegative = False
        Me.txtHCP11.AllowSelectAll = True
        Me.txtHCP11.Format = Nothing
        Me.txtHCP11.Location = New System.Drawing.Point(28, 0)
        Me.txtHCP11.MaxLength = 2
        Me.txtHCP11.Name = "txtHCP11"
        Me.txtHCP11.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP11.TabIndex = 1
        Me.txtHCP11.Text = ""
        Me.txtHCP11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP10
        '
        Me.txtHCP10.AllowDecimal = False
        Me.txtHCP10.AllowNegative = False
        Me.txtHCP10.AllowSelectAll = True
        Me.txtHCP10.Format = Nothing
        Me.txtHCP10.Location = New System.Drawing.Point(0, 0)
        Me.txtHCP10.MaxLength = 2
        Me.txtHCP10.Name = "txtHCP10"
        Me.txtHCP10.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP10.TabIndex = 0
        Me.txtHCP10.Text = ""
        Me.txtHCP10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlHCPFront
        '
        Me.pnlHCPFront.Controls.Add(Me.txtHCP9)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP8)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP7)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP6)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP5)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP4)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP3)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP2)
        Me.pnlHCPFront.Controls.Add(Me.txtHCP1)
        Me.pnlHCPFront.Controls.Add(Me.lblHCPLabelFront)
        Me.pnlHCPFront.Location = New System.Drawing.Point(0, 60)
        Me.pnlHCPFront.Name = "pnlHCPFront"
        Me.pnlHCPFront.Size = New System.Drawing.Size(332, 20)
        Me.pnlHCPFront.TabIndex = 6
        '
        'txtHCP9
        '
        Me.txtHCP9.AllowDecimal = False
        Me.txtHCP9.AllowNegative = False
        Me.txtHCP9.AllowSelectAll = True
        Me.txtHCP9.Format = Nothing
        Me.txtHCP9.Location = New System.Drawing.Point(264, 0)
        Me.txtHCP9.MaxLength = 2
        Me.txtHCP9.Name = "txtHCP9"
        Me.txtHCP9.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP9.TabIndex = 9
        Me.txtHCP9.Text = ""
        Me.txtHCP9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP8
        '
        Me.txtHCP8.AllowDecimal = False
        Me.txtHCP8.AllowNegative = False
        Me.txtHCP8.AllowSelectAll = True
        Me.txtHCP8.Format = Nothing
        Me.txtHCP8.Location = New System.Drawing.Point(236, 0)
        Me.txtHCP8.MaxLength = 2
        Me.txtHCP8.Name = "txtHCP8"
        Me.txtHCP8.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP8.TabIndex = 8
        Me.txtHCP8.Text = ""
        Me.txtHCP8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP7
        '
        Me.txtHCP7.AllowDecimal = False
        Me.txtHCP7.AllowNegative = False
        Me.txtHCP7.AllowSelectAll = True
        Me.txtHCP7.Format = Nothing
        Me.txtHCP7.Location = New System.Drawing.Point(208, 0)
        Me.txtHCP7.MaxLength = 2
        Me.txtHCP7.Name = "txtHCP7"
        Me.txtHCP7.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP7.TabIndex = 7
        Me.txtHCP7.Text = ""
        Me.txtHCP7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP6
        '
        Me.txtHCP6.AllowDecimal = False
        Me.txtHCP6.AllowNegative = False
        Me.txtHCP6.AllowSelectAll = True
        Me.txtHCP6.Format = Nothing
        Me.txtHCP6.Location = New System.Drawing.Point(180, 0)
        Me.txtHCP6.MaxLength = 2
        Me.txtHCP6.Name = "txtHCP6"
        Me.txtHCP6.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP6.TabIndex = 6
        Me.txtHCP6.Text = ""
        Me.txtHCP6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP5
        '
        Me.txtHCP5.AllowDecimal = False
        Me.txtHCP5.AllowNegative = False
        Me.txtHCP5.AllowSelectAll = True
        Me.txtHCP5.Format = Nothing
        Me.txtHCP5.Location = New System.Drawing.Point(152, 0)
        Me.txtHCP5.MaxLength = 2
        Me.txtHCP5.Name = "txtHCP5"
        Me.txtHCP5.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP5.TabIndex = 5
        Me.txtHCP5.Text = ""
        Me.txtHCP5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP4
        '
        Me.txtHCP4.AllowDecimal = False
        Me.txtHCP4.AllowNegative = False
        Me.txtHCP4.AllowSelectAll = True
        Me.txtHCP4.Format = Nothing
        Me.txtHCP4.Location = New System.Drawing.Point(124, 0)
        Me.txtHCP4.MaxLength = 2
        Me.txtHCP4.Name = "txtHCP4"
        Me.txtHCP4.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP4.TabIndex = 4
        Me.txtHCP4.Text = ""
        Me.txtHCP4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP3
        '
        Me.txtHCP3.AllowDecimal = False
        Me.txtHCP3.AllowNegative = False
        Me.txtHCP3.AllowSelectAll = True
        Me.txtHCP3.Format = Nothing
        Me.txtHCP3.Location = New System.Drawing.Point(96, 0)
        Me.txtHCP3.MaxLength = 2
        Me.txtHCP3.Name = "txtHCP3"
        Me.txtHCP3.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP3.TabIndex = 3
        Me.txtHCP3.Text = ""
        Me.txtHCP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP2
        '
        Me.txtHCP2.AllowDecimal = False
        Me.txtHCP2.AllowNegative = False
        Me.txtHCP2.AllowSelectAll = True
        Me.txtHCP2.Format = Nothing
        Me.txtHCP2.Location = New System.Drawing.Point(68, 0)
        Me.txtHCP2.MaxLength = 2
        Me.txtHCP2.Name = "txtHCP2"
        Me.txtHCP2.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP2.TabIndex = 2
        Me.txtHCP2.Text = ""
        Me.txtHCP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtHCP1
        '
        Me.txtHCP1.AllowDecimal = False
        Me.txtHCP1.AllowNegative = False
        Me.txtHCP1.AllowSelectAll = True
        Me.txtHCP1.Format = Nothing
        Me.txtHCP1.Location = New System.Drawing.Point(40, 0)
        Me.txtHCP1.MaxLength = 2
        Me.txtHCP1.Name = "txtHCP1"
        Me.txtHCP1.Size = New System.Drawing.Size(28, 20)
        Me.txtHCP1.TabIndex = 1
        Me.txtHCP1.Text = ""
        Me.txtHCP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblHCPLabelFront
        '
        Me.lblHCPLabelFront.BackColor = System.Drawing.Color.Transparent
        Me.lblHCPLabelFront.Location = New System.Drawing.Point(0, 0)
        Me.lblHCPLabelFront.Name = "lblHCPLabelFront"
        Me.lblHCPLabelFront.Size = New System.Drawing.Size(40, 20)
        Me.lblHCPLabelFront.TabIndex = 0
        Me.lblHCPLabelFront.Text = "HCP:"
        Me.lblHCPLabelFront.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ScorecardData
        '
        Me.Controls.Add(Me.pnlHCPBack)
        Me.Controls.Add(Me.pnlHCPFront)
        Me.Controls.Add(Me.pnlParBack)
        Me.Controls.Add(Me.pnlParFront)
        Me.Controls.Add(Me.pnlYardsBack)
        Me.Controls.Add(Me.pnlYardsFront)
        Me.Controls.Add(Me.pnlHoleBack)
        Me.Controls.Add(Me.pnlHoleFront)
        Me.Name = "ScorecardData"
        Me.Size = New System.Drawing.Size(664, 80)
        Me.pnlHoleBack.ResumeLayout(False)
        Me.pnlHoleFront.ResumeLayout(False)
        Me.pnlYardsBack.ResumeLayout(False)
        Me.pnlYardsFront.ResumeLayout(False)
        Me.pnlParBack.ResumeLayout(False)
        Me.pnlParFront.ResumeLayout(False)
        Me.pnlHCPBack.ResumeLayout(False)
        Me.pnlHCPFront.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
