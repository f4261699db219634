' Builds an ActiveReports report with one detail row per row of g_objData.Results, sorted by hole,
' for the tee held in g_objData. The constructor loads the layout, binds sections and controls,
' and then SetupReport reads ResultsRegression to hide the group-average columns and set the
' caption of the difference column. DataInitialize declares the unbound fields and builds the
' sorted view. FetchData then runs once per row: it fills the fields from the result row and from
' the tee-hole row for the same hole, and it advances m_nPos until it signals EOF. g_objData must
' already hold data when the report is constructed, because SetupReport reads it there.
Option Strict Off
Option Explicit On
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Section
Imports GARMEREX.Infrastructure.ErrorHandling
Public Class rptHA
    Inherits DataDynamics.ActiveReports.ActiveReport

#Region " Report Layout "

    Public Sub New()
        MyBase.New()

        ' InitializeReport must come first, because SetupReport sets properties on controls that
        ' are only bound here.
        InitializeReport()
        SetupReport()

    End Sub

    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents ghCourse As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents gfCourse As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter

    Private lblTitle As DataDynamics.ActiveReports.Label
    Private txtCourse As DataDynamics.ActiveReports.TextBox
    Private txtGender As DataDynamics.ActiveReports.TextBox
    Private txtHoleLabel As DataDynamics.ActiveReports.TextBox
    Private txtParLabel As DataDynamics.ActiveReports.TextBox
    Private txtLengthLabel As DataDynamics.ActiveReports.TextBox
    Private txtHDCPOldLabel As DataDynamics.ActiveReports.TextBox
    Private txtGroupALabel As DataDynamics.ActiveReports.TextBox
    Private txtGroupBLabel As DataDynamics.ActiveReports.TextBox
    Private txtRankLabel As DataDynamics.ActiveReports.TextBox
    Private txtDiffLabel As DataDynamics.ActiveReports.TextBox
    Private txt17biLabel As DataDynamics.ActiveReports.TextBox
    Private txt17biiLabel As DataDynamics.ActiveReports.TextBox
    Private linSep As DataDynamics.ActiveReports.Line
    Private txtHole As DataDynamics.ActiveReports.TextBox
    Private txtPar As DataDynamics.ActiveReports.TextBox
    Private txtLength As DataDynamics.ActiveReports.TextBox
    Private txtOldHDCP As DataDynamics.ActiveReports.TextBox
    Private txtGroupA As DataDynamics.ActiveReports.TextBox
    Private txtGroupB As DataDynamics.ActiveReports.TextBox
    Private txtRank As DataDynamics.ActiveReports.TextBox
    Private txtDiff As DataDynamics.ActiveReports.TextBox
    Private txt17bi As DataDynamics.ActiveReports.TextBox
    Private txt17bii As DataDynamics.ActiveReports.TextBox
    Private Line1 As DataDynamics.ActiveReports.Line
    Private txtAsOf As DataDynamics.ActiveReports.TextBox
