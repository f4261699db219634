' Stand-in for the maker's shared library GARMEREX.Infrastructure, namespace Utilities: the base form with
' its bottom button panel, Forms (modal dialogs, control lists), Drawing.CropOrResize and the General module.
Imports System.ComponentModel
Imports System.Reflection

Namespace GARMEREX.Infrastructure.Utilities

    ''' <summary>A form with a button panel docked at the bottom holding OK and Cancel, laid out centred.</summary>
    Public Class frmTemplateButtonsOnBottom
        Inherits Form

        Protected WithEvents pnlButtons As Panel
        Protected WithEvents cmdOK As Button
        Protected WithEvents cmdCancel As Button

        Public Sub New()
            pnlButtons = New Panel
            cmdOK = New Button
            cmdCancel = New Button
            pnlButtons.SuspendLayout()
            SuspendLayout()
            cmdOK.Text = "OK"
            cmdOK.Size = New Size(65, 25)
            cmdOK.TabIndex = 0
            cmdCancel.Text = "Cancel"
            cmdCancel.Size = New Size(65, 25)
            cmdCancel.TabIndex = 1
            pnlButtons.Controls.Add(cmdOK)
            pnlButtons.Controls.Add(cmdCancel)
            pnlButtons.Dock = DockStyle.Bottom
            pnlButtons.Height = 36
            Controls.Add(pnlButtons)
            pnlButtons.ResumeLayout(False)
            ResumeLayout(False)
            AddHandler Resize, AddressOf FormSizeChanged
            AddHandler VisibleChanged, AddressOf FormSizeChanged
        End Sub

        ' Mono sizes a titled form without a control box as if it had no caption, then gives it one,
        ' so the client area would lose the caption's height: keep the designed client height.
        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            Dim nHeight As Integer = ClientSize.Height
            MyBase.OnHandleCreated(e)
            ClientSize = New Size(ClientSize.Width, nHeight)
        End Sub

        ''' <summary>
        ''' Windows raises HelpRequested on F1; Mono does not, so the base form does it here.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData <> Keys.F1 Then Return MyBase.ProcessCmdKey(msg, keyData)
            OnHelpRequested(New HelpEventArgs(Control.MousePosition))
            Return True
        End Function

        ''' <summary>
        ''' Lays the visible buttons of pnlButtons out left to right by TabIndex, 8 px apart at y = 4,
        ''' the row centred. Runs only once the panel is shown (Visible is False before that).
        ''' </summary>
        Protected Sub FormSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
            If pnlButtons Is Nothing OrElse Not pnlButtons.Visible Then Return
            Dim aButtons As New List(Of Control)
            Dim nWidth As Integer
            For Each ctl As Control In pnlButtons.Controls
                If TypeOf ctl Is Button AndAlso ctl.Visible Then
                    aButtons.Add(ctl)
                    nWidth += ctl.Width
                End If
            Next
            If aButtons.Count = 0 Then Return
            aButtons = aButtons.OrderBy(Function(c) c.TabIndex).ToList()
            Dim x As Integer = (pnlButtons.Width - nWidth - 8 * (aButtons.Count - 1)) \ 2 + 3
            For Each ctl As Control In aButtons
                ctl.Location = New Point(x, 4)
                x += ctl.Width + 8
            Next
        End Sub

    End Class

    Public NotInheritable Class Forms

        Private Sub New()
        End Sub

        ''' <summary>Shows frm modally (owned by owner when given) and returns its DialogResult; disposes it when bDispose.</summary>
        Public Shared Function SetupModalDialog(ByVal frm As Form, ByVal bDispose As Boolean, ByVal owner As IWin32Window) As DialogResult
            Try
                If owner Is Nothing Then Return frm.ShowDialog()
                Return frm.ShowDialog(owner)
            Finally
                If bDispose Then frm.Dispose()
            End Try
        End Function

        ''' <summary>All descendants of a control, recursively, without the control itself.</summary>
        Public Class GARMEREXControlList
            Inherits List(Of Control)

            Public Sub New(ByVal ctlRoot As Control)
                AddChildren(ctlRoot)
            End Sub

            Private Sub AddChildren(ByVal ctlParent As Control)
                For Each ctl As Control In ctlParent.Controls
                    Add(ctl)
                    AddChildren(ctl)
                Next
            End Sub
        End Class

    End Class

    Public NotInheritable Class Drawing

        Private Sub New()
        End Sub

        ''' <summary>A new image of region (x, y, w, h) of img scaled to nNewWidth x nNewHeight; parts outside img stay transparent.</summary>
        Public Shared Function CropOrResize(ByVal img As Image, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal nNewWidth As Integer, ByVal nNewHeight As Integer) As Image
            Dim bmp As New Bitmap(nNewWidth, nNewHeight)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.DrawImage(img, New Rectangle(0, 0, nNewWidth, nNewHeight), New Rectangle(x, y, w, h), GraphicsUnit.Pixel)
            End Using
            Return bmp
        End Function

    End Class

    Public Module General

        Public Function StringEmpty(ByVal sz As String) As Boolean
            Return String.IsNullOrEmpty(sz)
        End Function

        ''' <summary>Rounds to nDecimals places, halves away from zero.</summary>
        Public Function RoundUpValue(ByVal dValue As Decimal, ByVal nDecimals As Integer) As Decimal
            Return Math.Round(dValue, nDecimals, MidpointRounding.AwayFromZero)
        End Function

        Public Function RoundUpValue(ByVal dValue As Double, ByVal nDecimals As Integer) As Double
            Return Math.Round(dValue, nDecimals, MidpointRounding.AwayFromZero)
        End Function

        ''' <summary>Course handicap = index x slope / 113, rounded half away from zero.</summary>
        Public Function CourseHandicapCalculate(ByVal dIndex As Decimal, ByVal nSlope As Integer) As Integer
            Return CInt(Math.Round(dIndex * nSlope / 113D, MidpointRounding.AwayFromZero))
        End Function

        ''' <summary>A plus handicap (negative value) shows as "+n".</summary>
        Public Function CourseHandicapFormat(ByVal nCH As Integer) As String
            If nCH < 0 Then Return "+" & (-nCH).ToString()
            Return nCH.ToString()
        End Function

        ''' <summary>The DescriptionAttribute text of the enum member, else its name.</summary>
        Public Function EnumeratedTypeGetDescription(ByVal objValue As [Enum]) As String
            Dim fi As FieldInfo = objValue.GetType().GetField(objValue.ToString())
            If fi Is Nothing Then Return objValue.ToString()
            Return FieldDescription(fi)
        End Function

        Friend Function FieldDescription(ByVal fi As FieldInfo) As String
            Dim attr As DescriptionAttribute = CType(Attribute.GetCustomAttribute(fi, GetType(DescriptionAttribute)), DescriptionAttribute)
            If attr Is Nothing Then Return fi.Name
            Return attr.Description
        End Function

    End Module

End Namespace
