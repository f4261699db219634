' Saves a small settings object in the user's isolated storage, and wraps whichever handicap
' program is installed (the 2005 vendor interface or the 2004/2003 COM interface) behind one
' class. CSettings.Save copies each public field into a Hashtable keyed by field name and
' binary-serializes it. CSettings.Load reverses this by reflection, with a binder that admits only
' the types such a table is written with. CGHPInterface.Load probes all three programs, keeps one
' (asking the user when the choice is not clear), disposes the others, and returns Nothing when
' none is kept. Score queries fetch rows from the kept program, turn 2004/2003 arrays into a
' DataTable, filter them by tee and side, then add a course handicap column; tee and course
' queries map results into the shared GHPTeeInformation and GHPCourseInformation structures.
Imports System.IO
Imports System.IO.IsolatedStorage
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Reflection

''' <summary>
''' Fields round-trip by name, so a new public field is saved and loaded without further code; a
''' stored key with no matching field is ignored, and a field with no stored key keeps its default.
''' </summary>
<Serializable()> Public Class CSettings

#Region "Member variables"

	''' <summary>
	''' Stored under the key "DataFile"; a field whose value the binder below rejects makes the next
	''' Load fall back to defaults.
	''' </summary>
	Public DataFile As String

#End Region

#Region "Constructors"

	''' <summary>
	''' Used by Load both for the default result and as the object the stored values are written
	''' into.
	''' </summary>
	Public Sub New()

	End Sub

#End Region

