' Stand-in for DataDynamics ActiveReports (DataDynamics.ActiveReports.Export.*): writes a Document to a file.
' Text, HTML, RTF and XLS (SpreadsheetML 2003) write the pages' text lines (Page.GetLines); PDF places each
' text item and line where it sits on the page (Helvetica); TIFF holds one drawn image per page.
Imports System.Globalization
Imports System.IO
Imports System.Xml
Imports ARDocument = DataDynamics.ActiveReports.Document.Document

Namespace DataDynamics.ActiveReports.Export.Text

    ''' <summary>One line of cells per text line, cells joined by TextDelimiter (quoted when they hold it).</summary>
    Public Class TextExport
        Public TextDelimiter As String = ","
        Public SupressEmptyLines As Boolean = True

        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Using objWriter As New StreamWriter(filePath, False, New System.Text.UTF8Encoding(False))
                For Each objPage As Global.DataDynamics.ActiveReports.Document.Page In document.Pages
                    For Each arCells As String() In objPage.GetLines()
                        If SupressEmptyLines AndAlso String.Join("", arCells).Trim() = "" Then Continue For
                        Dim arOut(arCells.Length - 1) As String
                        For i As Integer = 0 To arCells.Length - 1
                            arOut(i) = arCells(i)
                            If arOut(i).Contains(TextDelimiter) OrElse arOut(i).Contains("""") Then arOut(i) = """" & arOut(i).Replace("""", """""") & """"
                        Next
                        objWriter.WriteLine(String.Join(TextDelimiter, arOut))
                    Next
                Next
            End Using
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Html

    Public Enum HtmlOutputType
        DynamicHtml
    End Enum

    ''' <summary>One table per page, a row per text line.</summary>
    Public Class HtmlExport
        Public OutputType As HtmlOutputType = HtmlOutputType.DynamicHtml
        Public IncludeHtmlHeader As Boolean = True
        Public Title As String = ""

        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Using objWriter As New StreamWriter(filePath, False, New System.Text.UTF8Encoding(False))
                If IncludeHtmlHeader Then objWriter.WriteLine("<!DOCTYPE html>" & vbLf & "<html><head><meta charset=""utf-8""><title>{0}</title></head><body>", Net.WebUtility.HtmlEncode(Title))
                For Each objPage As Global.DataDynamics.ActiveReports.Document.Page In document.Pages
                    objWriter.WriteLine("<table border=""0"" cellspacing=""0"" cellpadding=""3"">")
                    For Each arCells As String() In objPage.GetLines()
                        objWriter.Write("<tr>")
                        For Each szCell As String In arCells
                            objWriter.Write("<td>{0}</td>", Net.WebUtility.HtmlEncode(szCell))
                        Next
                        objWriter.WriteLine("</tr>")
                    Next
                    objWriter.WriteLine("</table><hr>")
                Next
                If IncludeHtmlHeader Then objWriter.WriteLine("</body></html>")
            End Using
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Rtf

    ''' <summary>A paragraph per text line, cells separated by tabs, a page break between pages.</summary>
    Public Class RtfExport
        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Dim sb As New System.Text.StringBuilder("{\rtf1\ansi\deff0{\fonttbl{\f0\fswiss Arial;}}\f0\fs18" & vbCrLf)
            For nPage As Integer = 0 To document.Pages.Count - 1
                If nPage > 0 Then sb.Append("\page" & vbCrLf)
                For Each arCells As String() In document.Pages(nPage).GetLines()
                    For i As Integer = 0 To arCells.Length - 1
                        If i > 0 Then sb.Append("\tab ")
                        For Each ch As Char In arCells(i)
                            Select Case ch
                                Case "\"c, "{"c, "}"c : sb.Append("\"c).Append(ch)
                                Case Else
                                    If AscW(ch) < 128 Then sb.Append(ch) Else sb.Append("\u" & CShort(AscW(ch) - If(AscW(ch) > 32767, 65536, 0)) & "?")
                            End Select
                        Next
                    Next
                    sb.Append("\par" & vbCrLf)
                Next
            Next
            sb.Append("}")
            File.WriteAllText(filePath, sb.ToString(), System.Text.Encoding.ASCII)
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Xls

    ''' <summary>An Excel 2003 XML (SpreadsheetML) workbook: one sheet, a row per text line, whole numbers and decimals as numbers.</summary>
    Public Class XlsExport
        Public AutoRowHeight As Boolean = True

        ''' <summary>
        ''' This stub always writes SpreadsheetML as XML text into the file, whatever the path's
        ''' extension, with every page's lines in one sheet. ActiveReports' XlsExport writes a
        ''' binary Excel workbook instead.
        ''' </summary>
        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Const ns As String = "urn:schemas-microsoft-com:office:spreadsheet"
            Using w As XmlWriter = XmlWriter.Create(filePath)
                w.WriteStartDocument()
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("", "Workbook", ns)
                w.WriteAttributeString("xmlns", "ss", Nothing, ns)
                w.WriteStartElement("", "Worksheet", ns)
                w.WriteAttributeString("ss", "Name", ns, "Report")
                w.WriteStartElement("", "Table", ns)
                For Each objPage As Global.DataDynamics.ActiveReports.Document.Page In document.Pages
                    For Each arCells As String() In objPage.GetLines()
                        w.WriteStartElement("", "Row", ns)
                        w.WriteAttributeString("ss", "AutoFitHeight", ns, If(AutoRowHeight, "1", "0"))
                        For Each szCell As String In arCells
                            w.WriteStartElement("", "Cell", ns)
                            If szCell <> "" Then
                                w.WriteStartElement("", "Data", ns)
                                Dim bNumber As Boolean = System.Text.RegularExpressions.Regex.IsMatch(szCell, "^-?\d+(\.\d+)?$")
                                w.WriteAttributeString("ss", "Type", ns, If(bNumber, "Number", "String"))
                                w.WriteString(szCell)
                                w.WriteEndElement()
                            End If
                            w.WriteEndElement()
                        Next
                        w.WriteEndElement()
                    Next
                Next
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndElement()
                w.WriteEndDocument()
            End Using
        End Sub
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Pdf

    ''' <summary>A PDF 1.4 file: one page per document page, its text in Helvetica at the items' places, and its lines.</summary>
    Public Class PdfExport
        ''' <summary>
        ''' Every text item is set in the PDF's built-in Helvetica or Helvetica-Bold, with no font
        ''' embedded, whatever font the page draws with on screen (Arial in Page.Draw). Centred and
        ''' right-aligned text is placed from an estimated width of 0.52 of the font size per
        ''' character. ActiveReports' PdfExport instead uses the report's own fonts and measures the
        ''' text.
        ''' </summary>
        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Dim colObjects As New List(Of String)
            Dim szKids As New System.Text.StringBuilder
            colObjects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            colObjects.Add("")
            colObjects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            colObjects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica-Bold /Encoding /WinAnsiEncoding >>")
            For Each objPage As Global.DataDynamics.ActiveReports.Document.Page In document.Pages
                Dim sngHeight As Single = objPage.Height * 72
                Dim sb As New System.Text.StringBuilder("0.5 w" & vbLf)
                For Each objItem As Global.DataDynamics.ActiveReports.Document.PageItem In objPage.Items
                    If objItem.IsLine Then
                        sb.AppendFormat("{0} {1} m {2} {3} l S" & vbLf, Num(objItem.X * 72), Num(sngHeight - objItem.Y * 72), Num((objItem.X + objItem.Width) * 72), Num(sngHeight - (objItem.Y + objItem.Height) * 72))
                    ElseIf objItem.Text <> "" Then
                        ' Helvetica averages about half an em per character, which is close enough to centre or right-align.
                        Dim sngX As Single = objItem.X * 72
                        Dim sngSpare As Single = objItem.Width * 72 - objItem.Text.Length * objItem.FontSize * 0.52!
                        If objItem.Align = StringAlignment.Center Then sngX += sngSpare / 2
                        If objItem.Align = StringAlignment.Far Then sngX += sngSpare
                        sb.AppendFormat("BT /{0} {1} Tf {2} {3} Td ({4}) Tj ET" & vbLf, If(objItem.Bold, "F2", "F1"), Num(objItem.FontSize), Num(sngX), Num(sngHeight - objItem.Y * 72 - objItem.FontSize * 0.9!), Escape(objItem.Text))
                    End If
                Next
                szKids.AppendFormat("{0} 0 R ", colObjects.Count + 1)
                colObjects.Add(String.Format("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 {0} {1}] /Resources << /Font << /F1 3 0 R /F2 4 0 R >> >> /Contents {2} 0 R >>", Num(objPage.Width * 72), Num(sngHeight), colObjects.Count + 2))
                colObjects.Add(String.Format("<< /Length {0} >>" & vbLf & "stream" & vbLf & "{1}endstream", sb.Length, sb))
            Next
            colObjects(1) = String.Format("<< /Type /Pages /Kids [{0}] /Count {1} >>", szKids.ToString().Trim(), document.Pages.Count)

            ' Everything written is ASCII, so character counts are byte offsets.
            Dim sbFile As New System.Text.StringBuilder("%PDF-1.4" & vbLf)
            Dim arOffsets(colObjects.Count - 1) As Integer
            For i As Integer = 0 To colObjects.Count - 1
                arOffsets(i) = sbFile.Length
                sbFile.AppendFormat("{0} 0 obj" & vbLf & "{1}" & vbLf & "endobj" & vbLf, i + 1, colObjects(i))
            Next
            Dim nXref As Integer = sbFile.Length
            sbFile.AppendFormat("xref" & vbLf & "0 {0}" & vbLf & "0000000000 65535 f " & vbLf, colObjects.Count + 1)
            For Each nOffset As Integer In arOffsets
                sbFile.Append(nOffset.ToString("0000000000") & " 00000 n " & vbLf)
            Next
            sbFile.AppendFormat("trailer" & vbLf & "<< /Size {0} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & "{1}" & vbLf & "%%EOF" & vbLf, colObjects.Count + 1, nXref)
            File.WriteAllText(filePath, sbFile.ToString(), System.Text.Encoding.ASCII)
        End Sub

        Private Shared Function Num(ByVal sng As Single) As String
            Return sng.ToString("0.##", CultureInfo.InvariantCulture)
        End Function

        ' A PDF string literal: ( ) \ escaped, Latin-1 characters as octal codes, others as "?".
        Private Shared Function Escape(ByVal sz As String) As String
            Dim sb As New System.Text.StringBuilder
            For Each ch As Char In sz
                If ch = "("c OrElse ch = ")"c OrElse ch = "\"c Then
                    sb.Append("\"c).Append(ch)
                ElseIf AscW(ch) >= 32 AndAlso AscW(ch) < 127 Then
                    sb.Append(ch)
                ElseIf AscW(ch) >= 160 AndAlso AscW(ch) < 256 Then
                    sb.Append("\" & Convert.ToString(AscW(ch), 8))
                Else
                    sb.Append("?"c)
                End If
            Next
            Return sb.ToString()
        End Function
    End Class

End Namespace

Namespace DataDynamics.ActiveReports.Export.Tiff

    ''' <summary>
    ''' A multi-page TIFF (baseline, 8-bit grey, PackBits), each page drawn as the viewer draws it at 96 dpi.
    ''' Written here because Mono's GDI+ cannot add frames to a TIFF.
    ''' </summary>
    Public Class TiffExport
        Public Sub Export(ByVal document As ARDocument, ByVal filePath As String)
            Using w As New BinaryWriter(File.Create(filePath))
                w.Write(New Byte() {&H49, &H49, 42, 0})
                Dim nLink As Long = w.BaseStream.Position
                w.Write(0)
                For Each objPage As Global.DataDynamics.ActiveReports.Document.Page In document.Pages
                    Dim nWidth As Integer = CInt(objPage.Width * 96)
                    Dim nHeight As Integer = CInt(objPage.Height * 96)
                    Dim nData As Long = w.BaseStream.Position
                    Using objImage As New Bitmap(nWidth, nHeight, Imaging.PixelFormat.Format32bppArgb)
                        Using g As Graphics = Graphics.FromImage(objImage)
                            g.Clear(Color.White)
                            objPage.Draw(g, 1)
                        End Using
                        Dim objBits As Imaging.BitmapData = objImage.LockBits(New Rectangle(0, 0, nWidth, nHeight), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
                        Dim arPixels(objBits.Stride * nHeight - 1) As Byte
                        Runtime.InteropServices.Marshal.Copy(objBits.Scan0, arPixels, 0, arPixels.Length)
                        objImage.UnlockBits(objBits)
                        Dim arRow(nWidth - 1) As Byte
                        For y As Integer = 0 To nHeight - 1
                            For x As Integer = 0 To nWidth - 1
                                Dim n As Integer = y * objBits.Stride + x * 4
                                arRow(x) = CByte((arPixels(n + 2) * 299 + arPixels(n + 1) * 587 + arPixels(n) * 114) \ 1000)
                            Next
                            PackRow(arRow, w)
                        Next
                    End Using
                    Dim nBytes As Long = w.BaseStream.Position - nData
                    If (w.BaseStream.Position And 1) = 1 Then w.Write(CByte(0))
                    Dim nIfd As Long = w.BaseStream.Position
                    w.Seek(CInt(nLink), SeekOrigin.Begin)
                    w.Write(CInt(nIfd))
                    w.Seek(0, SeekOrigin.End)
                    w.Write(CShort(12))
                    Entry(w, 256, 4, nWidth)            ' ImageWidth
                    Entry(w, 257, 4, nHeight)           ' ImageLength
                    Entry(w, 258, 3, 8)                 ' BitsPerSample
                    Entry(w, 259, 3, 32773)             ' Compression: PackBits
                    Entry(w, 262, 3, 1)                 ' PhotometricInterpretation: black is zero
                    Entry(w, 273, 4, CInt(nData))       ' StripOffsets
                    Entry(w, 277, 3, 1)                 ' SamplesPerPixel
                    Entry(w, 278, 4, nHeight)           ' RowsPerStrip
                    Entry(w, 279, 4, CInt(nBytes))      ' StripByteCounts
                    Entry(w, 282, 5, CInt(nIfd + 150)) ' XResolution, the rational after this IFD
                    Entry(w, 283, 5, CInt(nIfd + 150)) ' YResolution
                    Entry(w, 296, 3, 2)                 ' ResolutionUnit: inch
                    nLink = w.BaseStream.Position
                    w.Write(0)
                    w.Write(96)
                    w.Write(1)
                Next
            End Using
        End Sub

        Private Shared Sub Entry(ByVal w As BinaryWriter, ByVal nTag As Integer, ByVal nType As Integer, ByVal nValue As Integer)
            w.Write(CUShort(nTag))
            w.Write(CUShort(nType))
            w.Write(1)
            If nType = 3 Then
                w.Write(CUShort(nValue))
                w.Write(CUShort(0))
            Else
                w.Write(nValue)
            End If
        End Sub

        ' PackBits: a run of 2 to 128 equal bytes as (1 - count, byte), other bytes as (count - 1, bytes).
        Private Shared Sub PackRow(ByVal arRow() As Byte, ByVal w As BinaryWriter)
            Dim i As Integer = 0
            While i < arRow.Length
                Dim j As Integer = i + 1
                While j < arRow.Length AndAlso j - i < 128 AndAlso arRow(j) = arRow(i)
                    j += 1
                End While
                If j - i >= 2 Then
                    w.Write(CByte(257 - (j - i)))
                    w.Write(arRow(i))
                Else
                    j = i
                    While j < arRow.Length AndAlso j - i < 128 AndAlso Not (j + 1 < arRow.Length AndAlso arRow(j) = arRow(j + 1))
                        j += 1
                    End While
                    w.Write(CByte(j - i - 1))
                    w.Write(arRow, i, j - i)
                End If
                i = j
            End While
        End Sub
    End Class

End Namespace
