' Keeps one handicap allocation session in a DataSet named HA and saves it as schema-less XML to a
' single file. It holds scores per player, one tee row, per-hole tee data, calculated results, two
' sets of CH values and the number of holes played. Load builds the table structure before reading
' and, on success, writes the file straight back. Apart from ResultsApplyOdd, the add, edit and
' clear methods change only the DataSet, so callers must call Update to persist. Every accessor
' goes through m_dsData, so once Dispose has set it to Nothing only Load, Clear and Update still
' work.
Option Strict On
Option Explicit On 

Imports System.IO
Imports System.Xml
Imports System.Data

Friend Class CData
    Implements IDisposable

    ''' <summary>
    ''' Nothing only after Dispose; Update then deletes the file instead of writing it.
    ''' </summary>
    Private m_dsData As DataSet
    ''' <summary>
    ''' Path last given to Load; Update, Clear and Load all read or write this one file.
    ''' </summary>
    Private m_szFile As String

#Region "Structures"

    ''' <summary>
    ''' A CH of 999, or a hole score of ScoreNull, is the sentinel that ScoresEdit stores as DBNull.
    ''' </summary>
    Public Const CHNull As Integer = 999
    Public Const CHNullDisplay As String = "NH"

    Public Const ScoreNull As Integer = 999

    Public Const DataTableHoles As String = "Holes"
    Public Const DataTableScore As String = "Score"
    Public Const DataTableTee As String = "Tee"
    Public Const DataTableTeeHole As String = "TeeHole"
    Public Const DataTableResults As String = "Results"
    Public Const DataTableGroupA As String = "GroupA"
    Public Const DataTableGroupB As String = "GroupB"

    Public Const DataColumnGroupCH As String = "CH"

    Public Const DataColumnScoreCH As String = "CH"
    Public Const DataColumnScoreExternalID As String = "ID"
    ''' <summary>
    ''' Format string for the score columns Hole1 to Hole18; the number is the 1-based hole.
    ''' </summary>
    Public Const DataColumnScoreValue As String = "Hole{0}"

    Public Const DataColumnTeeSlope As String = "Slope"
    Public Const DataColumnTeeExternalTeeID As String = "ExternalTeeID"
    Public Const DataColumnTeeName As String = "Name"
    Public Const DataColumnTeeGender As String = "Gender"

    Public Const DataColumnTeeHoleHole As String = "Hole"
    Public Const DataColumnTeeHoleYards As String = "Yards"
    Public Const DataColumnTeeHoleHCP As String = "HCP"
    Public Const DataColumnTeeHolePar As String = "Par"

    Public Const DataColumnResultsHole As String = "Hole"
    Public Const DataColumnResultsGroupA As String = "GroupA"
    Public Const DataColumnResultsGroupB As String = "GroupB"
    Public Const DataColumnResultsValue As String = "Value"
    Public Const DataColumnResultsRank As String = "Rank"
    Public Const DataColumnResults17b11 As String = "n17b11"
    Public Const DataColumnResults17b12 As String = "n17b12"

    Public Const DataColumnHolesHoles As String = "Number"