#Region "Public methods"

	''' <summary>
	''' Returns a filled instance, or a default one on any exception; if the file deserializes to
	''' Nothing, no Return is reached and the function returns Nothing, so callers see either
	''' outcome.
	''' </summary>
	Public Shared Function Load() As CSettings

		Dim objStore As IsolatedStorageFile = Nothing
		Dim objFile As IsolatedStorageFileStream = Nothing
		Try
			' Open the Application data store.
			objStore = IsolatedStorageFile.GetStore(IsolatedStorageScope.User Or IsolatedStorageScope.Domain Or IsolatedStorageScope.Assembly, Nothing, Nothing)
			' On first run the file does not exist, so FileMode.Open throws and the Catch returns
			' default settings.
			objFile = New IsolatedStorageFileStream("CytaLio.dat", FileMode.Open, FileAccess.Read, objStore)
			Dim objReader As New BinaryFormatter()
			' The binder is set before Deserialize so every type named in the stream passes
			' through BindToType.
			objReader.Binder = New CSettingsBinder()
			' A root object that is not a Hashtable fails this conversion, and the Catch again
			' yields defaults.
			Dim objHash As Hashtable = objReader.Deserialize(objFile)
			objFile.Close()
			objStore.Close()

			If Not objHash Is Nothing Then
				' Creae the initialization object
				Dim objSettings As New CSettings
				' GetFields with no binding flags returns only public fields, matching the set
				' Save writes.
				Dim objFields() As FieldInfo = GetType(CSettings).GetFields()
				For Each objField As FieldInfo In objFields
					If objHash.ContainsKey(objField.Name) Then
						' If a stored value does not fit the field's type, SetValue throws and the
						' whole load falls back to defaults instead of a partly filled object.
						objField.SetValue(objSettings, objHash(objField.Name))
					End If
				Next

				Return objSettings
			End If
		Catch ex As Exception
			' Any failure, including a missing file or a rejected type, yields default settings
			' rather than an error; the file and store are released on this path too.
			Return New CSettings
		Finally
			If objFile IsNot Nothing Then objFile.Close()
			If objStore IsNot Nothing Then objStore.Close()
		End Try
	End Function

	''' <summary>
	''' FileMode.Create replaces any earlier file. There is no Catch, so a failure to open the store
	''' or write the file reaches the caller.
	''' </summary>
	Public Sub Save()
		Dim objStore As IsolatedStorageFile = IsolatedStorageFile.GetStore(IsolatedStorageScope.User Or IsolatedStorageScope.Domain Or IsolatedStorageScope.Assembly, Nothing, Nothing)
		Dim objFile As New IsolatedStorageFileStream("CytaLio.dat", FileMode.Create, FileAccess.Write, objStore)
		Try
			Dim objWriter As New BinaryFormatter()
			Dim objHash As New Hashtable
			Dim objFields() As FieldInfo = GetType(CSettings).GetFields()
			For Each objField As FieldInfo In objFields
				' Field names are unique within the class, so Add never meets a duplicate key; a
				' field holding Nothing is stored as a Nothing value.
				objHash.Add(objField.Name, objField.GetValue(Me))
			Next
			objWriter.Serialize(objFile, objHash)
		Finally
			objFile.Close()
			objStore.Close()
		End Try
	End Sub

#End Region

#Region "Private classes"

	' Only allows the types that the settings file is made of.
	Private NotInheritable Class CSettingsBinder
		Inherits SerializationBinder

		''' <summary>
		''' The assembly name is ignored and each admitted type is resolved from the assembly that
		''' defines Hashtable; Object() covers the key and value arrays a Hashtable writes. For
		''' example "System.Collections.Hashtable" resolves, while any other name throws and Load
		''' returns defaults.
		''' </summary>
		Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
			If typeName = GetType(Hashtable).FullName OrElse typeName = GetType(String).FullName OrElse typeName = GetType(Object()).FullName Then
				Return GetType(Hashtable).Assembly.GetType(typeName)
			End If
			Throw New SerializationException("Unexpected type in settings file: " & typeName)
		End Function
	End Class

#End Region

End Class

''' <summary>
''' Instances come only from Load; after a successful Load exactly one of m_objGHP2005 or m_objEO is
''' set, and Dispose releases it.
''' </summary>
Public Class CGHPInterface
	Implements IDisposable

#Region "CONSTANTS"
	''' <summary>
	''' An IndexAtTime equal to this value is treated by CalculateCH as having no index, so its CH
	''' is DBNull.
	''' </summary>
	Private Const mc_decNoIndex As Decimal = 999D
	Private Const mc_decNoDiff As Decimal = 9999D

	Public Enum EOGender
		Male = 1
		Female = 2
	End Enum

	''' <summary>
	''' Positions along the first dimension of the 2004/2003 score array; Hole1 to Hole18 are
	''' consecutive (6 to 23), so Hole1 + n - 1 addresses hole n, e.g. hole 10 is 6 + 9 = 15 =
	''' Hole10.
	''' </summary>
	Public Enum EOScoreList
		ScoreID = 0
		PlayerID
		DatePlayed
		DatePosted
		CourseID
		TeeID
		Hole1
		Hole2
		Hole3
		Hole4
		Hole5
		Hole6
		Hole7
		Hole8
		Hole9
		Hole10
		Hole11
		Hole12
		Hole13
		Hole14
		Hole15
		Hole16
		Hole17
		Hole18
		Slope
		IndexAtTime
	End Enum

	''' <summary>
	''' GHPUnknown marks that no program was chosen; Load returns Nothing in that case.
	''' </summary>
	Public Enum GHPType
		<ComponentModel.Description("GARMEREX Handicap Program 2005")> GHP2005
		<ComponentModel.Description("GARMEREX Handicap Program 2004")> GHP2004
		<ComponentModel.Description("GARMEREX Handicap Program 2003")> GHP2003
		GHPUnknown
	End Enum
#End Region

#Region "MEMBER VARIABLES"
	''' <summary>
	''' Holds the 2004 or the 2003 interface, whichever Load kept; it stays Nothing when the 2005
	''' interface is used.
	''' </summary>
	Private m_objEO As GARMEREX.Infrastructure.COM.GHPInterface.CEOInterface
	Private m_objGHP2005 As GHP.Interfaces.GHPVendorInterface
	Private m_bLoadedOK As Boolean
	Private m_nType As GHPType
#End Region

#Region "PROPERTIES"
	''' <summary>
	''' Derived from which field is set: a set 2005 interface wins, then m_objEO.Is2004 separates
	''' 2004 from 2003, and with neither set the result is GHPUnknown.
	''' </summary>
	Public ReadOnly Property GHPVersion() As GHPType
		Get
			If Not m_objGHP2005 Is Nothing Then
				Return GHPType.GHP2005
			End If

			If m_objEO Is Nothing Then
				Return GHPType.GHPUnknown
			End If

			If m_objEO.Is2004 Then
				Return GHPType.GHP2004
			End If

			Return GHPType.GHP2003
		End Get
	End Property
	Public ReadOnly Property LoadedOK() As Boolean
		Get
			Return m_bLoadedOK
		End Get
	End Property
#End Region

#Region "CONSTRUCTOR"
	''' <summary>
	''' Private so that callers must go through Load, which sets the fields consistently.
	''' </summary>
	Private Sub New()
	End Sub

	''' <summary>
	''' All three programs are created first and their LoadedOK values decide the choice. Only 2005
	''' loaded takes 2005 directly; 2005 absent with exactly one of 2004 or 2003 takes that one. Any
	''' other case with at least one loaded (e.g. 2005 and 2004 both loaded) asks the user. With
	''' none loaded, Nothing is returned.
	''' </summary>
	Public Shared Function Load() As CGHPInterface
		Dim objGHP2005 As GHP.Interfaces.GHPVendorInterface = GHP.Interfaces.GHPVendorInterface.CreateInstance
		Dim bLoadedOK2005 As Boolean = objGHP2005.LoadedOK
		Dim objTemp2004 As New GARMEREX.Infrastructure.COM.GHPInterface.CEOInterface(False, True, True)
		Dim bLoadedOK2004 As Boolean = objTemp2004.LoadedOK
		Dim objTemp2003 As New GARMEREX.Infrastructure.COM.GHPInterface.CEOInterface(True, False, True)
		Dim bLoadedOK2003 As Boolean = objTemp2003.LoadedOK

		' Create the interface object that will be returned
		Dim objIface As New CGHPInterface
		Dim nType As GHPType = GHPType.GHPUnknown

		' If We have one loaded OK; then choose that one.
		' If We have two or more (or they are not the same in 
		' any way, then prompt the user to choose which one
		' to use.
		If bLoadedOK2005 AndAlso (Not bLoadedOK2004 AndAlso Not bLoadedOK2003) Then
			objIface.m_objGHP2005 = objGHP2005
			nType = GHPType.GHP2005
		ElseIf (Not bLoadedOK2005) AndAlso (bLoadedOK2004 Xor bLoadedOK2003) Then
			If bLoadedOK2004 Then
				objIface.m_objEO = objTemp2004
			Else
				objIface.m_objEO = objTemp2003
			End If
			If bLoadedOK2004 Then
				nType = GHPType.GHP2004
			Else
				nType = GHPType.GHP2003
			End If
		ElseIf bLoadedOK2005 OrElse bLoadedOK2004 OrElse bLoadedOK2003 Then
			Dim bChoseOne As Boolean
			' The form is told which programs loaded; Version is read only when the dialog returns
			' OK.
			Dim frmIface As New frmGHPVersion(bLoadedOK2005, bLoadedOK2004, bLoadedOK2003)
			With frmIface
				bChoseOne = (GARMEREX.Infrastructure.Utilities.Forms.SetupModalDialog(frmIface, False, Nothing) = DialogResult.OK)
				If bChoseOne Then
					nType = .Version
				End If
				.Close()
				.Dispose()
			End With

			' Lets pending window messages run after the dialog closes, before the unchosen
			' interfaces are disposed.
			Application.DoEvents()
			If bChoseOne Then
				Select Case nType
					Case GHPType.GHP2005
						objIface.m_objGHP2005 = objGHP2005
					Case GHPType.GHP2004
						objIface.m_objEO = objTemp2004
					Case GHPType.GHP2003
						objIface.m_objEO = objTemp2003
				End Select
			End If
		End If

		' Every interface not chosen is disposed; when the user cancels, nType stays GHPUnknown
		' and all three are disposed.
		If (nType <> GHPType.GHP2005) AndAlso (Not objGHP2005 Is Nothing) Then
			objGHP2005.Dispose()
		End If
		If (nType <> GHPType.GHP2004) AndAlso (Not objTemp2004 Is Nothing) Then
			objTemp2004.Dispose()
		End If

		If (nType <> GHPType.GHP2003) AndAlso (Not objTemp2003 Is Nothing) Then
			objTemp2003.Dispose()
		End If

		' If We have a handicap version selected then change the loaded OK to true
		If nType <> GHPType.GHPUnknown Then
			objIface.m_bLoadedOK = True
			Return objIface
		End If

		Return Nothing
	End Function


	''' <summary>
	''' Fields are cleared after disposal, so a second call does nothing more; LoadedOK reads False
	''' afterwards.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		If Not m_objGHP2005 Is Nothing Then
			m_objGHP2005.Dispose()
		End If
		m_objGHP2005 = Nothing
		If Not m_objEO Is Nothing Then
			m_objEO.Dispose()
		End If
		m_objEO = Nothing
		m_bLoadedOK = False
	End Sub
#End Region

#Region "PRIVATE METHODS"
	''' <summary>
	''' Trims dtTable in place to the rows whose tee and side match objTeesSelected. The 2004/2003 tables
	''' go through the same filter after Scores2004BuildDataTable.
	''' </summary>
	Private Function ScoresRemoveNonMatching(ByRef dtTable As DataTable, ByVal objTeesSelected As TeesSelected, ByVal nCountMax As Integer) As Integer
		Dim nCount As Integer
		' Decides whether an 18-hole round counts once or once per matching nine.
		Dim nHolesUsed As CData.HolesUsed = g_objData.Holes
		' first sort the data table by date played / score id 
		Dim dv As New DataView(dtTable)
		' Newest first, so when nCountMax is reached it is the older rows that are dropped.
		dv.Sort = "DatePlayed DESC, ScoreID DESC"

		' Remove any rows that don't match
		Dim nRow As Integer
		' Removing a row from dtTable also removes it from the view, so nRow advances only when a
		' row is kept and the next row then moves into the same position.
		While nRow < dv.Count
			Dim dr As DataRow = dv.Item(nRow).Row
			Dim bRemove As Boolean
			Dim nSide As Scorecard.DisplaySide
			' Rows missing any of these values are dropped and not counted.
			If dr.IsNull("IndexAtTime") OrElse dr.IsNull("TeeID") OrElse dr.IsNull("Side") OrElse dr.IsNull("Score1") Then
				' Invalid row; and it is removed
				dtTable.Rows.Remove(dr)
			Else
				' Check if I have enough scores
				If nCountMax > 0 AndAlso nCount >= nCountMax Then
					dtTable.Rows.Remove(dr)
				Else
					Dim nTeeID As Integer = Convert.ToInt32(dr.Item("TeeID"))
					nSide = CType(CInt(dr.Item("Side")), Scorecard.DisplaySide)

					bRemove = True
					If nHolesUsed = CData.HolesUsed.Holes9 Then
						If nSide = Scorecard.DisplaySide.Side18 Then
							' Example: a Side18 row on tee 5 with both nines of tee 5 selected
							' adds 2 to the count and is kept; with only the front selected it
							' adds 1 and is still kept.
							Dim bFront As Boolean = objTeesSelected.Exists(nTeeID, Scorecard.DisplaySide.Front)
							Dim bBack As Boolean = objTeesSelected.Exists(nTeeID, Scorecard.DisplaySide.Back)

							If bFront Then
								nCount += 1
							End If
							If bBack Then
								nCount += 1
							End If
							bRemove = Not (bFront OrElse bBack)
						Else
							bRemove = Not objTeesSelected.Exists(nTeeID, nSide)
							If Not bRemove Then
								nCount += 1
							End If
						End If
					Else
						' In 18-hole mode only whole rounds on a selected tee are kept and counted.
						bRemove = nSide <> Scorecard.DisplaySide.Side18 OrElse Not objTeesSelected.Exists(nTeeID, Scorecard.DisplaySide.Side18)
						If Not bRemove Then
							nCount += 1
						End If
					End If
					If Not bRemove Then
						nRow += 1
					Else
						dtTable.Rows.Remove(dr)
					End If
				End If
			End If
		End While

		Return nCount
	End Function

	''' <summary>
	''' Adding the CH column throws if it already exists, so each table must pass through here only
	''' once. Rows with no index or the no-index value get DBNull; the others get
	''' CourseHandicapCalculate of the index and slope.
	''' </summary>
	Private Sub CalculateCH(ByRef dt As DataTable)
		dt.Columns.Add("CH", GetType(Int32))

		Dim nIndex As Decimal
		For Each dr As DataRow In dt.Rows
			If dr.IsNull("IndexAtTime") Then
				dr.Item("CH") = DBNull.Value
			Else
				nIndex = Convert.ToDecimal(dr.Item("IndexAtTime"))
				If nIndex = mc_decNoIndex Then
					dr.Item("CH") = DBNull.Value
				Else
					Dim nSlope As Integer = Convert.ToInt32(dr.Item("Slope"))
					dr.Item("CH") = GARMEREX.Infrastructure.Utilities.General.CourseHandicapCalculate(nIndex, nSlope)
				End If
			End If
		Next
	End Sub


	''' <summary>
	''' Score columns are positional rather than hole numbers: a back-nine-only round puts holes 10
	''' to 18 into Score1 to Score9, so Score1 always holds the first hole the row covers.
	''' </summary>
	Private Function Scores2004BuildDataTable(ByVal vScores(,) As Object) As DataTable
		Dim dt As New DataTable("Scores")
		With dt.Columns
			For n As Integer = 1 To 18
				.Add(String.Format("Score{0}", n), GetType(Integer))
			Next
			.Add("ScoreID", GetType(Integer))
			.Add("IndexAtTime", GetType(Decimal))
			.Add("Slope", GetType(Integer))
			.Add("Side", GetType(Integer))
			.Add("DatePlayed", GetType(Date))
			.Add("TeeID", GetType(Integer))
		End With

		' vScores is indexed (field, score), the field positions as in EOScoreList.
		Dim nUpperBound As Integer = vScores.GetUpperBound(1)
		Dim nFrontHole, nBackHole, nScoreColumn As Integer
		Dim bFront, bBack As Boolean
		Dim nSide As Scorecard.DisplaySide
		For n As Integer = 0 To nUpperBound
			nFrontHole = Convert.ToInt32(vScores(EOScoreList.Hole1, n))
			nBackHole = Convert.ToInt32(vScores(EOScoreList.Hole10, n))

			' Only 1 to 998 count as a played hole. Example: Hole1 = 0 and Hole10 = 5 gives Back;
			' if neither nine qualifies, the row is also marked Back.
			bFront = ((nFrontHole > 0) AndAlso (nFrontHole < 999))
			bBack = ((nBackHole > 0) AndAlso (nBackHole < 999))

			If (bFront AndAlso (bBack)) Then
				nSide = Scorecard.DisplaySide.Side18
			ElseIf bFront Then
				nSide = Scorecard.DisplaySide.Front
			Else
				nSide = Scorecard.DisplaySide.Back
			End If

			' Add the row to the data table
			Dim dr As DataRow = dt.NewRow()
			Dim nFirst As Integer = 1
			Dim nLast As Integer = 18

			Select Case nSide
				Case Scorecard.DisplaySide.Back
					nFirst = 10
				Case Scorecard.DisplaySide.Front
					nLast = 9
			End Select
			For nHole As Integer = nFirst To nLast
				nScoreColumn = nHole
				If nSide = Scorecard.DisplaySide.Back Then
					nScoreColumn -= 9
				End If

				dr.Item(String.Format("Score{0}", nScoreColumn)) = Convert.ToInt32(vScores(EOScoreList.Hole1 + nHole - 1, n))
			Next
			dr.Item("TeeID") = Convert.ToInt32(vScores(EOScoreList.TeeID, n))
			dr.Item("ScoreID") = Convert.ToInt32(vScores(EOScoreList.ScoreID, n))
			dr.Item("IndexAtTime") = Convert.ToDecimal(vScores(EOScoreList.IndexAtTime, n))
			dr.Item("Slope") = Convert.ToInt32(vScores(EOScoreList.Slope, n))
			dr.Item("DatePlayed") = Convert.ToDateTime(vScores(EOScoreList.DatePlayed, n))
			' Stored as an Integer because ScoresRemoveNonMatching reads Side back through CInt
			' into DisplaySide.
			dr.Item("Side") = Convert.ToInt32(nSide)
			dt.Rows.Add(dr)
		Next


		Return dt
	End Function

