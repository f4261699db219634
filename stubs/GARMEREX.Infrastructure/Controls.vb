' Stand-in for the maker's shared library GARMEREX.Infrastructure, namespace Controls: the text boxes,
' the combo box and the list box whose items carry a display Text and a Key.
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace GARMEREX.Infrastructure.Controls

    ''' <summary>A plain TextBox; AllowSelectAll selects the whole text when it gets the focus.</summary>
    Public Class GARMEREXTextbox
        Inherits TextBox

        Private m_szLastGood As String = ""

        Public Property AllowSelectAll As Boolean

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            If AllowSelectAll Then SelectAll()
        End Sub

        ''' <summary>The pattern the whole Text must match; Nothing means any text.</summary>
        Protected Overridable Function TextPattern() As String
            Return Nothing
        End Function

        ''' <summary>True when the typed key may go into the text (control keys always do).</summary>
        Protected Overridable Function KeyAllowed(ByVal c As Char) As Boolean
            Return True
        End Function

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Char.IsControl(e.KeyChar) AndAlso Not KeyAllowed(e.KeyChar) Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ' Text that does not fit (pasted or set in code) is put back to the last text that did,
        ' so TextChanged handlers only ever see fitting text.
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Dim szPattern As String = TextPattern()
            If szPattern IsNot Nothing AndAlso Not Regex.IsMatch(Text, szPattern) Then
                Text = m_szLastGood
                Return
            End If
            m_szLastGood = Text
            MyBase.OnTextChanged(e)
        End Sub

    End Class

    ''' <summary>Numeric entry: Text is always "" or digits, with '.' when AllowDecimal and a leading '-' when AllowNegative.</summary>
    Public Class GARMEREXTextboxNumeric
        Inherits GARMEREXTextbox

        Public Property AllowDecimal As Boolean
        Public Property AllowNegative As Boolean
        ''' <summary>Display format; the callers only ever set Nothing (the raw digits), so it is only kept.</summary>
        Public Property Format As String

        Protected Overrides Function KeyAllowed(ByVal c As Char) As Boolean
            Return Char.IsDigit(c) OrElse (c = "."c AndAlso AllowDecimal) OrElse (c = "-"c AndAlso AllowNegative)
        End Function

        Protected Overrides Function TextPattern() As String
            Return "^" & If(AllowNegative, "-?", "") & "[0-9]*" & If(AllowDecimal, "(\.[0-9]*)?", "") & "$"
        End Function

    End Class

    ''' <summary>Course handicap entry: digits with an optional leading '+'; a plus handicap comes back as a negative Value.</summary>
    Public Class GARMEREXTextboxHI
        Inherits GARMEREXTextbox

        Public ReadOnly Property Value As Integer
            Get
                If Text.Length = 0 OrElse Text = "+" Then Return 0
                If Text.StartsWith("+") Then Return -Integer.Parse(Text.Substring(1))
                Return Integer.Parse(Text)
            End Get
        End Property

        Protected Overrides Function KeyAllowed(ByVal c As Char) As Boolean
            Return Char.IsDigit(c) OrElse c = "+"c
        End Function

        Protected Overrides Function TextPattern() As String
            Return "^\+?[0-9]*$"
        End Function

    End Class

    ''' <summary>An item of GARMEREXComboBox and GARMEREXListbox.</summary>
    Public Class GARMEREXListItem
        Public ReadOnly Property Text As String
        Public ReadOnly Property Key As String

        Public Sub New(ByVal szText As String, ByVal szKey As String)
            Text = szText
            Key = szKey
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>What GARMEREXComboBox and GARMEREXListbox share, working on their Items.</summary>
    Friend Module ListFunctions

        Friend Function FindIndex(ByVal items As IList, ByVal szKey As String) As Integer
            If szKey Is Nothing Then Return -1
            For i As Integer = 0 To items.Count - 1
                If KeyOf(items(i)) = szKey Then Return i
            Next
            Return -1
        End Function

        Friend Function KeyOf(ByVal item As Object) As String
            Dim li As GARMEREXListItem = TryCast(item, GARMEREXListItem)
            Return If(li Is Nothing, Nothing, li.Key)
        End Function

    End Module

    ''' <summary>A ComboBox of GARMEREXListItem; Value is the Key of the selected item.</summary>
    Public Class GARMEREXComboBox
        Inherits ComboBox

        Private m_bAutoComplete As Boolean

        ''' <summary>When True the drop-down is widened to the longest item text.</summary>
        Public Property DropdownWidthAuto As Boolean

        Public Sub AddItem(ByVal szText As String, ByVal szKey As String)
            Items.Add(New GARMEREXListItem(szText, szKey))
        End Sub

        Public Function FindItem(ByVal szKey As String) As Object
            Dim n As Integer = FindIndex(Items, szKey)
            Return If(n < 0, Nothing, Items(n))
        End Function

        ''' <summary>Lists the enum's members (text: the Description when bUseDescription, else the name; key: the name) and selects the first.</summary>
        Public Sub LoadFromEnum(ByVal t As Type, ByVal bUseDescription As Boolean)
            ' The members in declaration order (GetFields keeps it; [Enum].GetNames sorts by value).
            Items.Clear()
            For Each fi As FieldInfo In t.GetFields(BindingFlags.Public Or BindingFlags.Static)
                Items.Add(New GARMEREXListItem(If(bUseDescription, Utilities.General.FieldDescription(fi), fi.Name), fi.Name))
            Next
            If Items.Count > 0 Then SelectedIndex = 0
        End Sub

        ''' <summary>The Key of the selected item (Nothing when none); setting selects the item with that Key.</summary>
        Public Property Value As String
            Get
                Return KeyOf(SelectedItem)
            End Get
            Set(ByVal value As String)
                SelectedIndex = FindIndex(Items, value)
            End Set
        End Property

        Public Property AutoComplete As Boolean
            Get
                Return m_bAutoComplete
            End Get
            Set(ByVal value As Boolean)
                m_bAutoComplete = value
                AutoCompleteMode = If(value, AutoCompleteMode.SuggestAppend, AutoCompleteMode.None)
                If value Then AutoCompleteSource = AutoCompleteSource.ListItems
            End Set
        End Property

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            If DropdownWidthAuto Then
                Dim nWidth As Integer = Width
                For Each item As Object In Items
                    nWidth = Math.Max(nWidth, TextRenderer.MeasureText(GetItemText(item), Font).Width + SystemInformation.VerticalScrollBarWidth + 4)
                Next
                DropDownWidth = nWidth
            End If
            MyBase.OnDropDown(e)
        End Sub

    End Class

    ''' <summary>A ListBox of GARMEREXListItem; Value is the Key of the selected item.</summary>
    Public Class GARMEREXListbox
        Inherits ListBox

        ''' <summary>Set by the designer only (""); kept as given.</summary>
        Public Property InClause As String = ""

        Public Sub AddItem(ByVal szText As String, ByVal szKey As String)
            Items.Add(New GARMEREXListItem(szText, szKey))
        End Sub

        Public Property Value As String
            Get
                Return KeyOf(SelectedItem)
            End Get
            Set(ByVal value As String)
                SelectedIndex = FindIndex(Items, value)
            End Set
        End Property

    End Class

End Namespace