#End Region

    ''' <summary>
    ''' Loading also rewrites a readable file straight away, because Load ends with Update.
    ''' </summary>
    Public Sub New(ByVal szFile As String)
        Load(szFile)
    End Sub

    ''' <summary>
    ''' Edits not yet saved with Update are lost here, while the file itself is kept.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        If Not m_dsData Is Nothing Then m_dsData.Dispose()
        m_dsData = Nothing
    End Sub

    ''' <summary>
    ''' The file is deleted at once and only rewritten, empty, on the next Update. The Holes table
    ''' is not recreated, so Holes reads 18 until it is set again.
    ''' </summary>
    Public Sub Clear()
        If File.Exists(m_szFile) Then File.Delete(m_szFile)

        If Not m_dsData Is Nothing Then m_dsData.Dispose()
        m_dsData = Nothing

        CreateDatasetStructure()
    End Sub

    Public Sub Update()
        If Not m_dsData Is Nothing Then
            ' IgnoreSchema writes data only, so column types come back from CreateDatasetStructure
            ' on the next Load rather than from the file.
            m_dsData.WriteXml(m_szFile, XmlWriteMode.IgnoreSchema)
        Else
            If File.Exists(m_szFile) Then File.Delete(m_szFile)
        End If
    End Sub

    ''' <summary>
    ''' Any failure while reading is swallowed. The DataSet is then rebuilt empty, and the
    ''' unreadable file is left as it is rather than written over with that empty content.
    ''' </summary>
    Public Sub Load(ByVal szFile As String)
        ' The previous session is released before the new path takes effect, even if the new file
        ' then fails to read.
        If Not m_dsData Is Nothing Then m_dsData.Dispose()
        m_dsData = Nothing

        m_szFile = szFile

        If File.Exists(szFile) Then
            Try
                ' IgnoreSchema reads only into tables that exist, so the structure, with the
                ' Holes table, is made before reading.
                CreateDatasetStructure()
                m_dsData.Tables.Add(DataTableHoles).Columns.Add(DataColumnHolesHoles, GetType(Integer))
                Dim xrs As New XmlReaderSettings
                xrs.DtdProcessing = DtdProcessing.Prohibit
                xrs.XmlResolver = Nothing
                Using xr As XmlReader = XmlReader.Create(szFile, xrs)
                    ' Rows that repeat a TeeHole Hole or a GroupA or GroupB CH break the primary
                    ' keys and make ReadXml fail, which sends the file down the catch path.
                    m_dsData.ReadXml(xr, XmlReadMode.IgnoreSchema)
                End Using
            Catch ex As Exception
                m_dsData = Nothing
                CreateDatasetStructure()
                Return
            End Try
        End If

        ' Changes nothing after a successful read. When no file exists, it builds the empty
        ' structure that Update then writes out as a new file.
        CreateDatasetStructure()
        Update()
    End Sub

    ''' <summary>
    ''' Adds only the tables and columns that are missing, so it can run on a fresh DataSet, before
    ''' a read or after one without losing data. The keys it sets let the TeeHole and Group methods
    ''' use Rows.Find.
    ''' </summary>
    Private Sub CreateDatasetStructure()

        If m_dsData Is Nothing Then
            ' The DataSet name becomes the root element of the saved XML.
            m_dsData = New DataSet("HA")
        End If

        ''' Setup scores data
        Dim dt As DataTable
        Dim dtc As DataColumnCollection

        'Scores
        If m_dsData.Tables.Contains(DataTableScore) Then
            dt = m_dsData.Tables(DataTableScore)
        Else
            dt = New DataTable(DataTableScore)
            m_dsData.Tables.Add(dt)
        End If

        With dt.Columns
            If Not .Contains(DataColumnScoreExternalID) Then .Add(DataColumnScoreExternalID, GetType(Integer))
            If Not .Contains(DataColumnScoreCH) Then .Add(DataColumnScoreCH, GetType(Integer))

            Dim nHole As Integer
            Dim szColumn As String
            ' All eighteen score columns are created even when Holes is set to 9.
            For nHole = 1 To 18
                szColumn = String.Format(DataColumnScoreValue, nHole)
                If Not .Contains(szColumn) Then .Add(szColumn, GetType(Integer))
            Next
        End With

        ''Tee 
        If m_dsData.Tables.Contains(DataTableTee) Then
            dt = m_dsData.Tables(DataTableTee)
        Else
            dt = New DataTable(DataTableTee)
            m_dsData.Tables.Add(dt)
        End If

        dtc = dt.Columns
        With dtc
            If Not .Contains(DataColumnTeeName) Then .Add(DataColumnTeeName, GetType(String))
            If Not .Contains(DataColumnTeeGender) Then .Add(DataColumnTeeGender, GetType(String))
            If Not .Contains(DataColumnTeeExternalTeeID) Then .Add(DataColumnTeeExternalTeeID, GetType(Integer))
            If Not .Contains(DataColumnTeeSlope) Then .Add(DataColumnTeeSlope, GetType(Integer))
        End With

        'Tee holes
        If m_dsData.Tables.Contains(DataTableTeeHole) Then
            dt = m_dsData.Tables(DataTableTeeHole)
        Else
            dt = New DataTable(DataTableTeeHole)
            m_dsData.Tables.Add(dt)
        End If

        dtc = dt.Columns
        With dtc
            If Not .Contains(DataColumnTeeHoleHole) Then .Add(DataColumnTeeHoleHole, GetType(Integer))
            If Not .Contains(DataColumnTeeHoleYards) Then .Add(DataColumnTeeHoleYards, GetType(Integer))
            If Not .Contains(DataColumnTeeHoleHCP) Then .Add(DataColumnTeeHoleHCP, GetType(Integer))
            If Not .Contains(DataColumnTeeHolePar) Then .Add(DataColumnTeeHolePar, GetType(Integer))
        End With

        ' One row per hole number; a second row for the same hole throws a ConstraintException.
        dt.PrimaryKey = New DataColumn() {dt.Columns(DataColumnTeeHoleHole)}

        ''Results
        If m_dsData.Tables.Contains(DataTableResults) Then
            ' Results has no key, so ResultsAdd can add several rows for the same hole.
            dt = m_dsData.Tables(DataTableResults)
        Else
            dt = New DataTable(DataTableResults)
            m_dsData.Tables.Add(dt)
        End If

        dtc = dt.Columns
        With dtc
            If Not .Contains(DataColumnResultsHole) Then .Add(DataColumnResultsHole, GetType(Integer))
            If Not .Contains(DataColumnResultsRank) Then .Add(DataColumnResultsRank, GetType(Integer))
            If Not .Contains(DataColumnResults17b12) Then .Add(DataColumnResults17b12, GetType(Integer))
            If Not .Contains(DataColumnResults17b11) Then .Add(DataColumnResults17b11, GetType(Integer))
            If Not .Contains(DataColumnResultsGroupA) Then .Add(DataColumnResultsGroupA, GetType(Decimal))
            If Not .Contains(DataColumnResultsGroupB) Then .Add(DataColumnResultsGroupB, GetType(Decimal))
            If Not .Contains(DataColumnResultsValue) Then .Add(DataColumnResultsValue, GetType(Decimal))
        End With

        'Group A
        If m_dsData.Tables.Contains(DataTableGroupA) Then
            dt = m_dsData.Tables(DataTableGroupA)
        Else
            dt = New DataTable(DataTableGroupA)
            m_dsData.Tables.Add(dt)
        End If

        If Not dt.Columns.Contains(DataColumnGroupCH) Then dt.Columns.Add(DataColumnGroupCH, GetType(Integer))
        ' Keying on CH lets each group hold a CH at most once. GroupAAdd and GroupBAdd check with
        ' Find first, so a repeat is skipped rather than thrown.
        dt.PrimaryKey = New DataColumn() {dt.Columns(DataColumnGroupCH)}

        'Group B
        If m_dsData.Tables.Contains(DataTableGroupB) Then
            dt = m_dsData.Tables(DataTableGroupB)
        Else
            dt = New DataTable(DataTableGroupB)
            m_dsData.Tables.Add(dt)
        End If

        If Not dt.Columns.Contains(DataColumnGroupCH) Then dt.Columns.Add(DataColumnGroupCH, GetType(Integer))
        dt.PrimaryKey = New DataColumn() {dt.Columns(DataColumnGroupCH)}

    End Sub

#Region "Data tables"

    ''' <summary>
    ''' Once CreateDatasetStructure has run, these tables always exist. The Holes table is the
    ''' exception, created only by the Holes setter and by Load.
    ''' </summary>
    Public Function GroupA() As DataTable
        Return m_dsData.Tables(DataTableGroupA)
    End Function

    Public Function GroupB() As DataTable
        Return m_dsData.Tables(DataTableGroupB)
    End Function

    Public Function Scores() As DataTable
        Return m_dsData.Tables(DataTableScore)
    End Function

    Public Function Tee() As DataTable
        Return m_dsData.Tables(DataTableTee)
    End Function

    Public Function TeeHoles() As DataTable
        Return m_dsData.Tables(DataTableTeeHole)
    End Function

    Public Function Results() As DataTable
        Return m_dsData.Tables(DataTableResults)
    End Function

#End Region

#Region "Holes"

    Public Enum HolesUsed As Integer
        <ComponentModel.Description("18 Hole Course")> Holes18 = 18
        <ComponentModel.Description("9/27 Hole Course 9 Hole Side")> Holes9 = 9
    End Enum

    ''' <summary>
    ''' The Holes table is created on first set or by Load. When the table, column or row is missing, the
    ''' getter reports 18 holes.
    ''' </summary>
    Public Property Holes() As HolesUsed
        Get
            If m_dsData.Tables.Contains(DataTableHoles) Then
                Dim dt As DataTable = m_dsData.Tables(DataTableHoles)

                If dt.Columns.Contains(DataColumnHolesHoles) Then
                    If dt.Rows.Count > 0 Then
                        ' The stored Integer is cast straight to HolesUsed, so 9 reads as Holes9
                        ' and 18 as Holes18.
                        Return CType(dt.Rows(0)(DataColumnHolesHoles), HolesUsed)
                    End If
                End If
            End If

            Return HolesUsed.Holes18
        End Get
        Set(ByVal Value As HolesUsed)
            Dim dt As DataTable
            If m_dsData.Tables.Contains(DataTableHoles) Then
                dt = m_dsData.Tables(DataTableHoles)
            Else
                dt = m_dsData.Tables.Add(DataTableHoles)
            End If

            If Not dt.Columns.Contains(DataColumnHolesHoles) Then dt.Columns.Add(DataColumnHolesHoles, GetType(Integer))

            ' Every existing row is removed so the table holds exactly the one row the getter
            ' reads.
            If dt.Rows.Count > 0 Then
                While dt.Rows.Count <> 0
                    dt.Rows.RemoveAt(0)
                End While
            End If

            Dim dr As DataRow = dt.NewRow
            dr(DataColumnHolesHoles) = Convert.ToInt32(Value)
            dt.Rows.Add(dr)
        End Set
    End Property

#End Region

#Region "General"

    Public Function ScoresCount() As Integer
        If Scores() Is Nothing Then Return 0
        Return Scores().Rows.Count
    End Function

    ''' <summary>
    ''' True once any tee row exists, whether or not its fields are filled.
    ''' </summary>
    Public Function TeeEntered() As Boolean
        If Tee() Is Nothing Then Return False
        Return Tee().Rows.Count > 0
    End Function

    Public Function ResultsExist() As Boolean
        If Not Results() Is Nothing Then
            If Results().Rows.Count > 0 Then
                Return True
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Each of the three tables needs at least one row; the Holes setting and the number of TeeHole
    ''' rows are not checked against each other.
    ''' </summary>
    Public Function OKToCalculate() As Boolean
        'Make sure we have scores
        If Scores() Is Nothing OrElse Scores().Rows.Count <= 0 Then Return False

        'Make sure tee information was entered
        If Tee() Is Nothing OrElse Tee().Rows.Count <= 0 Then Return False

        'Make sure tee hole information was entered
        If TeeHoles() Is Nothing OrElse TeeHoles().Rows.Count <= 0 Then Return False

        Return True
    End Function

