' Derives a per-hole stroke allocation from the scores held in the shared modMain.g_objData. It
' does so either from a least-squares slope of hole score against course handicap
' (CalculateRegression) or from the gap between the average hole scores of a high-handicap and a
' low-handicap group (CalculateELDETIA). Both entry points fill one HoleDifferences entry per hole
' in hole order, then call SetHoleDifferencesHole to add par and yardage and LoadHDCP to rank the
' holes. LoadHDCP sorts by difference, numbers the allocation, sorts back to hole order, moves the
' end holes of each nine through Apply171bII and rewrites the results table in g_objData. The
' public count and average functions use the same group selection as CalculateELDETIA.
Option Strict On
Imports System.Text
Imports GARMEREX.Infrastructure.Utilities
Public Class CCalculate
    ''' <summary>
    ''' Inclusive course handicap limits by tee gender: Method8 takes scores at or below the low
    ''' value, and Method15 takes scores from the start value to the end value, both ends included.
    ''' </summary>
    Public Const LowHCPMen As Integer = 8
    Public Const LowHCPWomen As Integer = 14
    Public Const HighHCPMenStart As Integer = 20
    Public Const HighHCPMenEnd As Integer = 28
    Public Const HighHCPWomenStart As Integer = 26
    Public Const HighHCPWomenEnd As Integer = 40


    ''' <summary>
    ''' Working record for one hole, carried through sorting; nHole is the 1-based hole number and
    ''' travels with its data when the array is reordered. dblA and dblB are the group averages
    ''' (ELDETIA only), dblDiff is the ranking value, nHDCP is the plain allocation and n17b2 is the
    ''' allocation after the end-hole moves.
    ''' </summary>
    Private Structure HoleDifferences
        Public nHole As Integer
        Public dblA As Double
        Public dblB As Double
        Public dblDiff As Double
        Public nRank As Integer
        Public nHDCP As Integer
        Public n17b2 As Integer
        Public nHolePar As Integer
        Public nHoleLength As Integer
    End Structure

    ''' <summary>
    ''' Running least-squares sums for one hole, with course handicap as X and hole score as Y.
    ''' </summary>
    Private Structure RegressionCalculation
        Public lN As Long
        Public lXY As Long
        Public lX As Long
        Public lY As Long
        Public lX2 As Long
    End Structure

    ''' <summary>
    ''' Orders HoleDifferences for Array.Sort, either by hole number ascending or by difference
    ''' descending. On a tie in difference the lower hole number comes first, so equal holes always
    ''' rank in the same order.
    ''' </summary>
    Private Class HoleDifferencesSort
        Implements IComparer


        Public Enum SortMethod
            Hole
            Difference
        End Enum

        Private m_nMethod As SortMethod

        Public Sub New(ByVal nMethod As SortMethod)
            m_nMethod = nMethod
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim nC As Integer
            Dim x1 As HoleDifferences = CType(x, HoleDifferences)
            Dim y1 As HoleDifferences = CType(y, HoleDifferences)

            Select Case m_nMethod
                Case SortMethod.Hole
                    Compare = x1.nHole.CompareTo(y1.nHole)

                Case SortMethod.Difference
                    nC = (-1 * x1.dblDiff.CompareTo(y1.dblDiff))
                    If nC = 0 Then
                        nC = x1.nHole.CompareTo(y1.nHole)
                    End If
                    Compare = nC

            End Select
        End Function
    End Class

    ''' <summary>
    ''' Indexes the array by position, so it must run while the array is still in hole order, before
    ''' LoadHDCP sorts it. A missing hole row or a null column leaves par or length at 0.
    ''' </summary>
    Private Shared Sub SetHoleDifferencesHole(ByRef hdDiff() As HoleDifferences)


        For nHole As Integer = 0 To (modMain.g_objData.Holes - 1)
            Dim dr As DataRow = modMain.g_objData.TeeHoleGet(nHole + 1)
            If Not dr Is Nothing Then
                If Not dr.IsNull(CData.DataColumnTeeHolePar) Then
                    hdDiff(nHole).nHolePar = Convert.ToInt32(dr(CData.DataColumnTeeHolePar))
                End If
                If Not dr.IsNull(CData.DataColumnTeeHoleYards) Then
                    hdDiff(nHole).nHoleLength = Convert.ToInt32(dr(CData.DataColumnTeeHoleYards))
                End If
            End If


        Next

    End Sub
    ''' <summary>
    ''' After the descending sort, rank 1 is the hole with the largest difference. On 18 holes the
    ''' nines are numbered separately: if the sorted order begins hole 12, hole 3, hole 5, then hole
    ''' 12 gets 2, hole 3 gets 1 and hole 5 gets 3.
    ''' </summary>
    Private Shared Sub LoadHDCP(ByRef hdDiff() As HoleDifferences)
        Dim nHoles As CData.HolesUsed = g_objData.Holes

        'Sort by difference in score highest to lowest
        System.Array.Sort(hdDiff, New HoleDifferencesSort(HoleDifferencesSort.SortMethod.Difference))

        'The first Holes in this ordered list will be the toughest.  They get the hole with the lowest HDCP considering there can be two 1 HDCP's.  Therefore, they will just count off one by one.
        'The easiest ones (i.e. last holes) will get the two, and so forth

        'Loop once through the holes to apply the rank
        Dim nHole As Integer
        For nHole = 0 To nHoles - 1
            hdDiff(nHole).nRank = nHole + 1
        Next

        '9 Hole course just uses difference to determine handicap.
        '18 hole course uses ODD numbers for Front and EVEN numbers for Back
        Dim nCountBack As Integer
        Dim nCountFront As Integer
        For nHole = 0 To nHoles - 1
            If nHoles = CData.HolesUsed.Holes18 Then
                If hdDiff(nHole).nHole >= 10 Then
                    nCountBack += 1
                    hdDiff(nHole).nHDCP = nCountBack * 2
                Else
                    nCountFront += 1
                    hdDiff(nHole).nHDCP = (nCountFront * 2) - 1
                End If
            Else
                hdDiff(nHole).nHDCP = hdDiff(nHole).nRank
            End If
            ' n17b2 starts as a copy so that nHDCP keeps the unadjusted allocation for the results
            ' table; Apply171bII changes only n17b2.
            hdDiff(nHole).n17b2 = hdDiff(nHole).nHDCP
        Next


        'Sort by Hole back to original order
        System.Array.Sort(hdDiff, New HoleDifferencesSort(HoleDifferencesSort.SortMethod.Hole))

        ' Apply171bII finds a hole at index nHole - 1, so the array must be back in hole order
        ' first. Each call swaps only with holes inside its own nine, so a later call never undoes
        ' an earlier one; b9 halves the threshold and step on 9 holes.
        Apply171bII(hdDiff, 1, nHoles = CData.HolesUsed.Holes9)
        Apply171bII(hdDiff, 9, nHoles = CData.HolesUsed.Holes9)
        If nHoles = CData.HolesUsed.Holes18 Then
            Apply171bII(hdDiff, 10, False)
            Apply171bII(hdDiff, 18, False)
        End If

        LoadAllocationTable(hdDiff)
    End Sub

    ''' <summary>
    ''' Replaces every result row with one row per hole in hole order, then calls Update on
    ''' g_objData.
    ''' </summary>
    Private Shared Sub LoadAllocationTable(ByVal hdDiff() As HoleDifferences)
        g_objData.ResultsClear()
        Dim nHoles As CData.HolesUsed = g_objData.Holes
        Dim nHole As Integer
        For nHole = 0 To nHoles - 1
            g_objData.ResultsAdd(hdDiff(nHole).nHole, hdDiff(nHole).dblA, hdDiff(nHole).dblB, hdDiff(nHole).dblDiff, hdDiff(nHole).nRank, hdDiff(nHole).nHDCP, hdDiff(nHole).n17b2)
        Next
        g_objData.Update()
    End Sub


    ''' <summary>
    ''' Raises one end hole of a nine (hole 1, 9, 10 or 18) above nCompare by swapping with holes
    ''' inside that nine. On 18 holes the step of 2 keeps odd values on the front nine and even
    ''' values on the back, so the end holes finish at 5 or more (front) or 6 or more (back). On 9
    ''' holes, with values 1 to 9 and a step of 1, they finish at 3 or more.
    ''' </summary>
    Private Shared Sub Apply171bII(ByRef hdDiff() As HoleDifferences, ByVal nHole As Integer, ByVal b9 As Boolean)
        Dim nRange As Integer
        Dim nStartRowNumber As Integer
        Dim nEndRowNumber As Integer
        Dim iIndex As Integer
        Dim nTemp As Integer
        Dim nCompare As Integer = 4
        Dim nIncrement As Integer = 2
        ' Rows 0-8 are holes 1-9 and rows 9-17 are holes 10-18; nEndRowNumber is the far end hole,
        ' which the search leaves out.
        If nHole <= 9 Then
            nStartRowNumber = 0
        Else
            nStartRowNumber = 9
        End If
        nEndRowNumber = nStartRowNumber + 8
        If b9 Then
            nCompare = nCompare \ 2
            nIncrement = nIncrement \ 2
        End If
        ' Each pass steps nTemp up by nIncrement and swaps this hole's allocation with the hole
        ' inside the nine (not the other end hole, which would be pushed back down) holding nTemp,
        ' until the hole exceeds nCompare. For example, on 18 holes, hole 1 holding 1 takes 3 and
        ' then 5, and the holes that held 3 and 5 move down one step each; when hole 9 holds 3,
        ' hole 1 goes straight to 5. Holes 10 and 18 hold even values, so 2 becomes 4 and then 6.
        nTemp = hdDiff(nHole - 1).n17b2
        ' nTemp keeps rising while no middle hole holds it, so a value held by the other end hole
        ' is skipped; the loop ends once this hole's value passes nCompare.
        Do While hdDiff(nHole - 1).n17b2 <= nCompare
            nTemp += nIncrement
            For iIndex = nStartRowNumber + 1 To nEndRowNumber - 1
                If hdDiff(iIndex).n17b2 = nTemp Then
                    hdDiff(iIndex).n17b2 = hdDiff(nHole - 1).n17b2
                    hdDiff(nHole - 1).n17b2 = nTemp
                    Exit For
                End If
            Next
        Loop

    End Sub


    ''' <summary>
    ''' A score row counts for a hole only when that hole's score and the CH are both present, so N
    ''' can differ from hole to hole. The hole's difference is the slope multiplied by 100.
    ''' </summary>
    Public Shared Sub CalculateRegression()

        Try
            modMain.SetWaitCursor(True)

            Dim nHoles As CData.HolesUsed = g_objData.Holes
            Dim hdDiff(nHoles - 1) As HoleDifferences
            Dim rdCalc(nHoles - 1) As RegressionCalculation

            Dim dt As DataTable = g_objData.Scores
            For Each dr As DataRow In dt.Rows

                For iHole As Integer = 0 To nHoles - 1
                    Dim nCH As Integer
                    Dim nScore As Integer
                    ' DataColumnScoreValue is a format pattern for the per-hole score column,
                    ' filled with the 1-based hole number.
                    Dim sHole As String = String.Format(CData.DataColumnScoreValue, iHole + 1)
                    If Not dr.IsNull(sHole) _
                        AndAlso Not dr.IsNull(CData.DataColumnScoreCH) Then
                        nScore = Convert.ToInt32(dr.Item(sHole))
                        nCH = Convert.ToInt32(dr.Item(CData.DataColumnScoreCH))

                        'Calculate regression sums
                        With rdCalc(iHole)
                            .lN = .lN + 1
                            .lX = .lX + nCH
                            ' The ^ operator yields a Double, hence the conversion back to Int64.
                            .lX2 = .lX2 + Convert.ToInt64(nCH ^ 2)
                            .lXY = .lXY + (nCH * nScore)
                            .lY = .lY + nScore
                        End With
                    End If

                Next

            Next

            'Calculate the differences
            For iHole As Integer = 0 To nHoles - 1
                hdDiff(iHole).nHole = iHole + 1

                With rdCalc(iHole)
                    ' The denominator N*ΣX² - (ΣX)² is 0 when the hole has no rows or every row
                    ' has the same CH. Example: CH 10 scoring 5 and CH 20 scoring 6 give N=2,
                    ' ΣX=30, ΣY=11, ΣXY=170 and ΣX²=500, so 100*(340-330)/(1000-900) = 10.
                    Dim lDiv As Int64 = Convert.ToInt64(((.lN * .lX2) - (.lX ^ 2)))
                    If lDiv = 0 Then
                        ' A hole with no usable slope gets 9999, which the descending sort puts
                        ' ahead of any smaller difference.
                        hdDiff(iHole).dblDiff = 9999
                    Else
                        hdDiff(iHole).dblDiff = ((100 * ((.lN * .lXY) - (.lX * .lY))) / lDiv)
                    End If


                End With
            Next

            SetHoleDifferencesHole(hdDiff)
            LoadHDCP(hdDiff)

        Finally
            ' Runs even when a step throws, so the wait cursor is always cleared.
            modMain.SetWaitCursor(False)
        End Try

    End Sub

#Region "ELDETIA Regression"

    ''' <summary>
    ''' Builds a DataTable filter of the form "CH column IN (list)" from the CH values in the group
    ''' table; rows with 5, 7 and 9 give IN (5,7,9). The fallback "1 = 0" matches no row, so when no
    ''' clause was built the selection comes back empty.
    ''' </summary>
    Private Shared Function ELDETIAGetCustomWhereClause(ByVal dt As DataTable) As String
        ELDETIAGetCustomWhereClause = Nothing

        If Not dt Is Nothing Then
            Dim sbCH As New StringBuilder
            For Each dr As DataRow In dt.Rows
                Dim nCH As Integer = Convert.ToInt32(dr(CData.DataColumnGroupCH))
                If sbCH.Length > 0 Then
                    sbCH.Append(","c)
                End If
                sbCH.Append(nCH)
            Next
            If sbCH.Length > 0 Then
                ELDETIAGetCustomWhereClause = String.Format("{0} IN ({1})", _
                    CData.DataColumnScoreCH, _
                    sbCH.ToString)
            End If
        End If
        If General.StringEmpty(ELDETIAGetCustomWhereClause) Then
            ELDETIAGetCustomWhereClause = "1 = 0"
        End If

    End Function

    Private Shared Function ELDETIAGetLowMethodRows(ByVal nMethod As ELDETIAManualLowMethod) As DataRow()
        Dim nLowHCP As Integer
        Dim sCondLow As String = Nothing

        Select Case nMethod
            Case CCalculate.ELDETIAManualLowMethod.Method25
                ' The view keeps only scores that have a CH, sorted ascending, and the CH at index
                ' Count \ 4 becomes the cutoff. With 10 such scores n25 is 2, so the third-lowest
                ' CH is the limit, and any tie with it is included too, which can take the group
                ' past a quarter.
                Dim dv As New DataView(g_objData.Scores, String.Format("{0} IS NOT NULL", CData.DataColumnScoreCH), CData.DataColumnScoreCH, DataViewRowState.CurrentRows)
                Dim n25 As Integer = dv.Count \ 4
                If n25 < dv.Count Then
                    nLowHCP = Convert.ToInt32(dv(n25)(CData.DataColumnScoreCH))
                Else
                    ' Only reached when no score has a CH.
                    nLowHCP = 999
                End If
                sCondLow = String.Format("{0} <= {1}", CData.DataColumnScoreCH, nLowHCP)

            Case CCalculate.ELDETIAManualLowMethod.Method8
                If g_objData.TeeGender = TeeGender.Male Then
                    nLowHCP = LowHCPMen
                Else
                    nLowHCP = LowHCPWomen
                End If
                sCondLow = String.Format("{0} <= {1}", CData.DataColumnScoreCH, nLowHCP)

            Case CCalculate.ELDETIAManualLowMethod.MethodCustom
                sCondLow = ELDETIAGetCustomWhereClause(g_objData.GroupA)

        End Select

        ' Rows come straight from the shared Scores table; Nothing is returned only when that
        ' table is missing.
        If Not g_objData.Scores Is Nothing Then
            Return g_objData.Scores.Select(sCondLow)
        End If
        Return Nothing
    End Function

    Private Shared Function ELDETIAGetHighMethodRows(ByVal nMethod As ELDETIAManualHighMethod) As DataRow()
        Dim nHighHCPStart As Integer
        Dim nHighHCPEnd As Integer
        Dim sCondHigh As String = Nothing

        Select Case nMethod
            Case CCalculate.ELDETIAManualHighMethod.Method15
                If g_objData.TeeGender = TeeGender.Male Then
                    nHighHCPStart = HighHCPMenStart
                    nHighHCPEnd = HighHCPMenEnd
                Else
                    nHighHCPStart = HighHCPWomenStart
                    nHighHCPEnd = HighHCPWomenEnd
                End If
                ' Both ends are inclusive, so for men the range is CH 20 through 28.
                sCondHigh = String.Format("{0} >= {1} AND {0} <= {2}", CData.DataColumnScoreCH, nHighHCPStart, nHighHCPEnd)

            Case CCalculate.ELDETIAManualHighMethod.MethodCustom
                sCondHigh = ELDETIAGetCustomWhereClause(g_objData.GroupB)

        End Select


        If Not g_objData.Scores Is Nothing Then
            Return g_objData.Scores.Select(sCondHigh)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Falls off the end and returns 0, the Integer default, when no row array comes back;
    ''' ELDETIAHighCount behaves the same.
    ''' </summary>
    Public Shared Function ELDETIALowCount(ByVal nMethod As ELDETIAManualLowMethod) As Integer
        Dim drLow() As DataRow = CCalculate.ELDETIAGetLowMethodRows(nMethod)
        If Not drLow Is Nothing Then
            Return drLow.Length
        End If
    End Function

    Public Shared Function ELDETIAHighCount(ByVal nMethod As ELDETIAManualHighMethod) As Integer
        Dim drHigh() As DataRow = CCalculate.ELDETIAGetHighMethodRows(nMethod)
        If Not drHigh Is Nothing Then
            Return drHigh.Length
        End If

    End Function

    Public Shared Function ELDETIALowCHAverage(ByVal nMethod As ELDETIAManualLowMethod) As Decimal


        Return CalculateCHAverage(CCalculate.ELDETIAGetLowMethodRows(nMethod))


    End Function

    Public Shared Function ELDETIAHighCHAverage(ByVal nMethod As ELDETIAManualHighMethod) As Decimal


        Return CalculateCHAverage(CCalculate.ELDETIAGetHighMethodRows(nMethod))

    End Function

    ''' <summary>
    ''' Skips rows whose CH is null. The / operator gives a Double, so the fraction survives until
    ''' rounding; CH 10, 11 and 13 average 11.33 before General.RoundUpValue. CData.CHNull is
    ''' returned when the array is Nothing or no row has a CH.
    ''' </summary>
    Private Shared Function CalculateCHAverage(ByVal dr() As DataRow) As Decimal
        CalculateCHAverage = New Decimal(CData.CHNull)
        If Not dr Is Nothing Then
            Dim nCount As Integer
            Dim nSum As Integer
            For Each drRow As DataRow In dr
                If Not drRow.IsNull(CData.DataColumnScoreCH) Then
                    nSum = nSum + Convert.ToInt32(drRow(CData.DataColumnScoreCH))
                    nCount = nCount + 1
                End If
            Next
            If nCount > 0 Then
                CalculateCHAverage = General.RoundUpValue(Convert.ToDecimal(nSum / nCount), 1)
            End If
        End If

    End Function


    ''' <summary>
    ''' Averages the score on one hole (nHole is 1-based), skipping rows without that hole's score.
    ''' With no rows or no scores the function falls off its end and returns 0.
    ''' </summary>
    Private Shared Function CalculateAverage(ByVal drData() As DataRow, ByVal nHole As Integer) As Double

        Dim sHole As String = String.Format(CData.DataColumnScoreValue, nHole)

        If Not drData Is Nothing Then
            Dim nCount As Integer
            Dim nSum As Integer
            For Each drRow As DataRow In drData
                If Not drRow.IsNull(sHole) Then
                    nSum = nSum + Convert.ToInt32(drRow(sHole))
                    nCount = nCount + 1
                End If
            Next
            If nCount > 0 Then
                Return General.RoundUpValue((nSum / nCount), 2)
            End If
        End If
    End Function

    ''' <summary>
    ''' Each group is selected once and reused for every hole. A hole's difference is the high
    ''' group's average minus the low group's, e.g. 5.5 - 4.2 = 1.3, so holes where higher handicaps
    ''' lose the most strokes rank first.
    ''' </summary>
    Public Shared Sub CalculateELDETIA(ByVal nMethodLow As ELDETIAManualLowMethod, ByVal nMethodHigh As ELDETIAManualHighMethod)
        'Calculate the regression from ELDETIA's Manual Handicap Allocation
        'Calculate the stroke allocation method described on page 20, 17.1.a.(1)




        Try
            modMain.SetWaitCursor(True)

            Dim nHoles As CData.HolesUsed = g_objData.Holes
            Dim hdDiff(nHoles - 1) As HoleDifferences
            Dim drLow() As DataRow = CCalculate.ELDETIAGetLowMethodRows(nMethodLow)
            Dim drHigh() As DataRow = CCalculate.ELDETIAGetHighMethodRows(nMethodHigh)

            For iHole As Integer = 0 To (nHoles - 1)
                With hdDiff(iHole)
                    .nHole = iHole + 1
                    .dblA = CalculateAverage(drLow, iHole + 1)
                    .dblB = CalculateAverage(drHigh, iHole + 1)
                    .dblDiff = .dblB - .dblA
                End With
            Next


            SetHoleDifferencesHole(hdDiff)
            LoadHDCP(hdDiff)

        Finally
            modMain.SetWaitCursor(False)
        End Try

    End Sub

    ''' <summary>
    ''' Chooses the low group in ELDETIAGetLowMethodRows; MethodCustom takes the CH values listed in
    ''' g_objData.GroupA.
    ''' </summary>
    Public Enum ELDETIAManualLowMethod
        <ComponentModel.Description("C.H. <= 8 (14 for Women)")> Method8
        <ComponentModel.Description("Low 25%")> Method25
        <ComponentModel.Description("Custom")> MethodCustom = 999
    End Enum

    ''' <summary>
    ''' Chooses the high group in ELDETIAGetHighMethodRows; MethodCustom takes the CH values listed
    ''' in g_objData.GroupB.
    ''' </summary>
    Public Enum ELDETIAManualHighMethod
        <ComponentModel.Description("C.H. 20-28 (26-40 for Women)")> Method15
        <ComponentModel.Description("Custom")> MethodCustom = 999
    End Enum


#End Region

End Class

''' <summary>
''' In the group selection, any value other than Male selects the women's limits.
''' </summary>
Public Enum TeeGender
    Male
    Female
End Enum