#End Region

#Region "PUBLIC METHODS"
	''' <summary>
	''' Counts the scores that the tee filter keeps between the two dates; an unknown version
	''' reaches no Return and yields 0.
	''' </summary>
	Public Function GetHBHScoreCount(ByVal objTeesSelected As TeesSelected, ByVal nGender As EOGender, ByVal dtBegin As Date, ByVal dtEnd As Date) As Integer

		Select Case GHPVersion
			Case GHPType.GHP2005
				Dim dt As DataTable = GHP.Interfaces.ScoreInformation.ScoreList(m_objGHP2005, 0, 0, dtBegin, dtEnd, New Date, New Date, False, True)
				Return Me.ScoresRemoveNonMatching(dt, objTeesSelected, 0)
			Case GHPType.GHP2004, GHPType.GHP2003
				' Counted from the scores GetHBHScores imports, so sides are matched as they are there.
				Return Me.ScoresRemoveNonMatching(Me.GetHBHScores(objTeesSelected, nGender, dtBegin, dtEnd), objTeesSelected, 0)
			Case Else
		End Select
	End Function
	''' <summary>
	''' Same count, but stopped at nCountMax (newest first); zero or less counts everything.
	''' </summary>
	Public Function GetHBHScoreCount(ByVal objTeesSelected As TeesSelected, ByVal nGender As EOGender, ByVal nCountMax As Integer) As Integer
		Select Case GHPVersion
			Case GHPType.GHP2005
				Dim dt As DataTable = GHP.Interfaces.ScoreInformation.ScoreList(m_objGHP2005, 0, 0, New Date, New Date, New Date, New Date, False, True)
				Return Me.ScoresRemoveNonMatching(dt, objTeesSelected, nCountMax)
			Case GHPType.GHP2004, GHPType.GHP2003
				' Counted from the scores GetHBHScores imports, so nCountMax applies as it does there.
				Return Me.ScoresRemoveNonMatching(Me.GetHBHScores(objTeesSelected, nGender, nCountMax), objTeesSelected, nCountMax)
			Case Else
		End Select
	End Function

	''' <summary>
	''' The cap is sent to the 2004/2003 program and applied again by the filter, so both versions
	''' keep at most the newest nCountMax scores.
	''' </summary>
	Public Function GetHBHScores(ByVal objTeesSelected As TeesSelected, ByVal nGender As EOGender, ByVal nCountMax As Integer) As DataTable

		Dim dt As DataTable
		Select Case GHPVersion
			Case GHPType.GHP2005
				dt = GHP.Interfaces.ScoreInformation.ScoreList(m_objGHP2005, 0, 0, New Date, New Date, New Date, New Date, False, True)
				Me.ScoresRemoveNonMatching(dt, objTeesSelected, nCountMax)

			Case GHPType.GHP2004, GHPType.GHP2003
				Dim vPlayerID() As Integer = {}
				Dim vScores(,) As Object = m_objEO.EOObjectMethod("GetHBHScoresForPlayers", New Object() {vPlayerID, objTeesSelected.TeeID, nGender, New Date, New Date, nCountMax})
				dt = Scores2004BuildDataTable(vScores)
				Me.ScoresRemoveNonMatching(dt, objTeesSelected, nCountMax)

			Case Else
		End Select

		' Runs after filtering, so CH is computed only for rows that were kept.
		Me.CalculateCH(dt)
		Return dt
	End Function

	''' <summary>
	''' Same as the capped overload but limited by date range, with no cap (0) on either version.
	''' </summary>
	Public Function GetHBHScores(ByVal objTeesSelected As TeesSelected, ByVal nGender As EOGender, ByVal dtBegin As Date, ByVal dtEnd As Date) As DataTable
		Dim dt As DataTable
		Select Case GHPVersion
			Case GHPType.GHP2004, GHPType.GHP2003
				Dim vPlayerID() As Integer = {}
				Dim vScores(,) As Object = m_objEO.EOObjectMethod("GetHBHScoresForPlayers", New Object() {vPlayerID, objTeesSelected.TeeID, nGender, dtBegin, dtEnd, 0})
				dt = Scores2004BuildDataTable(vScores)
				Me.ScoresRemoveNonMatching(dt, objTeesSelected, 0)
			Case GHPType.GHP2005
				dt = GHP.Interfaces.ScoreInformation.ScoreList(m_objGHP2005, 0, 0, dtBegin, dtEnd, New Date, New Date, False, True)
				Me.ScoresRemoveNonMatching(dt, objTeesSelected, 0)
			Case Else
		End Select
		Me.CalculateCH(dt)
		Return dt
	End Function

	''' <summary>
	''' Returns Nothing when not loaded or when the 2005 query gives no rows. In area mode the
	''' 2004/2003 path uses a separate CACRDBInterface created and disposed on each call; if it
	''' fails to load, the result stays Nothing.
	''' </summary>
	Public Function TeeList(ByVal CourseClubID As Integer, ByVal nCourseID As Integer, ByVal bArea As Boolean) As GARMEREX.Infrastructure.COM.GHPInterface.GHPTeeInformation()
		If m_bLoadedOK Then
			If m_objGHP2005 Is Nothing Then
				If bArea Then
					Dim objIface As New GARMEREX.Infrastructure.COM.GHPInterface.CACRDBInterface
					If objIface.LoadedOK Then
						TeeList = objIface.ACRDBTeeList(CourseClubID, nCourseID)
					End If
					objIface.Dispose()
					Return TeeList
				Else
					Return m_objEO.EOTeeList(CourseClubID, nCourseID)
				End If
			Else
				Dim nMode As GHP.Interfaces.CourseMode

				If bArea Then
					nMode = GHP.Interfaces.CourseMode.AreaMode
				Else
					nMode = GHP.Interfaces.CourseMode.CourseMode
				End If

				Dim dt As DataTable = GHP.Interfaces.TeeInformation.TeeList(m_objGHP2005, CourseClubID, nCourseID, nMode)
				If (Not dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
					Dim nRow As Integer
					' One object is refilled for every row, so each value is copied into vTees
					' before the next row overwrites it.
					Dim objTee As GHP.Interfaces.TeeInformation = Nothing
					' One entry per tee row, filled in table order through nRow.
					Dim vTees(dt.Rows.Count - 1) As GARMEREX.Infrastructure.COM.GHPInterface.GHPTeeInformation
					Dim dtTemp As DataTable
					Dim objHole As GHP.Interfaces.HoleInformation = Nothing
					Dim nHoleIndex As Integer
					For Each dr As DataRow In dt.Rows
						If objTee Is Nothing Then
							objTee = GHP.Interfaces.TeeInformation.Load(dr)
						Else
							objTee.LoadFromDataRow(dr)
						End If
						' now fill in the structure
						vTees(nRow).CourseID = objTee.CourseID
						If objTee.Gender = GHP.Interfaces.GHPGender.Male Then
							vTees(nRow).Gender = GARMEREX.Infrastructure.COM.GHPInterface.GHPGender.Male
						Else
							vTees(nRow).Gender = GARMEREX.Infrastructure.COM.GHPInterface.GHPGender.Female
						End If
						vTees(nRow).Rating18 = objTee.Rating18
						vTees(nRow).Slope18 = objTee.Slope18
						vTees(nRow).RatingFront9 = objTee.RatingFront9
						vTees(nRow).SlopeFront9 = objTee.SlopeFront9
						vTees(nRow).RatingBack9 = objTee.RatingBack9
						vTees(nRow).SlopeBack9 = objTee.SlopeBack9
						vTees(nRow).TeeID = objTee.ID
						vTees(nRow).TeeName = objTee.Name

						dtTemp = GHP.Interfaces.HoleInformation.HoleList(m_objGHP2005, vTees(nRow).TeeID)
						If (Not dtTemp Is Nothing) AndAlso (dtTemp.Rows.Count > 0) Then
							' Holes is sized to the hole list; a tee with no hole rows keeps Holes
							' as Nothing.
							ReDim vTees(nRow).Holes(dtTemp.Rows.Count - 1)
							nHoleIndex = 0
							For Each drHole As DataRow In dtTemp.Rows
								If objHole Is Nothing Then
									objHole = GHP.Interfaces.HoleInformation.Load(drHole)
								Else
									objHole.LoadFromDataRow(drHole)
								End If
								With vTees(nRow).Holes(nHoleIndex)
									.HandicapAllocation = objHole.Handicap
									.Hole = objHole.Hole
									.Length = objHole.Yards
									.Pace = objHole.Pace
									.Par = objHole.Par
								End With
								nHoleIndex += 1
							Next
						End If
						nRow += 1
					Next

					Return vTees
				End If
			End If
		End If
	End Function

	''' <summary>
	''' Derives courses from the full tee list (0, 0 asks for all clubs and courses): the first tee
	''' seen for each CourseID supplies the club and course names, and courses keep the order of the
	''' tee table.
	''' </summary>
	Public Function CourseList(ByVal bArea As Boolean) As GARMEREX.Infrastructure.COM.GHPInterface.GHPCourseInformation()
		If Not m_bLoadedOK Then
			Exit Function
		End If

		If m_objGHP2005 Is Nothing Then
			If bArea Then
				Dim objIface As New GARMEREX.Infrastructure.COM.GHPInterface.CACRDBInterface
				If objIface.LoadedOK Then
					CourseList = objIface.ACRDBCourseList
				End If
				objIface.Dispose()
				Return CourseList
			Else
				Return m_objEO.EOCourseList()
			End If
		Else
			Dim nMode As GHP.Interfaces.CourseMode
			If bArea Then
				nMode = GHP.Interfaces.CourseMode.AreaMode
			Else
				nMode = GHP.Interfaces.CourseMode.CourseMode
			End If

			Dim dt As DataTable = GHP.Interfaces.TeeInformation.TeeList(m_objGHP2005, 0, 0, nMode)
			If (Not dt Is Nothing) AndAlso (dt.Rows.Count > 0) Then
				Dim col As New Hashtable
				Dim objResults As New ArrayList
				Dim objTee As GHP.Interfaces.TeeInformation = Nothing
				For Each dr As DataRow In dt.Rows
					If objTee Is Nothing Then
						objTee = GHP.Interfaces.TeeInformation.Load(dr)
					Else
						objTee.LoadFromDataRow(dr)
					End If
					' The Hashtable keyed by CourseID removes duplicates; e.g. three tees on
					' course 12 give a single course entry.
					If Not col.Contains(objTee.CourseID) Then
						col.Add(objTee.CourseID, objTee.CourseID)
						' Add a new course to the list
						Dim objCourse As New GARMEREX.Infrastructure.COM.GHPInterface.GHPCourseInformation
						With objCourse
							.ClubName = objTee.CourseClubName
							.ClubNumber = GHP.Interfaces.TeeInformation.BuildClubNumberDisplay(objTee.AssociationNumber, objTee.ClubNumber)
							.CourseClubID = objTee.CourseClubID
							.CourseID = objTee.CourseID
							.CourseName = objTee.CourseName
							.FullName = GHP.Interfaces.TeeInformation.BuildFullCourseName(.ClubName, .CourseName)
						End With
						objResults.Add(objCourse)
					End If
				Next

				' ToArray with the element type builds a typed array, which is what lets
				' DirectCast to GHPCourseInformation() succeed.
				Return DirectCast(objResults.ToArray(GetType(GARMEREX.Infrastructure.COM.GHPInterface.GHPCourseInformation)), GARMEREX.Infrastructure.COM.GHPInterface.GHPCourseInformation())
			End If
		End If
	End Function

#End Region

End Class