#End Region


    Public Sub InitializeReport()
        ' Controls below are taken by position, so the control order in this layout resource must
        ' match the indexes used. Reordering controls in the layout makes a cast fail or binds the
        ' wrong box.
        LoadLayout(Me.GetType, "GARMEREX.HandicapAllocation.rptHA.rpx")
        PageHeader = CType(Me.Sections("PageHeader"), DataDynamics.ActiveReports.PageHeader)
        ' With Option Strict Off, these uncast section lookups convert implicitly, and they fail
        ' at run time if a section name is missing from the layout.
        ghCourse = Me.Sections("ghCourse")
        Detail = Me.Sections("Detail")
        gfCourse = Me.Sections("gfCourse")
        PageFooter = CType(Me.Sections("PageFooter"), DataDynamics.ActiveReports.PageFooter)

        lblTitle = CType(PageHeader.Controls(0), DataDynamics.ActiveReports.Label)

        txtCourse = CType(ghCourse.Controls(0), TextBox)
        txtGender = CType(ghCourse.Controls(1), TextBox)
        txtHoleLabel = CType(ghCourse.Controls(2), TextBox)
        txtParLabel = CType(ghCourse.Controls(3), TextBox)
        txtLengthLabel = CType(ghCourse.Controls(4), TextBox)
        txtHDCPOldLabel = CType(ghCourse.Controls(5), TextBox)
        txtGroupALabel = CType(ghCourse.Controls(6), TextBox)
        txtGroupBLabel = CType(ghCourse.Controls(7), TextBox)
        txtRankLabel = CType(ghCourse.Controls(8), TextBox)
        txtDiffLabel = CType(ghCourse.Controls(9), TextBox)
        txt17biLabel = CType(ghCourse.Controls(10), TextBox)
        txt17biiLabel = CType(ghCourse.Controls(11), TextBox)
        linSep = CType(ghCourse.Controls(12), Line)

        txtHole = CType(Detail.Controls(0), TextBox)
        txtPar = CType(Detail.Controls(1), TextBox)
        txtLength = CType(Detail.Controls(2), TextBox)
        txtOldHDCP = CType(Detail.Controls(3), TextBox)
        txtGroupA = CType(Detail.Controls(4), TextBox)
        txtGroupB = CType(Detail.Controls(5), TextBox)
        txtRank = CType(Detail.Controls(6), TextBox)
        txtDiff = CType(Detail.Controls(7), TextBox)
        txt17bi = CType(Detail.Controls(8), TextBox)
        txt17bii = CType(Detail.Controls(9), TextBox)

        ' gfCourse - no controls at present

        Line1 = CType(PageFooter.Controls(0), Line)
        txtAsOf = CType(PageFooter.Controls(1), TextBox)
    End Sub

    ''' <summary>
    ''' Hole, Par, GroupA, GroupB and Rank are also read as column names from the data rows. The
    ''' remaining names exist only as report fields, filled from CData columns.
    ''' </summary>
    Private Const mc_szFieldHole As String = "Hole"
    Private Const mc_szFieldPar As String = "Par"
    Private Const mc_szFieldLength As String = "Length"
    Private Const mc_szFieldOldHDCP As String = "OldHDCP"
    Private Const mc_szFieldCourse As String = "CourseName"
    Private Const mc_szFieldGender As String = "Gender"
    Private Const mc_szFieldAvgA As String = "GroupA"
    Private Const mc_szFieldAvgB As String = "GroupB"
    Private Const mc_szFieldDiff As String = "Diff"
    Private Const mc_szFieldRank As String = "Rank"
    Private Const mc_szFieldHDCP As String = "17bi"
    Private Const mc_szField17b2 As String = "17bii"

    Private m_dvData As DataView
    ''' <summary>
    ''' Cursor into m_dvData, advanced once for each row that FetchData supplies.
    ''' </summary>
    Private m_nPos As Integer = 0
    ''' <summary>
    ''' Set once in SetupReport. It decides both which columns are visible and whether FetchData
    ''' fills the group averages.
    ''' </summary>
    Private m_bRegression As Boolean
    Private Sub rptHA_DataInitialize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DataInitialize
        Fields.Add(mc_szFieldHole)
        Fields.Add(mc_szFieldPar)
        Fields.Add(mc_szFieldLength)
        Fields.Add(mc_szFieldOldHDCP)
        Fields.Add(mc_szFieldCourse)
        Fields.Add(mc_szFieldGender)
        Fields.Add(mc_szFieldAvgA)
        Fields.Add(mc_szFieldAvgB)
        Fields.Add(mc_szFieldDiff)
        Fields.Add(mc_szFieldRank)
        Fields.Add(mc_szFieldHDCP)
        Fields.Add(mc_szField17b2)

        ' Rows print in Hole order whatever their order in Results, because the view sorts them
        ' before FetchData reads them by position.
        m_dvData = New DataView(g_objData.Results)

        m_dvData.Sort = mc_szFieldHole
    End Sub
    Private Sub rptHA_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles MyBase.FetchData
        ' Fetching stops once every row in the view is used. With 18 result rows, the call that
        ' finds m_nPos at 18 sets EOF and adds nothing.
        If m_dvData Is Nothing Or m_dvData.Count <= m_nPos Then
            eArgs.EOF = True
            Exit Sub
        Else
            eArgs.EOF = False
        End If

        Dim drResult As DataRow = m_dvData(m_nPos).Row

        Dim drHole As DataRow
        Dim nHole As Integer

        nHole = Convert.ToInt32(drResult(mc_szFieldHole))
        ' TeeHoleGet can return Nothing. Each tee-hole value is checked for both Nothing and
        ' DBNull, so a missing hole prints blanks instead of failing.
        drHole = g_objData.TeeHoleGet(nHole)

        Fields(mc_szFieldHole).Value = nHole
        If drHole Is Nothing OrElse drHole.IsNull(mc_szFieldPar) Then
            Fields(mc_szFieldPar).Value = Nothing
        Else
            Fields(mc_szFieldPar).Value = drHole(mc_szFieldPar)
        End If
        If drHole Is Nothing OrElse drHole.IsNull(CData.DataColumnTeeHoleYards) Then
            Fields(mc_szFieldLength).Value = Nothing
        Else
            Fields(mc_szFieldLength).Value = drHole(CData.DataColumnTeeHoleYards)
        End If
        If drHole Is Nothing OrElse drHole.IsNull(CData.DataColumnTeeHoleHCP) Then
            Fields(mc_szFieldOldHDCP).Value = Nothing
        Else
            Fields(mc_szFieldOldHDCP).Value = drHole(CData.DataColumnTeeHoleHCP)
        End If

        Fields(mc_szFieldCourse).Value = g_objData.TeeName
        ' Any gender other than Male prints as women's tees.
        If g_objData.TeeGender = TeeGender.Male Then
            Fields(mc_szFieldGender).Value = "Men's Tees"
        Else
            Fields(mc_szFieldGender).Value = "Women's Tees"
        End If

        ' In regression mode the averages are left empty, and SetupReport has already hidden their
        ' boxes.
        If Not m_bRegression Then
            If drResult Is Nothing OrElse drResult.IsNull(mc_szFieldAvgA) Then
                Fields(mc_szFieldAvgA).Value = Nothing
            Else
                ' Averages are stored as text rounded to two places, so 4.567 becomes "4.57".
                Fields(mc_szFieldAvgA).Value = Convert.ToDouble(drResult(mc_szFieldAvgA)).ToString("0.00")
            End If
            If drResult Is Nothing OrElse drResult.IsNull(mc_szFieldAvgB) Then
                Fields(mc_szFieldAvgB).Value = Nothing
            Else
                Fields(mc_szFieldAvgB).Value = Convert.ToDouble(drResult(mc_szFieldAvgB)).ToString("0.00")
            End If
        Else
            Fields(mc_szFieldAvgA).Value = Nothing
            Fields(mc_szFieldAvgB).Value = Nothing
        End If
        ' Diff, Rank and both 17b values are converted with no null check, so these result columns
        ' must hold values, or Convert throws on DBNull.
        Fields(mc_szFieldDiff).Value = Convert.ToDouble(drResult(CData.DataColumnResultsValue)).ToString("0.00")

        Fields(mc_szFieldRank).Value = Convert.ToInt32(drResult(mc_szFieldRank))
        Fields(mc_szFieldHDCP).Value = Convert.ToInt32(drResult(CData.DataColumnResults17b11))
        Fields(mc_szField17b2).Value = Convert.ToInt32(drResult(CData.DataColumnResults17b12))

        ' The cursor moves only after the fields are filled, so each call that does not set EOF
        ' uses exactly one row.
        m_nPos = m_nPos + 1

    End Sub

    Private Sub SetupReport()
        ' Read at construction, so g_objData's mode at that moment fixes the layout for this
        ' report instance.
        m_bRegression = g_objData.ResultsRegression

        txtGroupALabel.Visible = Not m_bRegression
        txtGroupBLabel.Visible = Not m_bRegression
        txtGroupA.Visible = Not m_bRegression
        txtGroupB.Visible = Not m_bRegression

        If m_bRegression Then
            txtDiffLabel.Text = "Regression Value"
        Else
            txtDiffLabel.Text = "Score Difference"
        End If
        ' The time is taken when the report is constructed, not when a page is rendered.
        txtAsOf.Text = String.Format("Printed on: {0} {1}", System.DateTime.Now.ToLongDateString, System.DateTime.Now.ToLongTimeString)

        ' ActiveReports margins are in inches: one inch on the left, top and bottom, and half an
        ' inch on the right.
        With PageSettings.Margins
            .Left = 1
            .Right = 0.5
            .Top = 1
            .Bottom = 1
        End With

    End Sub
End Class
