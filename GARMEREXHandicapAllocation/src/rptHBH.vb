' Prints one line of hole-by-hole scores for each row of a score table, with front-nine, back-nine
' and overall totals, under a course and gender heading. The constructor loads the layout, binds
' the named controls by section and position, and then, in SetupReport, reads the hole count and
' hides the back-nine columns for nine-hole play. When the report runs, DataInitialize registers
' the fields and takes the tee name, gender and Scores table from g_objData. FetchData then reads
' that table one row per call through m_nPos. m_nHoles is shared state: the constructor sets it,
' and both data events use it as their loop bound.
Option Strict Off
Option Explicit On 

Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Public Class rptHBH
    Inherits ActiveReport

    Private WithEvents PageHeader As PageHeader
    Private WithEvents ghCourseInfo As GroupHeader
    Private WithEvents ghScore As GroupHeader
    Private WithEvents Detail As Detail
    Private WithEvents gfScore As GroupFooter
    Private WithEvents gfCourseInfo As GroupFooter
    Private WithEvents PageFooter As PageFooter

    Private lblTitle As Label
    Private txtCourse As TextBox
    Private txtGender As TextBox
    Private txtCHLabel As TextBox
    Private txt1Label As TextBox
    Private txt2Label As TextBox
    Private txt3Label As TextBox
    Private txt4Label As TextBox
    Private txt5Label As TextBox
    Private txt6Label As TextBox
    Private txt7Label As TextBox
    Private txt8Label As TextBox
    Private txt9Label As TextBox
    Private txtOutLabel As TextBox
    Private txt10Label As TextBox
    Private txt11Label As TextBox
    Private txt12Label As TextBox
    Private txt13Label As TextBox
    Private txt14Label As TextBox
    Private txt15Label As TextBox
    Private txt16Label As TextBox
    Private txt17Label As TextBox
    Private txt18Label As TextBox
    Private txtInLabel As TextBox
    Private txtTotalLabel As TextBox
    Private linSep As Line
    Private txtCH As TextBox
    Private txt1 As TextBox
    Private txt2 As TextBox
    Private txt3 As TextBox
    Private txt4 As TextBox
    Private txt5 As TextBox
    Private txt6 As TextBox
    Private txt7 As TextBox
    Private txt8 As TextBox
    Private txt9 As TextBox
    Private txtOut As TextBox
    Private txt10 As TextBox
    Private txt11 As TextBox
    Private txt12 As TextBox
    Private txt13 As TextBox
    Private txt14 As TextBox
    Private txt15 As TextBox
    Private txt16 As TextBox
    Private txt17 As TextBox
    Private txt18 As TextBox
    Private txtIn As TextBox
    Private txtTotal As TextBox
    Private Line1 As Line
    Private txtAsOf As TextBox

    Private Const mc_szFieldCH As String = "CH"
    Private Const mc_szFieldTotal As String = "Total"
    Private Const mc_szFieldIn As String = "In"
    Private Const mc_szFieldOut As String = "Out"
    Private Const mc_szFieldCourseName As String = "CourseName"
    Private Const mc_szFieldGender As String = "Gender"
    Private m_szCourse As String
    Private m_szGender As String
    ''' <summary>
    ''' Overwritten by SetupReport from g_objData.Holes, and used as the upper bound of For loops,
    ''' so the enum value serves directly as the number of holes.
    ''' </summary>
    Private m_nHoles As CData.HolesUsed = CData.HolesUsed.Holes18

    ''' <summary>
    ''' Row cursor pair: m_nPos starts at 0 and only increases, and FetchData stops once it reaches
    ''' the row count of m_dtData.
    ''' </summary>
    Private m_dtData As DataTable
    Private m_nPos As Integer = 0

    Public Sub New()
        MyBase.New()

        InitializeReport()
        SetupReport()
    End Sub


    
    ''' <summary>
    ''' Controls are fetched by their index within each section, so the control order in the .rpx
    ''' layout must match these indexes. With Option Strict Off the casts are implicit at run time,
    ''' so a Line at a TextBox index would throw InvalidCastException.
    ''' </summary>
    Public Sub InitializeReport()
        Me.LoadLayout(Me.GetType, "GARMEREX.HandicapAllocation.rptHBH.rpx")
        Me.PageHeader = Me.Sections("PageHeader")
        Me.ghCourseInfo = Me.Sections("ghCourseInfo")
        Me.ghScore = Me.Sections("ghScore")
        Me.Detail = Me.Sections("Detail")
        Me.gfScore = Me.Sections("gfScore")
        Me.gfCourseInfo = Me.Sections("gfCourseInfo")
        Me.PageFooter = Me.Sections("PageFooter")
        Me.lblTitle = Me.PageHeader.Controls(0)
        Me.txtCourse = Me.ghCourseInfo.Controls(0)
        Me.txtGender = Me.ghCourseInfo.Controls(1)
        Me.txtCHLabel = Me.ghScore.Controls(0)
        Me.txt1Label = Me.ghScore.Controls(1)
        Me.txt2Label = Me.ghScore.Controls(2)
        Me.txt3Label = Me.ghScore.Controls(3)
        Me.txt4Label = Me.ghScore.Controls(4)
        Me.txt5Label = Me.ghScore.Controls(5)
        Me.txt6Label = Me.ghScore.Controls(6)
        Me.txt7Label = Me.ghScore.Controls(7)
        Me.txt8Label = Me.ghScore.Controls(8)
        Me.txt9Label = Me.ghScore.Controls(9)
        Me.txtOutLabel = Me.ghScore.Controls(10)
        Me.txt10Label = Me.ghScore.Controls(11)
        Me.txt11Label = Me.ghScore.Controls(12)
        Me.txt12Label = Me.ghScore.Controls(13)
        Me.txt13Label = Me.ghScore.Controls(14)
        Me.txt14Label = Me.ghScore.Controls(15)
        Me.txt15Label = Me.ghScore.Controls(16)
        Me.txt16Label = Me.ghScore.Controls(17)
        Me.txt17Label = Me.ghScore.Controls(18)
        Me.txt18Label = Me.ghScore.Controls(19)
        Me.txtInLabel = Me.ghScore.Controls(20)
        Me.txtTotalLabel = Me.ghScore.Controls(21)
        ' Index 22 of the score header is a Line, not a TextBox.
        Me.linSep = Me.ghScore.Controls(22)
        Me.txtCH = Me.Detail.Controls(0)
        Me.txt1 = Me.Detail.Controls(1)
        Me.txt2 = Me.Detail.Controls(2)
        Me.txt3 = Me.Detail.Controls(3)
        Me.txt4 = Me.Detail.Controls(4)
        Me.txt5 = Me.Detail.Controls(5)
        Me.txt6 = Me.Detail.Controls(6)
        Me.txt7 = Me.Detail.Controls(7)
        Me.txt8 = Me.Detail.Controls(8)
        Me.txt9 = Me.Detail.Controls(9)
        Me.txtOut = Me.Detail.Controls(10)
        Me.txt10 = Me.Detail.Controls(11)
        Me.txt11 = Me.Detail.Controls(12)
        Me.txt12 = Me.Detail.Controls(13)
        Me.txt13 = Me.Detail.Controls(14)
        Me.txt14 = Me.Detail.Controls(15)
        Me.txt15 = Me.Detail.Controls(16)
        Me.txt16 = Me.Detail.Controls(17)
        Me.txt17 = Me.Detail.Controls(18)
        Me.txt18 = Me.Detail.Controls(19)
        Me.txtIn = Me.Detail.Controls(20)
        Me.txtTotal = Me.Detail.Controls(21)
        Me.Line1 = Me.PageFooter.Controls(0)
        Me.txtAsOf = Me.PageFooter.Controls(1)
    End Sub

    ''' <summary>
    ''' Each hole field is named by its number as a string ("1", "2", ...), and FetchData fills
    ''' fields by those same keys. m_nHoles must already be set by SetupReport, or the default of
    ''' eighteen holes is used.
    ''' </summary>
    Private Sub rptHBH_DataInitialize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.DataInitialize
        Me.Fields.Add(mc_szFieldCH)
        Me.Fields.Add(mc_szFieldIn)
        Me.Fields.Add(mc_szFieldTotal)
        Me.Fields.Add(mc_szFieldOut)
        Me.Fields.Add(mc_szFieldCourseName)
        Me.Fields.Add(mc_szFieldGender)
        ' Tee name and gender are read once per run and copied onto every row in FetchData.
        m_szCourse = g_objData.TeeName
        m_szGender = g_objData.TeeGender.ToString
        For i As Integer = 1 To m_nHoles
            Me.Fields.Add(i.ToString)
        Next

        m_dtData = g_objData.Scores
    End Sub

    Private Sub rptHBH_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles MyBase.FetchData
        ' A missing table or a cursor past the last row ends the data, so an empty table yields no
        ' detail rows.
        If m_dtData Is Nothing OrElse (m_dtData.Rows.Count <= m_nPos) Then
            eArgs.EOF = True
            Exit Sub
        End If
        eArgs.EOF = False

        Dim objRow As DataRow
        objRow = m_dtData.Rows(m_nPos)

        Fields(mc_szFieldCourseName).Value = m_szCourse
        Fields(mc_szFieldGender).Value = m_szGender

        ' A null course handicap shows CData.CHNullDisplay. Otherwise the value is converted to
        ' Int32 and passed through CourseHandicapFormat.
        If (objRow.IsNull(mc_szFieldCH)) Then
            Fields(mc_szFieldCH).Value = CData.CHNullDisplay
        Else
            Fields(mc_szFieldCH).Value = Infrastructure.Utilities.General.CourseHandicapFormat(Convert.ToInt32(objRow.Item(mc_szFieldCH)))
        End If
        ' These locals start at False and 0 on every call, so totals never carry over between
        ' rows.
        Dim bInIncomplete As Boolean
        Dim bOutIncomplete As Boolean
        Dim nTotalIn As Integer
        Dim nTotalOut As Integer
        For i As Integer = 1 To m_nHoles
            ' The column name comes from the CData.DataColumnScoreValue format filled with the
            ' hole number.
            Dim szColumn As String = String.Format(CData.DataColumnScoreValue, i)
            ' A missing score prints "X" and marks its nine incomplete. Holes 1–9 count toward Out
            ' and holes 10–18 toward In.
            If (objRow.IsNull(szColumn)) Then
                Fields(i.ToString).Value = "X"
                If (i <= 9) Then
                    bOutIncomplete = True
                Else
                    bInIncomplete = True
                End If
            Else
                Dim nVal As Integer = Convert.ToInt32(objRow.Item(szColumn))
                Fields(i.ToString).Value = nVal
                If (i <= 9) Then
                    nTotalOut += nVal
                Else
                    nTotalIn += nVal
                End If
            End If
        Next

        ' An incomplete nine blanks its subtotal rather than showing a partial sum. For example,
        ' if holes 1–8 sum to 36 and hole 9 is null, Out and Total are both blank even when In is
        ' complete.
        If (bOutIncomplete) Then
            Fields(mc_szFieldOut).Value = Nothing
        Else
            Fields(mc_szFieldOut).Value = nTotalOut
        End If
        If (bInIncomplete) Then
            Fields(mc_szFieldIn).Value = Nothing
        Else
            Fields(mc_szFieldIn).Value = nTotalIn
        End If
        ' In nine-hole play no hole is above 9, so bInIncomplete stays False and In is 0, making
        ' Total equal Out whenever the front nine is complete.
        If (bOutIncomplete Or bInIncomplete) Then
            Fields(mc_szFieldTotal).Value = Nothing
        Else
            Fields(mc_szFieldTotal).Value = nTotalOut + nTotalIn
        End If

        ' The cursor advances only after a row has been filled.
        m_nPos = m_nPos + 1
    End Sub


    ''' <summary>
    ''' Called from the constructor after InitializeReport, because it uses the bound controls.
    ''' </summary>
    Private Sub SetupReport()
        ' Setup margins and output
        txtAsOf.Text = String.Format("Printed on: {0} {1}", Date.Now.ToLongDateString, Date.Now.ToLongTimeString)

        ' One-inch margins on every side, since ActiveReports measures page settings in inches.
        With PageSettings.Margins
            .Left = 1.0!
            .Right = 1.0!
            .Top = 1.0!
            .Bottom = 1.0!
        End With

        m_nHoles = g_objData.Holes
        ' For nine holes, the back-nine boxes plus the In and Total boxes and their labels are
        ' hidden. The Out header is relabelled "Total" because Out is then the whole round, and
        ' the detail section prints in two columns across the page.
        If (m_nHoles = CData.HolesUsed.Holes9) Then
            Dim arBkNine() As TextBox = {txt10, txt11, txt12, txt13, txt14, txt15, txt16, txt17, txt18, txt10Label, txt11Label, txt12Label, txt13Label, txt14Label, _
                    txt15Label, txt16Label, txt17Label, txt18Label, txtInLabel, txtTotalLabel, txtIn, txtTotal}
            txtOutLabel.Text = mc_szFieldTotal
            For Each t As TextBox In arBkNine
                t.Visible = False
            Next
            Detail.ColumnCount = 2
        End If
    End Sub


End Class