#End Region

#Region "Tee"

    Public ReadOnly Property TeeName() As String
        Get
            ' Readers use row 0 because TeeAddOrEdit keeps at most one tee row. A null name comes
            ' back as an empty string, since DBNull converts to empty text.
            If Tee() Is Nothing OrElse Tee().Rows.Count = 0 Then Return Nothing

            Dim dr As DataRow = Tee().Rows(0)
            Return dr(DataColumnTeeName).ToString()
        End Get
    End Property

    Public ReadOnly Property TeeExternalID() As Integer
        Get
            If Tee() Is Nothing OrElse Tee().Rows.Count = 0 Then Return 0

            Dim dr As DataRow = Tee().Rows(0)

            If dr.IsNull(DataColumnTeeExternalTeeID) Then Return 0
            Return Convert.ToInt32(dr(DataColumnTeeExternalTeeID))
        End Get
    End Property

    Public ReadOnly Property TeeSlope() As Integer
        Get
            If Tee() Is Nothing OrElse Tee().Rows.Count = 0 Then Return 0

            Dim dr As DataRow = Tee().Rows(0)

            If dr.IsNull(DataColumnTeeSlope) Then Return 0
            Return Convert.ToInt32(dr(DataColumnTeeSlope))
        End Get
    End Property

    Public ReadOnly Property TeeGender() As TeeGender
        Get
            ' Gender is stored as the first letter of the enum name, so Female is kept as F. Any
            ' other text, a null value or a missing tee row reads as Male.
            If Tee() Is Nothing OrElse Tee().Rows.Count = 0 Then Return HandicapAllocation.TeeGender.Male

            Dim dr As DataRow = Tee().Rows(0)

            Dim szGender As String = dr(DataColumnTeeGender).ToString()
            If szGender = HandicapAllocation.TeeGender.Female.ToString().Substring(0, 1) Then Return HandicapAllocation.TeeGender.Female

            Return HandicapAllocation.TeeGender.Male
        End Get
    End Property

    Public Sub TeeClear()
        If Tee() Is Nothing Then Exit Sub

        Tee().Rows.Clear()
    End Sub

    Public Sub TeeAddOrEdit(ByVal szName As String, ByVal nExternalID As Integer, ByVal nGender As TeeGender, ByVal nSlope As Integer)
        If Tee() Is Nothing Then Exit Sub

        ' Existing rows are cleared, so there is only ever one tee and an add replaces it.
        Tee().Rows.Clear()

        Dim dr As DataRow = Tee().NewRow()
        dr(DataColumnTeeSlope) = nSlope
        dr(DataColumnTeeExternalTeeID) = nExternalID
        dr(DataColumnTeeName) = szName
        dr(DataColumnTeeGender) = nGender.ToString().Substring(0, 1)
        Tee().Rows.Add(dr)
    End Sub

