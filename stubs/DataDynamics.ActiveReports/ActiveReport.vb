' Stand-in for DataDynamics ActiveReports (DataDynamics.ActiveReports): the report engine. A report loads
' its layout from an embedded .rpx (plain XML, see LoadLayout), pulls its rows through FetchData and Run
' lays the sections out into the pages of its Document (letter paper, units in inches).
Imports System.Globalization
Imports System.Xml

Namespace DataDynamics.ActiveReports

    Public Class ActiveReport
        Implements IDisposable

        ''' <summary>Passed to FetchData: the handler fills Fields and sets EOF = False for a row, or leaves EOF True at the end.</summary>
        Public Class FetchEventArgs
            Inherits EventArgs
            Public EOF As Boolean = True
        End Class

        Public Delegate Sub FetchEventHandler(ByVal sender As Object, ByVal eArgs As FetchEventArgs)

        Public Event DataInitialize As EventHandler
        Public Event FetchData As FetchEventHandler

        Friend Const PaperWidth As Single = 8.5!
        Friend Const PaperHeight As Single = 11.0!

        Public ReadOnly Sections As New SectionCollection
        Public ReadOnly Fields As New FieldCollection
        Public ReadOnly PageSettings As New PageSettings
        Public ReadOnly Document As New Global.DataDynamics.ActiveReports.Document.Document

        ' Layout state while Run fills the pages (inches from the paper's top edge).
        Private m_objPage As Global.DataDynamics.ActiveReports.Document.Page
        Private m_sngY As Single            ' next free y in the current column
        Private m_sngMaxY As Single         ' lowest y used by any detail column
        Private m_sngFlowTop As Single      ' where detail columns start on this page
        Private m_sngPageTop As Single      ' first y below the page header
        Private m_nCol As Integer

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Reads the layout from a manifest resource of objType's assembly:
        ''' &lt;Report&gt;&lt;Section Type="PageHeader|GroupHeader|Detail|GroupFooter|PageFooter" Name=".." Height=".."
        ''' [DataField=".." Repeat="True" ColumnLayout="True"]&gt; holding Label, TextBox (Text, DataField) and Line
        ''' (X1, Y1, X2, Y2) elements; text controls have Left, Top, Width, Height, Align, Bold, Size.
        ''' </summary>
        Public Sub LoadLayout(ByVal objType As Type, ByVal szResourceName As String)
            Dim objXml As New XmlDocument
            Using objStream As IO.Stream = objType.Assembly.GetManifestResourceStream(szResourceName)
                If objStream Is Nothing Then Throw New ArgumentException("Report layout not found: " & szResourceName)
                objXml.Load(objStream)
            End Using

            Sections.Clear()
            For Each xSection As XmlElement In objXml.DocumentElement.SelectNodes("Section")
                Dim objSection As Section
                Select Case xSection.GetAttribute("Type")
                    Case "PageHeader" : objSection = New PageHeader
                    Case "GroupHeader"
                        Dim objGroup As New GroupHeader
                        objGroup.DataField = xSection.GetAttribute("DataField")
                        objGroup.RepeatOnPage = (xSection.GetAttribute("Repeat") = "True")
                        objGroup.ColumnLayout = (xSection.GetAttribute("ColumnLayout") = "True")
                        objSection = objGroup
                    Case "Detail" : objSection = New Detail
                    Case "GroupFooter" : objSection = New GroupFooter
                    Case "PageFooter" : objSection = New PageFooter
                    Case Else : Throw New FormatException("Unknown section type in " & szResourceName & ": " & xSection.GetAttribute("Type"))
                End Select
                objSection.Name = xSection.GetAttribute("Name")
                objSection.Height = ReadSingle(xSection, "Height")
                For Each xControl As XmlElement In xSection.SelectNodes("*")
                    Dim objControl As ARControl
                    Select Case xControl.Name
                        Case "Label" : objControl = New Label
                        Case "TextBox" : objControl = New TextBox
                        Case "Line" : objControl = New Line
                        Case Else : Throw New FormatException("Unknown report control in " & szResourceName & ": " & xControl.Name)
                    End Select
                    objControl.Load(xControl)
                    objSection.Controls.Add(objControl)
                Next
                Sections.Add(objSection)
            Next
        End Sub

        Friend Shared Function ReadSingle(ByVal x As XmlElement, ByVal szName As String) As Single
            Dim sz As String = x.GetAttribute(szName)
            If sz = "" Then Return 0
            Return Single.Parse(sz, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Raises DataInitialize, then FetchData until a call leaves EOF True (that call's row is not printed).
        ''' Group headers print before the first row and again when their DataField's value changes; rows fill
        ''' Detail.ColumnCount columns down the page, then a new page. Document gets the pages as they finish.
        ''' </summary>
        Public Sub Run(Optional ByVal syncDocument As Boolean = False)
            Dim colHeaders As New List(Of GroupHeader)
            Dim colFooters As New List(Of GroupFooter)
            For Each objSection As Section In Sections
                If TypeOf objSection Is GroupHeader Then colHeaders.Add(CType(objSection, GroupHeader))
                If TypeOf objSection Is GroupFooter Then colFooters.Insert(0, CType(objSection, GroupFooter))
            Next
            Dim arLast(colHeaders.Count) As Object

            Document.Pages.Clear()
            m_objPage = Nothing
            Dim bStarted As Boolean = False
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            NewPage()

            Do
                Dim eArgs As New FetchEventArgs
                RaiseEvent FetchData(Me, eArgs)
                If eArgs.EOF Then Exit Do

                ' The outermost group whose value changed prints again, with every group inside it.
                Dim nLevel As Integer = colHeaders.Count
                For i As Integer = colHeaders.Count - 1 To 0 Step -1
                    Dim objValue As Object = FieldValue(colHeaders(i).DataField)
                    If Not bStarted OrElse Not Object.Equals(objValue, arLast(i)) Then nLevel = i
                    arLast(i) = objValue
                Next
                If bStarted Then
                    For i As Integer = colHeaders.Count - 1 To nLevel Step -1
                        If i < colFooters.Count Then PrintBand(colFooters(i), False)
                    Next
                End If
                For i As Integer = nLevel To colHeaders.Count - 1
                    PrintBand(colHeaders(i), False)
                Next
                bStarted = True
                PrintBand(FindSection(Of Detail)(), True)
            Loop

            If bStarted Then
                For i As Integer = colHeaders.Count - 1 To 0 Step -1
                    If i < colFooters.Count Then PrintBand(colFooters(i), False)
                Next
            End If
            FinishPage()
        End Sub

        Private Function FindSection(Of T As Section)() As T
            For Each objSection As Section In Sections
                If TypeOf objSection Is T Then Return CType(objSection, T)
            Next
            Return Nothing
        End Function

        Private Function FieldValue(ByVal szField As String) As Object
            If String.IsNullOrEmpty(szField) OrElse Not Fields.Contains(szField) Then Return Nothing
            Return Fields(szField).Value
        End Function

        Private Function ColumnCount() As Integer
            Dim objDetail As Detail = FindSection(Of Detail)()
            If objDetail Is Nothing Then Return 1
            Return Math.Max(1, objDetail.ColumnCount)
        End Function

        Private Sub NewPage()
            FinishPage()
            m_objPage = New Global.DataDynamics.ActiveReports.Document.Page(PaperWidth, PaperHeight)
            Document.Pages.Add(m_objPage)
            m_sngY = PageSettings.Margins.Top
            Dim objHeader As PageHeader = FindSection(Of PageHeader)()
            If objHeader IsNot Nothing Then
                Place(objHeader, m_sngY, 0, PaperWidth)
                m_sngY += objHeader.Height
            End If
            m_sngPageTop = m_sngY
            m_sngMaxY = m_sngY
            m_sngFlowTop = m_sngY
            m_nCol = 0
        End Sub

        Private Sub FinishPage()
            If m_objPage Is Nothing Then Return
            Dim objFooter As PageFooter = FindSection(Of PageFooter)()
            If objFooter IsNot Nothing Then Place(objFooter, PaperHeight - PageSettings.Margins.Bottom - objFooter.Height, 0, PaperWidth)
            m_objPage = Nothing
            Document.OnPagesChanged()
        End Sub

        Private Function Bottom() As Single
            Dim objFooter As PageFooter = FindSection(Of PageFooter)()
            Return PaperHeight - PageSettings.Margins.Bottom - If(objFooter Is Nothing, 0, objFooter.Height)
        End Function

        ' Detail rows flow down the current column, then the next column, then a new page; other bands
        ' start below everything printed so far and span the page (or repeat per column with ColumnLayout).
        Private Sub PrintBand(ByVal objSection As Section, ByVal bFlow As Boolean)
            If objSection Is Nothing OrElse objSection.Height <= 0 Then Return
            Dim nCols As Integer = ColumnCount()
            Dim sngColWidth As Single = (PaperWidth - PageSettings.Margins.Left - PageSettings.Margins.Right) / nCols
            If bFlow Then
                If m_sngY + objSection.Height > Bottom() Then
                    If m_nCol < nCols - 1 Then
                        m_nCol += 1
                        m_sngY = m_sngFlowTop
                    Else
                        NewPage()
                        RepeatHeaders()
                    End If
                End If
                Place(objSection, m_sngY, m_nCol * sngColWidth, If(nCols > 1, sngColWidth, PaperWidth))
                m_sngY += objSection.Height
                m_sngMaxY = Math.Max(m_sngMaxY, m_sngY)
            Else
                m_sngY = m_sngMaxY
                If m_sngY + objSection.Height > Bottom() AndAlso m_sngY > m_sngPageTop Then NewPage()
                Dim bColumns As Boolean = nCols > 1 AndAlso TypeOf objSection Is GroupHeader AndAlso CType(objSection, GroupHeader).ColumnLayout
                For i As Integer = 0 To If(bColumns, nCols - 1, 0)
                    Place(objSection, m_sngY, i * sngColWidth, If(bColumns, sngColWidth, PaperWidth))
                Next
                m_sngY += objSection.Height
                m_sngMaxY = m_sngY
                m_sngFlowTop = m_sngY
                m_nCol = 0
            End If
        End Sub

        Private Sub RepeatHeaders()
            For Each objSection As Section In Sections
                If TypeOf objSection Is GroupHeader AndAlso CType(objSection, GroupHeader).RepeatOnPage Then PrintBand(objSection, False)
            Next
        End Sub

        ' Puts the section's visible controls on the page at y, shifted right by sngOffset; controls that
        ' start beyond sngLimit (a column's width) are left out and lines are cut at it.
        Private Sub Place(ByVal objSection As Section, ByVal sngY As Single, ByVal sngOffset As Single, ByVal sngLimit As Single)
            Dim sngX As Single = PageSettings.Margins.Left + sngOffset
            For Each objControl As ARControl In objSection.Controls
                If Not objControl.Visible OrElse objControl.Left >= sngLimit Then Continue For
                Dim objItem As New Global.DataDynamics.ActiveReports.Document.PageItem
                objItem.X = sngX + objControl.Left
                objItem.Y = sngY + objControl.Top
                objItem.Height = objControl.Height
                If TypeOf objControl Is Line Then
                    objItem.IsLine = True
                    objItem.Width = Math.Min(CType(objControl, Line).X2, sngLimit) - objControl.Left
                Else
                    Dim objText As TextControl = CType(objControl, TextControl)
                    objItem.Width = objControl.Width
                    objItem.Text = objText.Text
                    If TypeOf objControl Is TextBox AndAlso CType(objControl, TextBox).DataField <> "" Then
                        Dim objValue As Object = FieldValue(CType(objControl, TextBox).DataField)
                        objItem.Text = If(objValue Is Nothing OrElse IsDBNull(objValue), "", Convert.ToString(objValue))
                    End If
                    objItem.Align = objText.Alignment
                    objItem.Bold = objText.Bold
                    objItem.FontSize = objText.FontSize
                End If
                m_objPage.Items.Add(objItem)
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Document.Pages.Clear()
            Fields.Clear()
        End Sub
    End Class

    Public Class Section
        Public Name As String
        Public Height As Single
        ''' <summary>The section's controls in layout order.</summary>
        Public ReadOnly Controls As New List(Of ARControl)
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
        ''' <summary>The header prints again when this field's value changes.</summary>
        Public DataField As String = ""
        ''' <summary>Printed again at the top of each page that continues the group.</summary>
        Public RepeatOnPage As Boolean
        ''' <summary>With several detail columns, the header is printed above each column.</summary>
        Public ColumnLayout As Boolean
    End Class

    Public Class Detail
        Inherits Section
        Public ColumnCount As Integer = 1
    End Class

    Public Class GroupFooter
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class SectionCollection
        Inherits System.Collections.ObjectModel.Collection(Of Section)

        Default Public Overloads ReadOnly Property Item(ByVal szName As String) As Section
            Get
                For Each objSection As Section In Me
                    If String.Equals(objSection.Name, szName, StringComparison.OrdinalIgnoreCase) Then Return objSection
                Next
                Throw New ArgumentException("No section named " & szName)
            End Get
        End Property
    End Class

    ''' <summary>A report control: position and size in inches within its section.</summary>
    Public MustInherit Class ARControl
        Public Name As String
        Public Left As Single
        Public Top As Single
        Public Width As Single
        Public Height As Single
        Public Visible As Boolean = True

        Friend Overridable Sub Load(ByVal x As XmlElement)
            Name = x.GetAttribute("Name")
            Left = ActiveReport.ReadSingle(x, "Left")
            Top = ActiveReport.ReadSingle(x, "Top")
            Width = ActiveReport.ReadSingle(x, "Width")
            Height = ActiveReport.ReadSingle(x, "Height")
        End Sub
    End Class

    Public MustInherit Class TextControl
        Inherits ARControl
        Public Text As String = ""
        Public Alignment As StringAlignment = StringAlignment.Near
        Public Bold As Boolean
        Public FontSize As Single = 10

        Friend Overrides Sub Load(ByVal x As XmlElement)
            MyBase.Load(x)
            Text = x.GetAttribute("Text")
            Select Case x.GetAttribute("Align")
                Case "Center" : Alignment = StringAlignment.Center
                Case "Right" : Alignment = StringAlignment.Far
            End Select
            Bold = (x.GetAttribute("Bold") = "True")
            If x.HasAttribute("Size") Then FontSize = ActiveReport.ReadSingle(x, "Size")
        End Sub
    End Class

    Public Class Label
        Inherits TextControl
    End Class

    ''' <summary>Shows its field's value when DataField is set, else its Text.</summary>
    Public Class TextBox
        Inherits TextControl
        Public DataField As String = ""

        Friend Overrides Sub Load(ByVal x As XmlElement)
            MyBase.Load(x)
            DataField = x.GetAttribute("DataField")
        End Sub
    End Class

    Public Class Line
        Inherits ARControl
        Public X2 As Single
        Public Y2 As Single

        Friend Overrides Sub Load(ByVal x As XmlElement)
            Name = x.GetAttribute("Name")
            Left = ActiveReport.ReadSingle(x, "X1")
            Top = ActiveReport.ReadSingle(x, "Y1")
            X2 = ActiveReport.ReadSingle(x, "X2")
            Y2 = ActiveReport.ReadSingle(x, "Y2")
            Height = Y2 - Top
        End Sub
    End Class

    Public Class Field
        Public ReadOnly Name As String
        Public Value As Object

        Friend Sub New(ByVal szName As String)
            Name = szName
        End Sub
    End Class

    Public Class FieldCollection
        Private ReadOnly m_colFields As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)

        Public Function Add(ByVal szName As String) As Field
            If Not m_colFields.ContainsKey(szName) Then m_colFields.Add(szName, New Field(szName))
            Return m_colFields(szName)
        End Function

        Default Public ReadOnly Property Item(ByVal szName As String) As Field
            Get
                Return m_colFields(szName)
            End Get
        End Property

        Public Function Contains(ByVal szName As String) As Boolean
            Return m_colFields.ContainsKey(szName)
        End Function

        Public Sub Clear()
            m_colFields.Clear()
        End Sub
    End Class

    Public Class PageSettings
        Public ReadOnly Margins As New Margins
    End Class

    ''' <summary>Page margins in inches.</summary>
    Public Class Margins
        Public Left As Single = 1
        Public Right As Single = 1
        Public Top As Single = 1
        Public Bottom As Single = 1
    End Class

End Namespace
