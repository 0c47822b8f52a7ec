' Stand-in for the file work of Microsoft Word, Excel and PowerPoint, written for this project: the
' shared part of WordApplication, ExcelApplication and PowerPointApplication. It reads the text of a
' document (HTML and XML tags dropped, RTF control words and groups dropped, the XML parts of
' .docx/.xlsx/.pptx/.odt packages, plain text and .csv as they are) and writes that text as a small
' PDF (Helvetica, wrapped lines, as many pages as the text needs), a minimal RTF, a minimal HTML
' page or a plain text file.
Imports System.IO
Imports System.IO.Compression
Imports System.Text
Imports System.Text.RegularExpressions

Namespace OfficeStandIns

    ''' <summary>
    ''' How a document's text is written: the callers map their format numbers onto these.
    ''' </summary>
    Friend Enum enOutputKind
        PDF
        RTF
        HTML
        PlainText
    End Enum

    Friend Module mOfficeFiles

        ''' <summary>Characters 128 to 159 of code page 1252; the rest of 160 to 255 are Latin-1.</summary>
        Private Const CP1252_HIGH As String = ChrW(&H20AC) & ChrW(&HFFFD) & ChrW(&H201A) & ChrW(&H192) & ChrW(&H201E) & ChrW(&H2026) & ChrW(&H2020) & ChrW(&H2021) &
            ChrW(&H2C6) & ChrW(&H2030) & ChrW(&H160) & ChrW(&H2039) & ChrW(&H152) & ChrW(&HFFFD) & ChrW(&H17D) & ChrW(&HFFFD) &
            ChrW(&HFFFD) & ChrW(&H2018) & ChrW(&H2019) & ChrW(&H201C) & ChrW(&H201D) & ChrW(&H2022) & ChrW(&H2013) & ChrW(&H2014) &
            ChrW(&H2DC) & ChrW(&H2122) & ChrW(&H161) & ChrW(&H203A) & ChrW(&H153) & ChrW(&HFFFD) & ChrW(&H17E) & ChrW(&H178)

        ''' <summary>Helvetica advance widths (1/1000 em) of the characters 32 to 126.</summary>
        Private ReadOnly arrHelveticaWidths As Integer() = Array.ConvertAll(
            ("278,278,355,556,556,889,667,191,333,333,389,584,278,333,278,278,556,556,556,556,556,556,556,556,556,556," &
             "278,278,584,584,584,556,1015,667,667,722,722,667,611,778,722,278,500,667,556,833,722,778,667,778,722,667," &
             "611,722,667,944,667,667,611,278,278,278,469,556,333,556,556,500,556,556,278,556,556,222,222,500,222,833," &
             "556,556,556,556,333,500,278,556,500,722,500,500,500,334,260,334,584").Split(","c), Function(s) CInt(s))

        Private Const PDF_MARGIN As Integer = 72
        Private Const PDF_FONT_SIZE As Integer = 11
        Private Const PDF_LEADING As Integer = 14

#Region "Reading"

        ''' <summary>
        ''' The text of the file at strPath. The content decides first (a zip package, an RTF), then
        ''' the extension (HTML, MHT, XML) or a leading "&lt;" (markup); anything else is plain text.
        ''' Line ends become vbLf, control characters go, and runs of blank lines shrink to one.
        ''' </summary>
        Friend Function ReadDocumentText(strPath As String) As String
            Dim bytContent As Byte() = File.ReadAllBytes(strPath)
            Dim strExtension As String = LCase(Path.GetExtension(strPath))
            Dim strText As String

            If bytContent.Length > 4 AndAlso bytContent(0) = &H50 AndAlso bytContent(1) = &H4B AndAlso bytContent(2) = 3 AndAlso bytContent(3) = 4 Then
                strText = PackageToText(ReadZipEntries(bytContent))
            Else
                strText = DecodeBytes(bytContent)
                Dim strStart As String = strText.TrimStart()
                If strStart.StartsWith("{\rtf") Then
                    strText = RtfToText(strText)
                ElseIf strExtension = ".mht" Or strExtension = ".mhtml" Then
                    strText = MarkupToText(MhtToHtml(strText), True)
                ElseIf strExtension = ".htm" Or strExtension = ".html" Or strExtension = ".xml" Or strStart.StartsWith("<") Then
                    strText = MarkupToText(strText, strExtension <> ".xml")
                End If
            End If
            Return CleanText(strText)
        End Function

        ''' <summary>UTF-8 (or the encoding a byte order mark names); bytes that are no valid UTF-8 are read as code page 1252.</summary>
        Private Function DecodeBytes(bytContent As Byte()) As String
            If bytContent.Length >= 2 AndAlso bytContent(0) = &HFF AndAlso bytContent(1) = &HFE Then Return Encoding.Unicode.GetString(bytContent, 2, bytContent.Length - 2)
            If bytContent.Length >= 2 AndAlso bytContent(0) = &HFE AndAlso bytContent(1) = &HFF Then Return Encoding.BigEndianUnicode.GetString(bytContent, 2, bytContent.Length - 2)
            Dim intStart As Integer = If(bytContent.Length >= 3 AndAlso bytContent(0) = &HEF AndAlso bytContent(1) = &HBB AndAlso bytContent(2) = &HBF, 3, 0)
            Try
                Return New UTF8Encoding(False, True).GetString(bytContent, intStart, bytContent.Length - intStart)
            Catch ex As DecoderFallbackException
                Dim objText As New StringBuilder(bytContent.Length)
                For Each bytChar As Byte In bytContent
                    objText.Append(Cp1252Char(bytChar))
                Next
                Return objText.ToString()
            End Try
        End Function

        Private Function Cp1252Char(intByte As Integer) As Char
            If intByte >= &H80 And intByte < &HA0 Then Return CP1252_HIGH(intByte - &H80)
            Return ChrW(intByte)
        End Function

        ''' <summary>Line ends to vbLf, tabs kept, other control characters dropped, lines trimmed at the end, at most one blank line in a row.</summary>
        Private Function CleanText(strText As String) As String
            strText = strText.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(ChrW(&HA0), " "c)
            strText = Regex.Replace(strText, "[\x00-\x08\x0B-\x1F\x7F]", "")
            strText = Regex.Replace(strText, "[ \t]+\n", vbLf)
            strText = Regex.Replace(strText, "\n{3,}", vbLf & vbLf)
            Return strText.Trim(" "c, vbTab(0), vbLf(0))
        End Function

        ''' <summary>
        ''' HTML or XML to text: comments, head, style and script go; for HTML, white space runs
        ''' become one space, line breaks and block ends become line ends and cell ends tabs; then
        ''' all tags go and character references are decoded.
        ''' </summary>
        Private Function MarkupToText(strMarkup As String, blnHTML As Boolean) As String
            Dim strText As String = Regex.Replace(strMarkup, "<!--.*?-->", "", RegexOptions.Singleline)
            strText = Regex.Replace(strText, "<(head|style|script)\b.*?</\1\s*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            If blnHTML Then
                strText = Regex.Replace(strText, "\s+", " ")
                strText = Regex.Replace(strText, "<br\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
                strText = Regex.Replace(strText, "</?(p|div|h[1-6]|li|tr|table|ul|ol|blockquote|pre)\b[^>]*>", vbLf, RegexOptions.IgnoreCase)
                strText = Regex.Replace(strText, "</t[dh]\s*>", vbTab, RegexOptions.IgnoreCase)
            End If
            strText = Regex.Replace(strText, "<[^>]*>", "")
            strText = Net.WebUtility.HtmlDecode(strText)
            Return Regex.Replace(strText, "(?m)^ +", "")
        End Function

        ''' <summary>The HTML part of a web archive, quoted-printable decoded when the archive says so.</summary>
        Private Function MhtToHtml(strArchive As String) As String
            Dim strHTML As String = strArchive
            Dim objMatch As Match = Regex.Match(strArchive, "<html\b.*?</html\s*>", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            If objMatch.Success Then strHTML = objMatch.Value
            If strArchive.IndexOf("quoted-printable", StringComparison.OrdinalIgnoreCase) >= 0 Then
                strHTML = Regex.Replace(strHTML, "=\r?\n", "")
                Dim lstBytes As New List(Of Byte)
                Dim intPos As Integer = 0
                Do While intPos < strHTML.Length
                    If strHTML(intPos) = "="c AndAlso intPos + 2 < strHTML.Length AndAlso Uri.IsHexDigit(strHTML(intPos + 1)) AndAlso Uri.IsHexDigit(strHTML(intPos + 2)) Then
                        lstBytes.Add(Convert.ToByte(strHTML.Substring(intPos + 1, 2), 16))
                        intPos += 3
                    Else
                        lstBytes.AddRange(Encoding.UTF8.GetBytes(strHTML(intPos)))
                        intPos += 1
                    End If
                Loop
                strHTML = DecodeBytes(lstBytes.ToArray())
            End If
            Return strHTML
        End Function

        ''' <summary>
        ''' RTF to text: groups that are destinations (font and colour tables, style sheet, info,
        ''' pictures, field instructions, "\*" groups...) are skipped; \par, \line and \row end a
        ''' line, \tab and \cell give a tab; \'hh, \uN and escaped characters are kept.
        ''' </summary>
        Private Function RtfToText(strRTF As String) As String
            Dim objText As New StringBuilder()
            Dim stkSkip As New Stack(Of Boolean)
            Dim blnSkip As Boolean = False
            Dim intUnicodeSkip As Integer = 1
            Dim intPendingSkip As Integer = 0
            Dim intPos As Integer = 0

            Do While intPos < strRTF.Length
                Dim chrCurrent As Char = strRTF(intPos)
                Select Case chrCurrent
                    Case "{"c
                        stkSkip.Push(blnSkip)
                        intPos += 1
                    Case "}"c
                        If stkSkip.Count > 0 Then blnSkip = stkSkip.Pop()
                        intPos += 1
                    Case vbCr(0), vbLf(0)
                        intPos += 1
                    Case "\"c
                        Dim chrNext As Char = If(intPos + 1 < strRTF.Length, strRTF(intPos + 1), " "c)
                        If chrNext = "\"c Or chrNext = "{"c Or chrNext = "}"c Then
                            AppendRtfChar(objText, chrNext, blnSkip, intPendingSkip)
                            intPos += 2
                        ElseIf chrNext = "'"c Then
                            Dim intByte As Integer = 63
                            If intPos + 3 < strRTF.Length Then Integer.TryParse(strRTF.Substring(intPos + 2, 2), Globalization.NumberStyles.HexNumber, Nothing, intByte)
                            AppendRtfChar(objText, Cp1252Char(intByte), blnSkip, intPendingSkip)
                            intPos += 4
                        ElseIf chrNext = "*"c Then
                            blnSkip = True
                            intPos += 2
                        ElseIf Char.IsLetter(chrNext) Then
                            Dim objWord As Match = Regex.Match(strRTF.Substring(intPos + 1, Math.Min(40, strRTF.Length - intPos - 1)), "^([a-zA-Z]+)(-?\d+)? ?")
                            Dim strWord As String = objWord.Groups(1).Value
                            Dim intParam As Integer = 0
                            If objWord.Groups(2).Success Then Integer.TryParse(objWord.Groups(2).Value, intParam)
                            intPos += 1 + objWord.Length
                            Select Case strWord
                                Case "par", "line", "row", "sect", "page"
                                    If Not blnSkip Then objText.Append(vbLf)
                                Case "tab", "cell"
                                    If Not blnSkip Then objText.Append(vbTab)
                                Case "u"
                                    AppendRtfChar(objText, ChrW(If(intParam < 0, intParam + 65536, intParam)), blnSkip, intPendingSkip)
                                    intPendingSkip = intUnicodeSkip
                                Case "uc"
                                    intUnicodeSkip = intParam
                                Case "emdash" : AppendRtfChar(objText, ChrW(&H2014), blnSkip, intPendingSkip)
                                Case "endash" : AppendRtfChar(objText, ChrW(&H2013), blnSkip, intPendingSkip)
                                Case "bullet" : AppendRtfChar(objText, ChrW(&H2022), blnSkip, intPendingSkip)
                                Case "lquote" : AppendRtfChar(objText, ChrW(&H2018), blnSkip, intPendingSkip)
                                Case "rquote" : AppendRtfChar(objText, ChrW(&H2019), blnSkip, intPendingSkip)
                                Case "ldblquote" : AppendRtfChar(objText, ChrW(&H201C), blnSkip, intPendingSkip)
                                Case "rdblquote" : AppendRtfChar(objText, ChrW(&H201D), blnSkip, intPendingSkip)
                                Case "fonttbl", "colortbl", "stylesheet", "info", "pict", "object", "fldinst", "header", "footer",
                                     "headerl", "headerr", "headerf", "footerl", "footerr", "footerf", "footnote", "listtable",
                                     "listoverridetable", "rsidtbl", "generator", "filetbl", "revtbl", "themedata",
                                     "colorschememapping", "latentstyles", "datastore", "xmlnstbl", "pgdsctbl", "bkmkstart", "bkmkend"
                                    blnSkip = True
                            End Select
                        Else
                            ' Control symbols: a non-breaking space or hyphen is kept as text, the rest go.
                            If chrNext = "~"c Then AppendRtfChar(objText, " "c, blnSkip, intPendingSkip)
                            If chrNext = "_"c Then AppendRtfChar(objText, "-"c, blnSkip, intPendingSkip)
                            intPos += 2
                        End If
                    Case Else
                        AppendRtfChar(objText, chrCurrent, blnSkip, intPendingSkip)
                        intPos += 1
                End Select
            Loop
            Return objText.ToString()
        End Function

        ''' <summary>Appends one character unless its group is skipped or it is the fallback of a \uN.</summary>
        Private Sub AppendRtfChar(objText As StringBuilder, chrValue As Char, blnSkip As Boolean, ByRef intPendingSkip As Integer)
            If intPendingSkip > 0 Then
                intPendingSkip -= 1
            ElseIf Not blnSkip Then
                objText.Append(chrValue)
            End If
        End Sub

        ''' <summary>The entries of a zip package by name, stored or deflated, read from its central directory.</summary>
        Private Function ReadZipEntries(bytZip As Byte()) As Dictionary(Of String, Byte())
            Dim dicEntries As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
            Dim intEnd As Integer = bytZip.Length - 22
            Do While intEnd >= 0 AndAlso BitConverter.ToInt32(bytZip, intEnd) <> &H6054B50
                intEnd -= 1
            Loop
            If intEnd < 0 Then Return dicEntries

            Dim intCount As Integer = BitConverter.ToUInt16(bytZip, intEnd + 10)
            Dim intPos As Integer = BitConverter.ToInt32(bytZip, intEnd + 16)
            For intEntry As Integer = 1 To intCount
                If BitConverter.ToInt32(bytZip, intPos) <> &H2014B50 Then Exit For
                Dim intMethod As Integer = BitConverter.ToUInt16(bytZip, intPos + 10)
                Dim intPacked As Integer = BitConverter.ToInt32(bytZip, intPos + 20)
                Dim intNameLength As Integer = BitConverter.ToUInt16(bytZip, intPos + 28)
                Dim intLocal As Integer = BitConverter.ToInt32(bytZip, intPos + 42)
                Dim strName As String = Encoding.UTF8.GetString(bytZip, intPos + 46, intNameLength)
                intPos += 46 + intNameLength + BitConverter.ToUInt16(bytZip, intPos + 30) + BitConverter.ToUInt16(bytZip, intPos + 32)

                Dim intData As Integer = intLocal + 30 + BitConverter.ToUInt16(bytZip, intLocal + 26) + BitConverter.ToUInt16(bytZip, intLocal + 28)
                If intMethod = 0 Then
                    Dim bytEntry(intPacked - 1) As Byte
                    Array.Copy(bytZip, intData, bytEntry, 0, intPacked)
                    dicEntries(strName) = bytEntry
                ElseIf intMethod = 8 Then
                    Using objInflate As New DeflateStream(New MemoryStream(bytZip, intData, intPacked), CompressionMode.Decompress), objOut As New MemoryStream()
                        objInflate.CopyTo(objOut)
                        dicEntries(strName) = objOut.ToArray()
                    End Using
                End If
            Next
            Return dicEntries
        End Function

        ''' <summary>
        ''' The text of an office package: a Word document's body, the slides in order, the sheets
        ''' in order (one line per row, cells split by tabs), an OpenDocument's content, or else the
        ''' text of all its XML parts.
        ''' </summary>
        Private Function PackageToText(dicEntries As Dictionary(Of String, Byte())) As String
            If dicEntries.ContainsKey("word/document.xml") Then Return XmlPartToText(DecodeBytes(dicEntries("word/document.xml")))
            If dicEntries.ContainsKey("content.xml") Then Return XmlPartToText(DecodeBytes(dicEntries("content.xml")))

            Dim lstSlides As List(Of String) = NumberedParts(dicEntries, "ppt/slides/slide")
            If lstSlides.Count > 0 Then
                Return String.Join(vbLf & vbLf, lstSlides.Select(Function(strPart) XmlPartToText(DecodeBytes(dicEntries(strPart)))))
            End If

            Dim lstSheets As List(Of String) = NumberedParts(dicEntries, "xl/worksheets/sheet")
            If lstSheets.Count > 0 Then
                Dim lstShared As New List(Of String)
                If dicEntries.ContainsKey("xl/sharedStrings.xml") Then
                    For Each objItem As Match In Regex.Matches(DecodeBytes(dicEntries("xl/sharedStrings.xml")), "<si\b.*?</si>", RegexOptions.Singleline)
                        lstShared.Add(XmlPartToText(objItem.Value))
                    Next
                End If
                Return String.Join(vbLf & vbLf, lstSheets.Select(Function(strPart) SheetToText(DecodeBytes(dicEntries(strPart)), lstShared)))
            End If

            Return String.Join(vbLf, dicEntries.Keys.Where(Function(strName) strName.EndsWith(".xml", StringComparison.OrdinalIgnoreCase)).
                               Select(Function(strPart) XmlPartToText(DecodeBytes(dicEntries(strPart)))))
        End Function

        ''' <summary>Part names "&lt;prefix&gt;N.xml", ordered by N.</summary>
        Private Function NumberedParts(dicEntries As Dictionary(Of String, Byte()), strPrefix As String) As List(Of String)
            Dim objPattern As New Regex("^" & Regex.Escape(strPrefix) & "(\d+)\.xml$", RegexOptions.IgnoreCase)
            Return dicEntries.Keys.Where(Function(strName) objPattern.IsMatch(strName)).
                OrderBy(Function(strName) CInt(objPattern.Match(strName).Groups(1).Value)).ToList()
        End Function

        ''' <summary>Rows of a worksheet part as lines of tab-separated cell values; shared strings are looked up.</summary>
        Private Function SheetToText(strSheet As String, lstShared As List(Of String)) As String
            Dim lstRows As New List(Of String)
            For Each objRow As Match In Regex.Matches(strSheet, "<row\b[^>]*>(.*?)</row>", RegexOptions.Singleline)
                Dim lstCells As New List(Of String)
                For Each objCell As Match In Regex.Matches(objRow.Groups(1).Value, "<c\b([^>]*?)(?:/>|>(.*?)</c>)", RegexOptions.Singleline)
                    Dim strType As String = Regex.Match(objCell.Groups(1).Value, "\bt=""([^""]*)""").Groups(1).Value
                    Dim strValue As String = Net.WebUtility.HtmlDecode(Regex.Match(objCell.Groups(2).Value, "<v>(.*?)</v>", RegexOptions.Singleline).Groups(1).Value)
                    Dim intIndex As Integer
                    If strType = "inlineStr" Then
                        strValue = XmlPartToText(objCell.Groups(2).Value)
                    ElseIf strType = "s" AndAlso Integer.TryParse(strValue, intIndex) AndAlso intIndex < lstShared.Count Then
                        strValue = lstShared(intIndex)
                    End If
                    lstCells.Add(strValue)
                Next
                lstRows.Add(String.Join(vbTab, lstCells))
            Next
            Return String.Join(vbLf, lstRows)
        End Function

        ''' <summary>Text of one XML part: paragraph and row ends become line ends, tabs and cell ends tabs; field codes and deleted text go.</summary>
        Private Function XmlPartToText(strXml As String) As String
            Dim strText As String = Regex.Replace(strXml, "<(w:instrText|w:delText)\b[^>]*>.*?</\1>", "", RegexOptions.Singleline)
            strText = Regex.Replace(strText, "<(w:tab|text:tab)\b[^>]*/>|</table:table-cell>", vbTab)
            strText = Regex.Replace(strText, "<(w:br|w:cr|a:br|text:line-break)\b[^>]*/>|</(w:p|a:p|text:p|text:h|table:table-row)>", vbLf)
            strText = Regex.Replace(strText, "<text:s\b[^>]*/>", " ")
            strText = Regex.Replace(strText, "<[^>]*>", "")
            Return Net.WebUtility.HtmlDecode(strText)
        End Function

#End Region

#Region "Writing"

        ''' <summary>Writes strText to strPath as the given kind, replacing an existing file; the page size counts for PDF only.</summary>
        Friend Sub WriteDocument(strPath As String, strText As String, intKind As enOutputKind, intPageWidth As Integer, intPageHeight As Integer)
            Select Case intKind
                Case enOutputKind.PDF : File.WriteAllBytes(strPath, BuildPdf(strText, intPageWidth, intPageHeight))
                Case enOutputKind.RTF : File.WriteAllText(strPath, BuildRtf(strText), Encoding.ASCII)
                Case enOutputKind.HTML : File.WriteAllText(strPath, BuildHtml(strText, Path.GetFileNameWithoutExtension(strPath)), New UTF8Encoding(False))
                Case Else : File.WriteAllText(strPath, strText.Replace(vbLf, vbCrLf), New UTF8Encoding(False))
            End Select
        End Sub

        ''' <summary>The kind a file name's extension asks for: .pdf, .rtf, .htm/.html/.mht/.mhtml, else plain text.</summary>
        Friend Function KindFromExtension(strPath As String) As enOutputKind
            Select Case LCase(Path.GetExtension(strPath))
                Case ".pdf" : Return enOutputKind.PDF
                Case ".rtf" : Return enOutputKind.RTF
                Case ".htm", ".html", ".mht", ".mhtml" : Return enOutputKind.HTML
                Case Else : Return enOutputKind.PlainText
            End Select
        End Function

        Private Function BuildRtf(strText As String) As String
            Dim objRTF As New StringBuilder("{\rtf1\ansi\ansicpg1252\deff0{\fonttbl{\f0\fswiss Helvetica;}}\f0\fs22" & vbCrLf)
            For Each strLine As String In strText.Split(vbLf(0))
                For Each chrValue As Char In strLine
                    Select Case chrValue
                        Case "\"c, "{"c, "}"c : objRTF.Append("\"c).Append(chrValue)
                        Case vbTab(0) : objRTF.Append("\tab ")
                        Case Else
                            If AscW(chrValue) < 128 Then
                                objRTF.Append(chrValue)
                            Else
                                objRTF.Append("\u").Append(CShort(AscW(chrValue) - If(AscW(chrValue) > 32767, 65536, 0))).Append("?")
                            End If
                    End Select
                Next
                objRTF.Append("\par" & vbCrLf)
            Next
            Return objRTF.Append("}").ToString()
        End Function

        Private Function BuildHtml(strText As String, strTitle As String) As String
            Dim objHTML As New StringBuilder("<html>" & vbCrLf & "<head>" & vbCrLf & "<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"">" & vbCrLf &
                                             "<title>" & Net.WebUtility.HtmlEncode(strTitle) & "</title>" & vbCrLf & "</head>" & vbCrLf & "<body>" & vbCrLf)
            For Each strLine As String In strText.Split(vbLf(0))
                objHTML.Append("<p>").Append(If(strLine = "", "&nbsp;", Net.WebUtility.HtmlEncode(strLine))).Append("</p>" & vbCrLf)
            Next
            Return objHTML.Append("</body>" & vbCrLf & "</html>" & vbCrLf).ToString()
        End Function

        ''' <summary>
        ''' A PDF 1.4 file: catalog, page tree, the standard Helvetica font (WinAnsiEncoding), then a
        ''' page and its content stream per page, an xref table with the byte offset of every object
        ''' and the trailer. Lines are wrapped to the page width inside one-inch margins; a text
        ''' without lines still gets one empty page.
        ''' </summary>
        Private Function BuildPdf(strText As String, intPageWidth As Integer, intPageHeight As Integer) As Byte()
            Dim lstLines As List(Of String) = WrapText(strText, (intPageWidth - 2 * PDF_MARGIN) * 1000 \ PDF_FONT_SIZE)
            Dim intLinesPerPage As Integer = Math.Max(1, (intPageHeight - 2 * PDF_MARGIN) \ PDF_LEADING)
            Dim intPages As Integer = Math.Max(1, (lstLines.Count + intLinesPerPage - 1) \ intLinesPerPage)

            ' Object 1 catalog, 2 page tree, 3 font, then 4 + 2k page k and 5 + 2k its content.
            Dim lstObjects As New List(Of String)
            Dim strKids As String = String.Join(" ", Enumerable.Range(0, intPages).Select(Function(k) (4 + 2 * k) & " 0 R"))
            lstObjects.Add("<< /Type /Catalog /Pages 2 0 R >>")
            lstObjects.Add("<< /Type /Pages /Kids [" & strKids & "] /Count " & intPages & " >>")
            lstObjects.Add("<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>")
            For intPage As Integer = 0 To intPages - 1
                Dim objContent As New StringBuilder()
                objContent.Append("BT" & vbLf & "/F1 " & PDF_FONT_SIZE & " Tf" & vbLf & PDF_LEADING & " TL" & vbLf)
                objContent.Append(PDF_MARGIN & " " & (intPageHeight - PDF_MARGIN - PDF_FONT_SIZE) & " Td" & vbLf)
                For Each strLine As String In lstLines.Skip(intPage * intLinesPerPage).Take(intLinesPerPage)
                    objContent.Append(PdfString(strLine) & " Tj T*" & vbLf)
                Next
                objContent.Append("ET")
                lstObjects.Add("<< /Type /Page /Parent 2 0 R /MediaBox [0 0 " & intPageWidth & " " & intPageHeight & "] /Resources << /Font << /F1 3 0 R >> >> /Contents " & (5 + 2 * intPage) & " 0 R >>")
                lstObjects.Add("<< /Length " & objContent.Length & " >>" & vbLf & "stream" & vbLf & objContent.ToString() & vbLf & "endstream")
            Next

            ' Every character stands for one byte (Latin-1), so string positions are byte offsets.
            Dim objPDF As New StringBuilder("%PDF-1.4" & vbLf & "%" & ChrW(&HE2) & ChrW(&HE3) & ChrW(&HCF) & ChrW(&HD3) & vbLf)
            Dim lstOffsets As New List(Of Integer)
            For intObject As Integer = 0 To lstObjects.Count - 1
                lstOffsets.Add(objPDF.Length)
                objPDF.Append((intObject + 1) & " 0 obj" & vbLf & lstObjects(intObject) & vbLf & "endobj" & vbLf)
            Next
            Dim intXref As Integer = objPDF.Length
            objPDF.Append("xref" & vbLf & "0 " & (lstObjects.Count + 1) & vbLf & "0000000000 65535 f" & vbCr & vbLf)
            For Each intOffset As Integer In lstOffsets
                objPDF.Append(intOffset.ToString("D10") & " 00000 n" & vbCr & vbLf)
            Next
            objPDF.Append("trailer" & vbLf & "<< /Size " & (lstObjects.Count + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & intXref & vbLf & "%%EOF" & vbLf)
            Return Encoding.GetEncoding(28591).GetBytes(objPDF.ToString())
        End Function

        ''' <summary>A PDF literal string in WinAnsi bytes (one character per byte); characters outside code page 1252 become "?".</summary>
        Private Function PdfString(strLine As String) As String
            Dim objString As New StringBuilder("(")
            For Each chrValue As Char In strLine
                Dim intByte As Integer = AscW(chrValue)
                If intByte >= 128 Then
                    Dim intHigh As Integer = CP1252_HIGH.IndexOf(chrValue)
                    intByte = If(intHigh >= 0 AndAlso chrValue <> ChrW(&HFFFD), 128 + intHigh, If(intByte >= 160 And intByte <= 255, intByte, 63))
                End If
                If intByte = 40 Or intByte = 41 Or intByte = 92 Then objString.Append("\"c)
                objString.Append(ChrW(intByte))
            Next
            Return objString.Append(")").ToString()
        End Function

        Private Function CharWidth(chrValue As Char) As Integer
            Dim intCode As Integer = AscW(chrValue)
            If intCode >= 32 And intCode <= 126 Then Return arrHelveticaWidths(intCode - 32)
            Return 556
        End Function

        ''' <summary>Splits the text into lines no wider than intMaxWidth (1/1000 em): at spaces where it can, inside a word that is too long alone. Tabs count as four spaces; leading spaces stay.</summary>
        Private Function WrapText(strText As String, intMaxWidth As Integer) As List(Of String)
            Dim lstLines As New List(Of String)
            For Each strParagraph As String In strText.Replace(vbTab, "    ").Split(vbLf(0))
                Dim objLine As New StringBuilder()
                Dim intLineWidth As Integer = 0
                Dim blnFirstWord As Boolean = True
                For Each strWord As String In strParagraph.Split(" "c)
                    Dim intWordWidth As Integer = strWord.Sum(Function(c) CharWidth(c))
                    Dim intSpace As Integer = If(blnFirstWord, 0, CharWidth(" "c))
                    blnFirstWord = False
                    If objLine.Length > 0 AndAlso intLineWidth + intSpace + intWordWidth > intMaxWidth Then
                        lstLines.Add(objLine.ToString())
                        objLine.Clear()
                        intLineWidth = 0
                        intSpace = 0
                    End If
                    If intSpace > 0 Then objLine.Append(" "c)
                    intLineWidth += intSpace
                    For Each chrValue As Char In strWord
                        If intLineWidth + CharWidth(chrValue) > intMaxWidth AndAlso objLine.Length > 0 Then
                            lstLines.Add(objLine.ToString())
                            objLine.Clear()
                            intLineWidth = 0
                        End If
                        objLine.Append(chrValue)
                        intLineWidth += CharWidth(chrValue)
                    Next
                Next
                lstLines.Add(objLine.ToString())
            Next
            Return lstLines
        End Function

#End Region

    End Module

End Namespace