#End Region

#Region "TeeHoles"

    ''' <summary>
    ''' Deleting a hole that has no row does nothing.
    ''' </summary>
    Public Sub TeeHoleDelete(ByVal nHole As Integer)
        If TeeHoles() Is Nothing Then Exit Sub

        Dim dr As DataRow = TeeHoles().Rows.Find(New Object() {nHole})
        If Not dr Is Nothing Then
            TeeHoles().Rows.Remove(dr)
        End If
    End Sub

    Public Sub TeeHoleAddOrEdit(ByVal nHole As Integer, ByVal nPar As Integer, ByVal nHCP As Integer, ByVal nYards As Integer)
        If TeeHoles() Is Nothing Then Exit Sub

        Dim bAdd As Boolean = False
        ' The key lookup decides between edit and add. A new row joins the table only after its
        ' Hole is filled, because the key column cannot be null when the row is added.
        Dim dr As DataRow = TeeHoles().Rows.Find(New Object() {nHole})
        If dr Is Nothing Then
            bAdd = True
            dr = TeeHoles().NewRow()
        End If

        dr(DataColumnTeeHoleHole) = nHole
        dr(DataColumnTeeHolePar) = nPar
        dr(DataColumnTeeHoleHCP) = nHCP
        dr(DataColumnTeeHoleYards) = nYards

        If bAdd Then TeeHoles().Rows.Add(dr)
    End Sub

    Public Sub TeeHoleClear()
        If TeeHoles() Is Nothing Then Exit Sub
        TeeHoles().Rows.Clear()
    End Sub

    Public Function TeeHoleGet(ByVal nHole As Integer) As DataRow
        If Not TeeHoles() Is Nothing Then
            ' Returns Nothing when the hole has no row.
            Return TeeHoles().Rows.Find(New Object() {nHole})
        End If
    End Function

#End Region

#Region "Scores"

    ''' <summary>
    ''' One entry of ScoresUniqueCH: a CH value and how many score rows carry it.
    ''' </summary>
    Public Structure ScoresCH
        Public CH As Integer
        Public Count As Integer

        Public Sub New(ByVal nCH As Integer, ByVal nCount As Integer)
            CH = nCH
            Count = nCount
        End Sub
    End Structure

    ''' <summary>
    ''' Counts scores per CH value. The view drops null CH values and sorts ascending, so equal
    ''' values sit together and one pass closes a run at each change. For example, CH values 12, 5,
    ''' 12 and null give (5, 1) and (12, 2). With no score rows the result is Nothing; with rows
    ''' whose CH values are all null it is an empty array.
    ''' </summary>
    Public Function ScoresUniqueCH() As ScoresCH()
        If Not Scores() Is Nothing AndAlso Scores().Rows.Count > 0 Then

            Dim al As New ArrayList

            Dim dv As New DataView(Scores(), String.Format("{0} IS NOT NULL", DataColumnScoreCH), DataColumnScoreCH, DataViewRowState.CurrentRows)
            Dim nCurrentCH As Integer
            Dim nPrevCH As Integer
            Dim nCountCH As Integer

            For Each drv As DataRowView In dv
                nCurrentCH = Convert.ToInt32(drv(DataColumnScoreCH))

                ' The count guard stops the initial zero in nPrevCH from being reported before any
                ' row has been seen.
                If nCurrentCH <> nPrevCH AndAlso nCountCH > 0 Then
                    al.Add(New ScoresCH(nPrevCH, nCountCH))
                    nCountCH = 0
                End If

                nCountCH += 1
                nPrevCH = nCurrentCH
            Next

            ' Closes the last run, which the loop never reaches a change for.
            If nCountCH > 0 Then al.Add(New ScoresCH(nPrevCH, nCountCH))

            Return DirectCast(al.ToArray(GetType(ScoresCH)), ScoresCH())
        End If
    End Function


    Public Sub ScoresClear()
        If Scores() Is Nothing Then Exit Sub

        Scores().Rows.Clear()
    End Sub

    ''' <summary>
    ''' Writes into a row the caller already holds, new or existing; nothing is added to the table
    ''' here.
    ''' </summary>
    Public Sub ScoresEdit(ByVal dr As DataRow, ByVal nExternalID As Integer, ByVal nCH As Integer, ByVal nScores() As Integer)

        'Set external ID
        If nExternalID = 0 Then
            dr(DataColumnScoreExternalID) = DBNull.Value
        Else
            dr(DataColumnScoreExternalID) = nExternalID
        End If

        'Set CH
        If nCH = CHNull Then
            dr(DataColumnScoreCH) = DBNull.Value
        Else
            dr(DataColumnScoreCH) = nCH
        End If

        Dim nHole As Integer
        Dim nScore As Integer
        Dim szColumn As String

        ' Entry i fills column Hole(i+1), so more than 18 entries would name a column that does
        ' not exist, and columns past the array's length keep their old values. A negative score
        ' or 999 is stored as null, so {4, -1, 999} sets Hole1 to 4 and clears Hole2 and Hole3.
        For nHole = 0 To nScores.Length - 1
            nScore = nScores(nHole)
            szColumn = String.Format(DataColumnScoreValue, nHole + 1)

            If nScore < 0 OrElse nScore = ScoreNull Then
                dr(szColumn) = DBNull.Value
            Else
                dr(szColumn) = nScore
            End If
        Next
    End Sub

    ''' <summary>
    ''' Matches an existing row by external ID, positive or negative (the back half of a split
    ''' round). An ID of 0 or no match always adds a new row, so rows without an ID are never merged.
    ''' </summary>
    Public Function ScoresAddOrEdit(ByVal nExternalID As Integer, ByVal nCH As Integer, ByVal nScores() As Integer) As DataRow
        If Scores() Is Nothing Then Exit Function

        Dim drs() As DataRow
        ' With an ID of 0, drs stays Nothing, which sends control to the add branch.
        If nExternalID <> 0 Then drs = Scores().Select(String.Format("{0} = {1}", DataColumnScoreExternalID, nExternalID))

        'Check if exists
        If Not drs Is Nothing AndAlso drs.Length > 0 Then
            ' Only the first match is edited when several rows share the ID.
            ScoresEdit(drs(0), nExternalID, nCH, nScores)
            Return drs(0)
        Else

            'Add it
            Dim dr As DataRow = Scores().NewRow()
            ScoresEdit(dr, nExternalID, nCH, nScores)
            Scores().Rows.Add(dr)
            Return dr
        End If
    End Function

#End Region

#Region "Results"

    ''' <summary>
    ''' Returns True only when no result row has a value in either group.
    ''' ResultsAdd leaves both null for values of zero or less.
    ''' </summary>
    Public Function ResultsRegression() As Boolean
        If Results() Is Nothing Then Exit Function

        Dim drs() As DataRow = Results().Select(String.Format("{0} IS NOT NULL OR {1} IS NOT NULL", DataColumnResultsGroupA, DataColumnResultsGroupB))
        If Not drs Is Nothing AndAlso drs.Length <> 0 Then Return False
        Return True
    End Function

    Public Sub ResultsClear()
        If Results() Is Nothing Then Exit Sub
        Results().Rows.Clear()
    End Sub

    ''' <summary>
    ''' Group values of zero or less are stored as null, which ResultsRegression relies on. Value,
    ''' Rank, n17b11 and n17b12 are always filled, so ResultsApplyOdd can convert them without
    ''' meeting a null.
    ''' </summary>
    Public Sub ResultsAdd(ByVal nHole As Integer, ByVal dblGroupA As Double, ByVal dblGroupB As Double, ByVal dblValue As Double, ByVal nRank As Integer, ByVal n17b11 As Integer, ByVal n17b12 As Integer)
        If Results() Is Nothing Then Exit Sub

        Dim dr As DataRow = Results().NewRow()

        dr(DataColumnResultsHole) = nHole

        If dblGroupA > 0 Then
            dr(DataColumnResultsGroupA) = Convert.ToDecimal(dblGroupA)
        Else
            dr(DataColumnResultsGroupA) = DBNull.Value
        End If

        If dblGroupB > 0 Then
            dr(DataColumnResultsGroupB) = Convert.ToDecimal(dblGroupB)
        Else
            dr(DataColumnResultsGroupB) = DBNull.Value
        End If

        dr(DataColumnResultsValue) = Convert.ToDecimal(dblValue)
        dr(DataColumnResultsRank) = nRank
        dr(DataColumnResults17b11) = n17b11
        dr(DataColumnResults17b12) = n17b12

        Results().Rows.Add(dr)
    End Sub

    ''' <summary>
    ''' Odd n17b11 values go up by one and all others down by one, with n17b12 moving by the same
    ''' step. So 5 and 6 become 6 and 7, and 4 and 5 become 3 and 4. VB Mod keeps the sign, so -3
    ''' gives -1, takes the else branch and becomes -4. Unlike the other editors, this saves
    ''' straight away.
    ''' </summary>
    Public Sub ResultsApplyOdd()
        If Results() Is Nothing Then Exit Sub

        Dim n17b11 As Integer
        Dim n17b12 As Integer

        Dim dr As DataRow
        For Each dr In Results().Rows
            n17b11 = Convert.ToInt32(dr(DataColumnResults17b11))
            n17b12 = Convert.ToInt32(dr(DataColumnResults17b12))

            If n17b11 Mod 2 = 1 Then
                n17b11 += 1
                n17b12 += 1
            Else
                n17b11 -= 1
                n17b12 -= 1
            End If

            dr(DataColumnResults17b11) = n17b11
            dr(DataColumnResults17b12) = n17b12
        Next

        Update()
    End Sub

#End Region

#Region "Group"

    Public Sub GroupAClear()
        If GroupA() Is Nothing Then Exit Sub
        GroupA().Rows.Clear()
    End Sub

    Public Sub GroupBClear()
        If GroupB() Is Nothing Then Exit Sub
        GroupB().Rows.Clear()
    End Sub

    Public Sub GroupAAdd(ByVal nCH As Integer)
        If GroupA() Is Nothing Then Exit Sub

        If GroupA().Rows.Find(New Object() {nCH}) Is Nothing Then
            Dim dr As DataRow = GroupA().NewRow()
            dr(DataColumnGroupCH) = nCH
            GroupA().Rows.Add(dr)
        End If
    End Sub

    Public Sub GroupBAdd(ByVal nCH As Integer)
        If GroupB() Is Nothing Then Exit Sub

        If GroupB().Rows.Find(New Object() {nCH}) Is Nothing Then
            Dim dr As DataRow = GroupB().NewRow()
            dr(DataColumnGroupCH) = nCH
            GroupB().Rows.Add(dr)
        End If
    End Sub


#End Region

End Class
