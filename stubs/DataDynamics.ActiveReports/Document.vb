' Stand-in for DataDynamics ActiveReports (DataDynamics.ActiveReports.Document): the rendered report, its
' pages of positioned text and lines (inches), the page's text read as lines, and drawing a page.
Namespace DataDynamics.ActiveReports.Document

    Public Class Document
        Public ReadOnly Pages As New List(Of Page)

        ''' <summary>Raised by the report whenever Run finishes a page.</summary>
        Public Event PagesChanged As EventHandler

        Friend Sub OnPagesChanged()
            RaiseEvent PagesChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Page
        Public ReadOnly Width As Single
        Public ReadOnly Height As Single
        Public ReadOnly Items As New List(Of PageItem)

        Public Sub New(ByVal sngWidth As Single, ByVal sngHeight As Single)
            Width = sngWidth
            Height = sngHeight
        End Sub

        ''' <summary>The page's text: items at the same y form a line, its cells in x order.</summary>
        Public Function GetLines() As List(Of String())
            Dim colRows As New SortedDictionary(Of Integer, List(Of PageItem))
            For Each objItem As PageItem In Items
                If objItem.IsLine Then Continue For
                Dim nKey As Integer = CInt(Math.Round(objItem.Y * 100))
                If Not colRows.ContainsKey(nKey) Then colRows.Add(nKey, New List(Of PageItem))
                colRows(nKey).Add(objItem)
            Next
            Dim colLines As New List(Of String())
            For Each colRow As List(Of PageItem) In colRows.Values
                colRow.Sort(Function(a, b) a.X.CompareTo(b.X))
                colLines.Add(colRow.ConvertAll(Function(o) o.Text).ToArray())
            Next
            Return colLines
        End Function

        ''' <summary>Draws the page (white, with its border) at 96 pixels per inch times sngZoom, top-left at (0, 0).</summary>
        Public Sub Draw(ByVal g As Graphics, ByVal sngZoom As Single)
            Dim k As Single = 96 * sngZoom
            g.FillRectangle(Brushes.White, 0, 0, Width * k, Height * k)
            g.DrawRectangle(Pens.DimGray, 0, 0, Width * k - 1, Height * k - 1)
            Using objFormat As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)
                For Each objItem As PageItem In Items
                    If objItem.IsLine Then
                        g.DrawLine(Pens.Black, objItem.X * k, objItem.Y * k, (objItem.X + objItem.Width) * k, (objItem.Y + objItem.Height) * k)
                    ElseIf objItem.Text <> "" Then
                        objFormat.Alignment = objItem.Align
                        Using objFont As New Font("Arial", objItem.FontSize * k / 72, If(objItem.Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel)
                            g.DrawString(objItem.Text, objFont, Brushes.Black, New RectangleF(objItem.X * k, objItem.Y * k, objItem.Width * k, objItem.Height * k), objFormat)
                        End Using
                    End If
                Next
            End Using
        End Sub
    End Class

    ''' <summary>A text item or a line (from X, Y by Width, Height) on a page, in inches.</summary>
    Public Class PageItem
        Public IsLine As Boolean
        Public X As Single
        Public Y As Single
        Public Width As Single
        Public Height As Single
        Public Text As String = ""
        Public Align As StringAlignment
        Public Bold As Boolean
        Public FontSize As Single = 10
    End Class

End Namespace
