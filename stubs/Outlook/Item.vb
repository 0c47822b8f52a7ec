' Stand-in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), written for this
' project: the items (mail, post, appointment, task, contact) kept as text files, with their
' attachments, user properties and recipients. The file layout is described in Application.vb.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Outlook

    ''' <summary>
    ''' What every item has. Each public read/write property is one header line of the item file,
    ''' named as the property (Received, Sent and Due stand for ReceivedTime, SentOn and DueDate, and
    ''' From for SenderName and SenderEmailAddress).
    ''' </summary>
    Public MustInherit Class OutlookItem
        ''' <summary>
        ''' Keeps Outlook items as text files: Load reads header lines up to the first blank line
        ''' and then the body, picking the item class from a Class or MessageClass header. SetHeader
        ''' matches each header to a public writable property by reflection, and keeps unknown or
        ''' unparsable headers in Extra. Serialize writes back only values that differ from a
        ''' freshly created item of the same type, except MessageClass, which is always written, and
        ''' puts the headers in FirstHeaders first. Attachments are files in a sibling
        ''' ".attachments" folder. Additions and removals reach that folder only when Save runs.
        ''' </summary>
        Friend Shared ReadOnly NoDate As Date = #1/1/4501#
        Private Shared ReadOnly Aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {{"Received", "ReceivedTime"}, {"Sent", "SentOn"}, {"Due", "DueDate"}}
        Private Shared ReadOnly Unstored As String() = {"Body", "HTMLBody", "SenderName", "SenderEmailAddress"}
        Private Shared ReadOnly FirstHeaders As String() = {"MessageClass", "Subject", "From", "To", "CC", "BCC", "Received", "Sent", "Start", "End", "Location", "Due"}

        Friend Mb As Mailbox
        Friend FilePath As String
        Friend Target As MAPIFolder
        Friend Extra As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private mBody As String = ""
        Private mHTML As String = ""
        Private mAttachments As Attachments
        Private mProps As New UserProperties

        Public Property Subject As String = ""
        Public Property [To] As String = ""
        Public Property CC As String = ""
        Public Property BCC As String = ""
        Public Property SenderName As String = ""
        Public Property SenderEmailAddress As String = ""
        Public Property SentOn As Date = NoDate
        Public Property ReceivedTime As Date = NoDate
        Public Property ReceivedByName As String = ""
        Public Property SentOnBehalfOfName As String = ""
        Public Property ReceivedOnBehalfOfName As String = ""
        Public Property ReplyRecipientNames As String = ""
        Public Property Categories As String = ""
        Public Property Companies As String = ""
        Public Property Mileage As String = ""
        Public Property BillingInformation As String = ""
        Public Property Importance As Integer = 1
        Public Property Sensitivity As Integer
        Public Property CreationTime As Date = NoDate
        Public Property LastModificationTime As Date = NoDate
        Public Property MessageClass As String = ""

        Friend MustOverride ReadOnly Property ItemType As OlItemType

        ''' <summary>Plain text; for an HTML item, the text of its HTML. Setting it makes the item plain.</summary>
        Public Property Body As String
            Get
                Return If(mBody = "" AndAlso mHTML <> "", HtmlToText(mHTML), mBody)
            End Get
            Set(value As String)
                mBody = If(value, "")
                mHTML = ""
            End Set
        End Property

        ''' <summary>The HTML of an HTML item; "" for a plain one.</summary>
        Public Property HTMLBody As String
            Get
                Return mHTML
            End Get
            Set(value As String)
                mHTML = If(value, "")
                mBody = ""
            End Set
        End Property

        Public ReadOnly Property [Class] As OlObjectClass
            Get
                Select Case ItemType
                    Case OlItemType.olAppointmentItem : Return OlObjectClass.olAppointment
                    Case OlItemType.olTaskItem : Return OlObjectClass.olTask
                    Case OlItemType.olContactItem : Return OlObjectClass.olContact
                    Case OlItemType.olPostItem : Return OlObjectClass.olPost
                    Case Else : Return OlObjectClass.olMail
                End Select
            End Get
        End Property

        Public ReadOnly Property Sent As Boolean
            Get
                Return SentOn <> NoDate OrElse ReceivedTime <> NoDate
            End Get
        End Property

        ''' <summary>"" until the item is saved.</summary>
        Public ReadOnly Property EntryID As String
            Get
                If FilePath Is Nothing Then Return ""
                Dim strRel As String = If(Mb Is Nothing, Nothing, Mb.RelOf(FilePath))
                Return Mailbox.ToHex(If(strRel Is Nothing, FilePath, "/" & strRel))
            End Get
        End Property

        ''' <summary>The folder that holds the item (for a new item, the one Save will put it in).</summary>
        Public ReadOnly Property Parent As Object
            Get
                If Mb Is Nothing Then Return Nothing
                If FilePath Is Nothing Then Return If(Target, Mb.FolderForType(ItemType))
                Dim strRel As String = Mb.RelOf(Path.GetDirectoryName(FilePath))
                Return If(strRel Is Nothing, Nothing, New MAPIFolder(Mb, strRel))
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                ' Size is the item file's length plus each attachment's byte count, which is not
                ' the size Outlook reports for a stored message.
                Dim lngSize As Long = If(FilePath IsNot Nothing AndAlso File.Exists(FilePath), New FileInfo(FilePath).Length, 0)
                For Each a In Attachments.List
                    lngSize += a.Size
                Next
                Return CInt(lngSize)
            End Get
        End Property

        Public ReadOnly Property Attachments As Attachments
            Get
                If mAttachments Is Nothing Then mAttachments = New Attachments(Me)
                Return mAttachments
            End Get
        End Property

        Public ReadOnly Property UserProperties As UserProperties
            Get
                Return mProps
            End Get
        End Property

        ''' <summary>To, CC and BCC, split at ";".</summary>
        Public ReadOnly Property Recipients As Recipients
            Get
                ' A new collection is built from the To, CC and BCC strings on each read, so
                ' changes made to the returned recipients are not kept on the item, unlike
                ' Outlook's Recipients collection.
                Return New Recipients(Recipient.Parse(Mb, [To]).Concat(Recipient.Parse(Mb, CC)).Concat(Recipient.Parse(Mb, BCC)))
            End Get
        End Property

        ''' <summary>Writes the item file and its attachments folder; a new item gets a file named after its subject.</summary>
        Public Sub Save()
            If FilePath Is Nothing Then
                Dim fld As MAPIFolder = If(Target, Mb.FolderForType(ItemType))
                Directory.CreateDirectory(fld.Dir)
                Dim strName As String = Mailbox.SafeName(Subject)
                If strName.Length > 60 Then strName = strName.Substring(0, 60).Trim()
                FilePath = Mailbox.FreeName(fld.Dir, If(strName = "", "Untitled", strName) & ".txt")
            End If
            If CreationTime = NoDate Then CreationTime = Now
            LastModificationTime = Now
            File.WriteAllText(FilePath, Serialize(), New UTF8Encoding(False))
            Attachments.WriteAll(FilePath & ".attachments", True)
        End Sub

        ''' <summary>
        ''' Type 5 (olHTML) or 10 (olMHTML): an HTML page of the item (a table of its main fields, then
        ''' the body), with inline images saved in the folder "&lt;Path&gt;_files". Any other type: the item
        ''' file itself, with its attachments in "&lt;Path&gt;.attachments", as the RDO session reads back.
        ''' </summary>
        Public Sub SaveAs(Path As String, Optional Type As Object = Nothing)
            Dim strPath As String = Mailbox.NormPath(Path)
            ' Any other Type, including 3 (olMSG) and 0 (olTXT), writes this stub's own
            ' header-and-body item file instead of the .msg or plain-text file that Outlook
            ' produces.
            If Type IsNot Nothing AndAlso (CInt(Type) = 5 OrElse CInt(Type) = 10) Then
                File.WriteAllText(strPath, ToHtml(strPath), New UTF8Encoding(False))
            Else
                File.WriteAllText(strPath, Serialize(), New UTF8Encoding(False))
                If Directory.Exists(strPath & ".attachments") Then Directory.Delete(strPath & ".attachments", True)
                Attachments.WriteAll(strPath & ".attachments", False)
            End If
        End Sub

        ''' <summary>Moves the item to Deleted Items; there (or outside a mailbox) removes its files.</summary>
        Public Sub Delete()
            Dim fld = TryCast(Parent, MAPIFolder)
            If FilePath IsNot Nothing AndAlso fld IsNot Nothing AndAlso Not fld.Name.Equals("Deleted Items", StringComparison.OrdinalIgnoreCase) Then
                Move(Mb.DefaultFolder(OlDefaultFolders.olFolderDeletedItems))
            Else
                DeleteFiles()
            End If
        End Sub

        Friend Function Copy() As OutlookItem
            Return CType(MemberwiseClone(), OutlookItem)
        End Function

        Friend Sub DeleteFiles()
            If FilePath Is Nothing Then Return
            File.Delete(FilePath)
            If Directory.Exists(FilePath & ".attachments") Then Directory.Delete(FilePath & ".attachments", True)
            FilePath = Nothing
        End Sub

        ''' <summary>Moves the item's file and attachments into DestFldr and returns the moved item.</summary>
        Public Function Move(DestFldr As MAPIFolder) As Object
            If FilePath Is Nothing Then
                Target = DestFldr
                Save()
                Return Me
            End If
            Directory.CreateDirectory(DestFldr.Dir)
            Dim strNew As String = Mailbox.FreeName(DestFldr.Dir, Path.GetFileName(FilePath))
            File.Move(FilePath, strNew)
            If Directory.Exists(FilePath & ".attachments") Then Directory.Move(FilePath & ".attachments", strNew & ".attachments")
            FilePath = strNew
            Mb = DestFldr.Mb
            mAttachments = Nothing
            Return Me
        End Function

        ''' <summary>
        ''' Opens an inspector on the item, writes "To:", "CC:" (when set), "Subject:", "Body:" (on one
        ''' line) and one "Attachment:" line per attachment to standard output and shows them in a window.
        ''' </summary>
        Public Sub Display(Optional Modal As Object = Nothing)
            Dim lines As New List(Of String) From {"To: " & [To]}
            If CC <> "" Then lines.Add("CC: " & CC)
            lines.Add("Subject: " & Subject)
            lines.Add("Body: " & Regex.Replace(Body, "\s*[\r\n]+\s*", " ").Trim())
            For Each a In Attachments.List
                lines.Add("Attachment: " & a.FileName)
            Next
            For Each l In lines
                Console.WriteLine(l)
            Next
            Console.Out.Flush()
            Dim insp As Inspector = Nothing
            Dim st As AppState = If(Mb IsNot Nothing AndAlso Mb.State IsNot Nothing, Mb.State, AppState.Last)
            If st IsNot Nothing Then
                insp = New Inspector(st, Me)
                st.Inspectors.Add(insp)
                insp.Activate()
            End If
            StubWindows.ShowLines(If(Subject = "", "Untitled", Subject), lines, insp, Modal IsNot Nothing AndAlso CBool(Modal))
        End Sub

        Friend Shared Function Create(t As OlItemType) As OutlookItem
            Select Case t
                Case OlItemType.olAppointmentItem : Return New AppointmentItem
                Case OlItemType.olTaskItem : Return New TaskItem
                Case OlItemType.olContactItem : Return New ContactItem
                Case OlItemType.olPostItem : Return New PostItem
                Case Else : Return New MailItem
            End Select
        End Function

        ''' <summary>The item type a Class or MessageClass header names (IPM.Task, task…).</summary>
        Private Shared Function TypeOfClass(s As String, t As OlItemType) As OlItemType
            s = s.Trim().ToLowerInvariant()
            If s.StartsWith("ipm.") Then s = s.Substring(4)
            If s.StartsWith("appointment") Then Return OlItemType.olAppointmentItem
            If s.StartsWith("task") Then Return OlItemType.olTaskItem
            If s.StartsWith("contact") Then Return OlItemType.olContactItem
            If s.StartsWith("post") Then Return OlItemType.olPostItem
            If s.StartsWith("note") OrElse s.StartsWith("mail") OrElse s.StartsWith("schedule") Then Return OlItemType.olMailItem
            Return t
        End Function

        ''' <summary>Reads an item file: header lines, a blank line, the body.</summary>
        Friend Shared Function Load(strFile As String, mb As Mailbox, defType As OlItemType) As OutlookItem
            strFile = Path.GetFullPath(Mailbox.NormPath(strFile))
            Dim text As String = File.ReadAllText(strFile).Replace(vbCrLf, vbLf)
            Dim heads As New List(Of KeyValuePair(Of String, String))
            Dim pos As Integer = 0
            Do While pos < text.Length
                Dim e As Integer = text.IndexOf(vbLf, pos)
                If e < 0 Then e = text.Length
                Dim line As String = text.Substring(pos, e - pos)
                If line.Trim() = "" Then
                    pos = e + 1
                    Exit Do
                End If
                Dim m As Match = Regex.Match(line, "^([A-Za-z][\w.\-]*)[ \t]*:[ \t]?(.*)$")
                If Not m.Success Then Exit Do
                heads.Add(New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value.TrimEnd()))
                pos = e + 1
            Loop
            Dim t As OlItemType = defType
            For Each h In heads
                If h.Key.Equals("Class", StringComparison.OrdinalIgnoreCase) OrElse h.Key.Equals("MessageClass", StringComparison.OrdinalIgnoreCase) Then t = TypeOfClass(h.Value, t)
            Next
            Dim it As OutlookItem = Create(t)
            it.Mb = mb
            it.FilePath = strFile
            For Each h In heads
                it.SetHeader(h.Key, h.Value)
            Next
            Dim strBody As String = If(pos < text.Length, text.Substring(pos), "").TrimEnd(ChrW(10), ChrW(13)).Replace(vbLf, vbCrLf)
            If strBody.TrimStart().StartsWith("<") Then it.HTMLBody = strBody Else it.Body = strBody
            If it.CreationTime = NoDate Then it.CreationTime = File.GetCreationTime(strFile)
            If it.LastModificationTime = NoDate Then it.LastModificationTime = File.GetLastWriteTime(strFile)
            If it.ReceivedTime = NoDate AndAlso (t = OlItemType.olMailItem OrElse t = OlItemType.olPostItem) Then it.ReceivedTime = File.GetLastWriteTime(strFile)
            Return it
        End Function

        Private Function StoredProperties() As List(Of PropertyInfo)
            Return [GetType]().GetProperties(BindingFlags.Public Or BindingFlags.Instance).Where(Function(p) p.GetSetMethod() IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 AndAlso Not Unstored.Contains(p.Name)).ToList()
        End Function

        Friend Sub SetHeader(strName As String, strValue As String)
            If strName.Equals("From", StringComparison.OrdinalIgnoreCase) Then
                Dim a = Recipient.SplitAddress(strValue)
                SenderName = a(0)
                SenderEmailAddress = a(1)
                Return
            End If
            If strName.StartsWith("UserProperty.", StringComparison.OrdinalIgnoreCase) Then
                Dim i As Integer = strValue.IndexOf("|"c)
                Dim up = mProps.Add(strName.Substring(13), CType(CInt(Val(strValue.Substring(0, Math.Max(i, 0)))), OlUserPropertyType))
                Dim v As String = Regex.Replace(strValue.Substring(i + 1), "\\([\\rn])", Function(m) If(m.Groups(1).Value = "n", vbLf, If(m.Groups(1).Value = "r", vbCr, "\")))
                up.Value = If(up.Type = OlUserPropertyType.olNumber, CObj(Val(v)), v)
                Return
            End If
            If strName.Equals("Class", StringComparison.OrdinalIgnoreCase) Then Return
            Dim strProp As String = If(Aliases.ContainsKey(strName), Aliases(strName), strName)
            Dim p = StoredProperties().FirstOrDefault(Function(x) x.Name.Equals(strProp, StringComparison.OrdinalIgnoreCase))
            Try
                If p Is Nothing Then
                    Extra(strName) = strValue
                ElseIf p.PropertyType Is GetType(String) Then
                    p.SetValue(Me, strValue)
                ElseIf p.PropertyType Is GetType(Date) Then
                    p.SetValue(Me, ParseDate(strValue))
                ElseIf p.PropertyType Is GetType(Boolean) Then
                    p.SetValue(Me, {"true", "yes", "1", "-1"}.Contains(strValue.Trim().ToLowerInvariant()))
                ElseIf p.PropertyType.IsEnum Then
                    p.SetValue(Me, [Enum].Parse(p.PropertyType, strValue.Trim(), True))
                Else
                    p.SetValue(Me, Convert.ChangeType(Val(strValue), p.PropertyType, CultureInfo.InvariantCulture))
                End If
            Catch ex As Exception
                Extra(strName) = strValue
            End Try
        End Sub

        Friend Shared Function ParseDate(s As String) As Date
            Dim d As Date, o As DateTimeOffset
            s = Regex.Replace(s, "\s*\([^)]*\)\s*$", "").Trim()
            If Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse Date.TryParse(s, d) Then Return d
            If DateTimeOffset.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, o) Then Return o.LocalDateTime
            Return NoDate
        End Function

        ''' <summary>The item file's text: header lines (values that differ from a new item's), a blank line, the body.</summary>
        Friend Function Serialize() As String
            Dim fresh As OutlookItem = Create(ItemType)
            Dim lines As New List(Of KeyValuePair(Of String, String))
            If SenderName <> "" OrElse SenderEmailAddress <> "" Then lines.Add(New KeyValuePair(Of String, String)("From", Recipient.FormatAddress(SenderName, SenderEmailAddress)))
            For Each p In StoredProperties()
                Dim v As Object = p.GetValue(Me)
                If p.Name <> "MessageClass" AndAlso Object.Equals(v, p.GetValue(fresh)) Then Continue For
                Dim strText As String = If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), Convert.ToString(v, CultureInfo.InvariantCulture))
                Dim strName As String = Aliases.FirstOrDefault(Function(a) a.Value = p.Name).Key
                lines.Add(New KeyValuePair(Of String, String)(If(strName, p.Name), Regex.Replace(strText, "[\r\n]+", " ")))
            Next
            lines.AddRange(Extra)
            For Each up In mProps.List
                Dim v As String = Convert.ToString(up.Value, CultureInfo.InvariantCulture)
                lines.Add(New KeyValuePair(Of String, String)("UserProperty." & up.Name, CInt(up.Type) & "|" & v.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n")))
            Next
            Dim sb As New StringBuilder
            For Each kv In lines.OrderBy(Function(x) If(Array.IndexOf(FirstHeaders, x.Key) < 0, 99, Array.IndexOf(FirstHeaders, x.Key)))
                sb.Append(kv.Key).Append(": ").Append(kv.Value).Append(vbLf)
            Next
            sb.Append(vbLf).Append(If(mHTML <> "", mHTML, mBody).Replace(vbCrLf, vbLf)).Append(vbLf)
            Return sb.ToString()
        End Function

        ''' <summary>The HTML page SaveAs writes: a table of the item's main fields, then the body.</summary>
        Friend Function ToHtml(strHtmlPath As String) As String
            Dim rows As New List(Of String())
            If SenderName <> "" OrElse SenderEmailAddress <> "" Then rows.Add({"From", Recipient.FormatAddress(SenderName, SenderEmailAddress)})
            For Each pair In {"Sent|SentOn", "To|To", "Cc|CC", "Subject|Subject", "Location|Location", "Start|Start", "End|End", "Start Date|StartDate", "Due Date|DueDate", "Full Name|FullName", "E-mail|Email1Address", "Categories|Categories"}
                Dim p = [GetType]().GetProperty(pair.Split("|"c)(1))
                If p Is Nothing Then Continue For
                Dim v As Object = p.GetValue(Me)
                If TypeOf v Is Date Then v = If(CDate(v) = NoDate, "", CDate(v).ToString("yyyy-MM-dd HH:mm"))
                If CStr(v) <> "" Then rows.Add({pair.Split("|"c)(0), CStr(v)})
            Next
            Dim strNames As String = String.Join("; ", Attachments.List.Where(Function(a) a.ContentID() = "").Select(Function(a) a.FileName))
            If strNames <> "" Then rows.Add({"Attachments", strNames})
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""><title>" & Net.WebUtility.HtmlEncode(Subject) & "</title></head><body>" & vbLf & "<table>" & vbLf)
            For Each r In rows
                sb.Append("<tr><td><b>" & r(0) & ":</b></td><td>" & Net.WebUtility.HtmlEncode(r(1)) & "</td></tr>" & vbLf)
            Next
            sb.Append("</table>" & vbLf & "<hr>" & vbLf)
            If mHTML <> "" Then
                Dim m As Match = Regex.Match(mHTML, "<body[^>]*>(.*)</body>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                Dim strBody As String = If(m.Success, m.Groups(1).Value, mHTML)
                For Each a In Attachments.List.Where(Function(x) x.ContentID() <> "")
                    Directory.CreateDirectory(strHtmlPath & "_files")
                    a.SaveAsFile(Path.Combine(strHtmlPath & "_files", a.FileName))
                    strBody = strBody.Replace("cid:" & a.FileName, Path.GetFileName(strHtmlPath) & "_files/" & Uri.EscapeDataString(a.FileName))
                Next
                sb.Append(strBody)
            Else
                sb.Append("<div>" & Net.WebUtility.HtmlEncode(Body).Replace(vbCrLf, vbLf).Replace(vbLf, "<br>" & vbLf) & "</div>")
            End If
            Return sb.Append(vbLf & "</body></html>" & vbLf).ToString()
        End Function

        Friend Shared Function HtmlToText(strHtml As String) As String
            Dim s As String = Regex.Replace(strHtml, "<(head|style|script)[^>]*>.*?</\1\s*>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            s = Regex.Replace(s, "[\r\n]+", " ")
            s = Regex.Replace(s, "<br\s*/?>|</p\s*>|</div\s*>|</tr\s*>|</h\d\s*>|</li\s*>", vbCrLf, RegexOptions.IgnoreCase)
            s = Net.WebUtility.HtmlDecode(Regex.Replace(s, "<[^>]+>", ""))
            Return Regex.Replace(Regex.Replace(s, "[ \t]*\r\n[ \t]*", vbCrLf), "(\r\n){3,}", vbCrLf & vbCrLf).Trim()
        End Function
    End Class

    Public Class MailItem
        Inherits OutlookItem

        Public Property FlagStatus As Integer

        Friend Sub New()
            MessageClass = "IPM.Note"
        End Sub

        Friend Overrides ReadOnly Property ItemType As OlItemType
            Get
                Return OlItemType.olMailItem
            End Get
        End Property

        ''' <summary>A new unsaved mail "FW: subject" with the original's header lines, body and attachments.</summary>
        Public Function Forward() As MailItem
            Dim f As New MailItem With {.Mb = Mb, .Subject = "FW: " & Subject}
            Dim strHead As String = "-----Original Message-----" & vbCrLf & "From: " & Recipient.FormatAddress(SenderName, SenderEmailAddress) & vbCrLf &
                "Sent: " & If(SentOn = NoDate, "", SentOn.ToString("yyyy-MM-dd HH:mm")) & vbCrLf & "To: " & [To] & vbCrLf & If(CC <> "", "Cc: " & CC & vbCrLf, "") & "Subject: " & Subject
            If HTMLBody <> "" Then
                Dim strBlock As String = "<div><br><hr>" & Net.WebUtility.HtmlEncode(strHead).Replace(vbCrLf, "<br>") & "</div>"
                Dim re As New Regex("<body[^>]*>", RegexOptions.IgnoreCase)
                f.HTMLBody = If(re.IsMatch(HTMLBody), re.Replace(HTMLBody, "$0" & strBlock, 1), strBlock & HTMLBody)
            Else
                f.Body = vbCrLf & vbCrLf & strHead & vbCrLf & vbCrLf & Body
            End If
            For Each a In Attachments.List
                f.Attachments.AddData(a.FileName, a.ReadBytes())
            Next
            Return f
        End Function

        ''' <summary>Sends: stamps the sender (the mailbox owner when unset) and SentOn, saves into Sent Items.</summary>
        Public Sub Send()
            ' Nothing is delivered to the recipients; the item is only stamped and saved.
            ' Outlook's Send hands the message to its transport.
            If SenderName = "" AndAlso SenderEmailAddress = "" AndAlso Mb IsNot Nothing Then
                Dim own = Mb.Owner()
                SenderName = own(0)
                SenderEmailAddress = own(1)
            End If
            SentOn = Now
            If Mb Is Nothing Then
                Save()
            ElseIf FilePath Is Nothing Then
                Target = Mb.DefaultFolder(OlDefaultFolders.olFolderSentMail)
                Save()
            Else
                Save()
                Move(Mb.DefaultFolder(OlDefaultFolders.olFolderSentMail))
            End If
        End Sub
    End Class

    Public Class PostItem
        Inherits OutlookItem

        Friend Sub New()
            MessageClass = "IPM.Post"
        End Sub

        Friend Overrides ReadOnly Property ItemType As OlItemType
            Get
                Return OlItemType.olPostItem
            End Get
        End Property
    End Class

    Public Class AppointmentItem
        Inherits OutlookItem

        Private mState As OlRecurrenceState
        Public Property Start As Date = NoDate
        Public Property [End] As Date = NoDate
        Public Property Location As String = ""
        Public Property AllDayEvent As Boolean
        Public Property BusyStatus As Integer = 2
        Public Property Organizer As String = ""
        Public Property RequiredAttendees As String = ""
        Public Property OptionalAttendees As String = ""
        Public Property Resources As String = ""
        Public Property MeetingStatus As Integer
        Public Property IsRecurring As Boolean

        Friend Sub New()
            MessageClass = "IPM.Appointment"
        End Sub

        Friend Overrides ReadOnly Property ItemType As OlItemType
            Get
                Return OlItemType.olAppointmentItem
            End Get
        End Property

        ''' <summary>A recurring appointment read from its file is the series' master.</summary>
        Public Property RecurrenceState As OlRecurrenceState
            Get
                Return If(IsRecurring AndAlso mState = OlRecurrenceState.olApptNotRecurring, OlRecurrenceState.olApptMaster, mState)
            End Get
            Set(value As OlRecurrenceState)
                mState = value
            End Set
        End Property

        ''' <summary>Minutes from Start to End.</summary>
        Public ReadOnly Property Duration As Integer
            Get
                ' This value is read-only here and derived from Start and End, whereas Outlook's
                ' Duration can also be set, which moves End.
                Return If(Start = NoDate OrElse [End] = NoDate, 0, CInt(([End] - Start).TotalMinutes))
            End Get
        End Property

        Public Function GetRecurrencePattern() As RecurrencePattern
            Return New RecurrencePattern(Me)
        End Function
    End Class

    Public Class RecurrencePattern
        Private ReadOnly Master As AppointmentItem

        Friend Sub New(master As AppointmentItem)
            Me.Master = master
        End Sub

        ''' <summary>The series' appointment moved to StartDate (same length), as an occurrence.</summary>
        Public Function GetOccurrence(StartDate As Date) As AppointmentItem
            ' Any StartDate gives an occurrence, even one the series never reaches; Outlook raises
            ' an error when no occurrence starts at that date and time. Copy is a member-wise
            ' clone, so the occurrence shares the master's attachment and user-property
            ' collections.
            Dim o = CType(Master.Copy(), AppointmentItem)
            o.Start = StartDate
            o.End = StartDate + (Master.End - Master.Start)
            o.RecurrenceState = OlRecurrenceState.olApptOccurrence
            Return o
        End Function
    End Class

    Public Class TaskItem
        Inherits OutlookItem

        Public Property StartDate As Date = NoDate
        Public Property DueDate As Date = NoDate
        Public Property DateCompleted As Date = NoDate
        Public Property Status As Integer
        Public Property Complete As Boolean
        Public Property PercentComplete As Integer
        Public Property ResponseState As Integer
        Public Property Owner As String = ""
        Public Property Ownership As Integer
        Public Property Delegator As String = ""
        Public Property DelegationState As Integer
        Public Property Role As String = ""
        Public Property ContactNames As String = ""
        Public Property StatusOnCompletionRecipients As String = ""
        Public Property StatusUpdateRecipients As String = ""
        Public Property TeamTask As Boolean
        Public Property TotalWork As Integer
        Public Property ActualWork As Integer
        Public Property IsRecurring As Boolean

        Friend Sub New()
            MessageClass = "IPM.Task"
        End Sub

        Friend Overrides ReadOnly Property ItemType As OlItemType
            Get
                Return OlItemType.olTaskItem
            End Get
        End Property
    End Class

    Public Class ContactItem
        Inherits OutlookItem

        Public Property FullName As String = ""
        Public Property CompanyName As String = ""
        Public Property Email1Address As String = ""
        Public Property Email2Address As String = ""
        Public Property Email3Address As String = ""

        Friend Sub New()
            MessageClass = "IPM.Contact"
        End Sub

        Friend Overrides ReadOnly Property ItemType As OlItemType
            Get
                Return OlItemType.olContactItem
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The files in "&lt;item file&gt;.attachments". Add and Delete take effect in that folder when
    ''' the item is saved.
    ''' </summary>
    Public Class Attachments
        Inherits StubCollection(Of Attachment)

        Friend ReadOnly Owner As OutlookItem
        Private ReadOnly Removed As New List(Of String)

        Friend Sub New(owner As OutlookItem)
            Me.Owner = owner
            If owner.FilePath IsNot Nothing AndAlso Directory.Exists(owner.FilePath & ".attachments") Then
                For Each f In Directory.GetFiles(owner.FilePath & ".attachments").OrderBy(Function(x) x, StringComparer.OrdinalIgnoreCase)
                    List.Add(New Attachment(Me, Path.GetFileName(f)) With {.Stored = f})
                Next
            End If
        End Sub

        ''' <summary>Adds the file Source (read now), named DisplayName when one is given.</summary>
        Public Function Add(Source As Object, Optional Type As Object = Nothing, Optional Position As Object = Nothing, Optional DisplayName As Object = Nothing) As Attachment
            ' Type and Position are ignored, so every attachment is held by value, as the source
            ' file's bytes read at this call. Outlook also accepts by-reference and embedded-item
            ' attachment types.
            Dim strSource As String = Mailbox.NormPath(CStr(Source))
            Dim strName As String = If(DisplayName Is Nothing OrElse CStr(DisplayName) = "", Path.GetFileName(strSource), Mailbox.SafeName(CStr(DisplayName)))
            Return AddData(strName, File.ReadAllBytes(strSource))
        End Function

        Friend Function AddData(strName As String, data As Byte()) As Attachment
            Dim a As New Attachment(Me, strName) With {.Data = data}
            List.Add(a)
            Return a
        End Function

        Friend Sub Remove(a As Attachment)
            List.Remove(a)
            If a.Stored IsNot Nothing Then Removed.Add(a.Stored)
        End Sub

        ''' <summary>blnOwn: apply the changes to the item's own folder; else copy every attachment into strDir.</summary>
        Friend Sub WriteAll(strDir As String, blnOwn As Boolean)
            If blnOwn Then
                For Each f In Removed
                    If File.Exists(f) Then File.Delete(f)
                Next
                Removed.Clear()
            End If
            For Each a In List
                If blnOwn AndAlso a.Stored IsNot Nothing Then Continue For
                Directory.CreateDirectory(strDir)
                Dim p As String = Mailbox.FreeName(strDir, a.FileName)
                File.WriteAllBytes(p, a.ReadBytes())
                If blnOwn Then
                    a.Stored = p
                    a.Name = Path.GetFileName(p)
                    a.Data = Nothing
                End If
            Next
            If Directory.Exists(strDir) AndAlso Not Directory.EnumerateFileSystemEntries(strDir).Any() Then Directory.Delete(strDir)
        End Sub
    End Class

    Public Class Attachment
        Private ReadOnly Owner As Attachments
        Friend Name As String
        Friend Stored As String
        Friend Data As Byte()

        Friend Sub New(owner As Attachments, strName As String)
            Me.Owner = owner
            Name = strName
        End Sub

        Public ReadOnly Property FileName As String
            Get
                Return Name
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                Return If(Data IsNot Nothing, Data.Length, CInt(New FileInfo(Stored).Length))
            End Get
        End Property

        ''' <summary>Writes the attachment's contents to Path.</summary>
        Public Sub SaveAsFile(Path As String)
            File.WriteAllBytes(Mailbox.NormPath(Path), ReadBytes())
        End Sub

        ''' <summary>Removes it from the item; its file goes when the item is saved.</summary>
        Public Sub Delete()
            Owner.Remove(Me)
        End Sub

        Friend Function ReadBytes() As Byte()
            Return If(Data, File.ReadAllBytes(Stored))
        End Function

        ''' <summary>The file name, when the item's HTML body shows it as "cid:name" (an inline image); else "".</summary>
        Friend Function ContentID() As String
            Return If(Owner.Owner.HTMLBody.IndexOf("cid:" & Name, StringComparison.OrdinalIgnoreCase) >= 0, Name, "")
        End Function
    End Class

    Public Class UserProperties
        Inherits StubCollection(Of UserProperty)

        Friend Sub New()
        End Sub

        ''' <summary>Adds the property (or returns the one of that name that is there).</summary>
        Public Function Add(Name As String, Type As OlUserPropertyType, Optional AddToFolderFields As Object = Nothing, Optional DisplayFormat As Object = Nothing) As UserProperty
            Dim p As UserProperty = Find(Name)
            If p Is Nothing Then
                p = New UserProperty(Name, Type)
                List.Add(p)
            End If
            Return p
        End Function

        ''' <summary>The property of that name, or Nothing.</summary>
        Public Function Find(Name As String, Optional Custom As Object = Nothing) As UserProperty
            ' Custom is ignored, so only this item's user properties are searched, whatever Custom
            ' asks for.
            Return List.FirstOrDefault(Function(x) String.Equals(x.Name, Name, StringComparison.OrdinalIgnoreCase))
        End Function

        Friend Overrides Function KeyOf(x As UserProperty) As String
            Return x.Name
        End Function
    End Class

    Public Class UserProperty
        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As OlUserPropertyType
        Public Property Value As Object

        Friend Sub New(strName As String, t As OlUserPropertyType)
            Name = strName
            Type = t
            Value = If(t = OlUserPropertyType.olNumber, CObj(0), "")
        End Sub
    End Class

    Public Class Recipients
        Inherits StubCollection(Of Recipient)

        Friend Sub New(lst As IEnumerable(Of Recipient))
            MyBase.New(lst)
        End Sub
    End Class

    ''' <summary>A name and address; Resolve looks the name up among the mailbox's known addresses.</summary>
    Public Class Recipient
        Private ReadOnly Mb As Mailbox
        Public Property Name As String
        Public Property Address As String

        Friend Sub New(mb As Mailbox, strName As String, strAddress As String)
            Me.Mb = mb
            Name = strName
            Address = strAddress
        End Sub

        Public Function Resolve() As Boolean
            ' Any name containing "@" resolves to itself. Otherwise only an exact,
            ' case-insensitive name match in the mailbox's address list counts, unlike Outlook,
            ' which also resolves partial names.
            If Address = "" AndAlso Name.Contains("@") Then Address = Name
            If Address = "" AndAlso Mb IsNot Nothing Then
                For Each e In Mb.AddressList()
                    If String.Equals(e(0), Name, StringComparison.OrdinalIgnoreCase) AndAlso e(1) <> "" Then
                        Name = e(0)
                        Address = e(1)
                        Exit For
                    End If
                Next
            End If
            Return Address <> ""
        End Function

        Public ReadOnly Property EntryID As String
            Get
                Return Mailbox.ToHex("AB:" & FormatAddress(Name, Address))
            End Get
        End Property

        ''' <summary>"Name &lt;address&gt;" gives both; a bare address is also the name.</summary>
        Friend Shared Function SplitAddress(s As String) As String()
            Dim m As Match = Regex.Match(s, "^\s*""?([^""<]*?)""?\s*<([^>]*)>\s*$")
            If m.Success Then Return {If(m.Groups(1).Value <> "", m.Groups(1).Value, m.Groups(2).Value), m.Groups(2).Value.Trim()}
            s = s.Trim()
            Return {s, If(s.Contains("@"), s, "")}
        End Function

        Friend Shared Function FormatAddress(strName As String, strAddress As String) As String
            If strAddress = "" OrElse strAddress = strName Then Return If(strName <> "", strName, strAddress)
            Return If(strName = "", strAddress, strName & " <" & strAddress & ">")
        End Function

        Friend Shared Function Parse(mb As Mailbox, strList As String) As IEnumerable(Of Recipient)
            Return strList.Split(";"c).Where(Function(s) s.Trim() <> "").Select(Function(s)
                                                                                      Dim a = SplitAddress(s)
                                                                                      Return New Recipient(mb, a(0), a(1))
                                                                                  End Function).ToList()
        End Function
    End Class

    Public Class AddressEntry
        Private ReadOnly Mb As Mailbox
        Private ReadOnly Name As String
        Private ReadOnly Address As String

        Friend Sub New(mb As Mailbox, strName As String, strAddress As String)
            Me.Mb = mb
            Name = strName
            Address = strAddress
        End Sub

        ''' <summary>A contact of the mailbox with this address, or Nothing.</summary>
        Public Function GetContact() As ContactItem
            If Mb Is Nothing OrElse Address = "" Then Return Nothing
            Dim fld = Mb.DefaultFolder(OlDefaultFolders.olFolderContacts)
            For Each it In Mb.AllItems(fld)
                Dim c = TryCast(it, ContactItem)
                If c IsNot Nothing AndAlso {c.Email1Address, c.Email2Address, c.Email3Address}.Contains(Address, StringComparer.OrdinalIgnoreCase) Then Return c
            Next
            Return Nothing
        End Function

        Public ReadOnly Property AddressEntryUserType As OlAddressEntryUserType
            Get
                Return If(GetContact() IsNot Nothing, OlAddressEntryUserType.olOutlookContactAddressEntry, OlAddressEntryUserType.olSmtpAddressEntry)
            End Get
        End Property

        ''' <summary>Shows the name and address (and writes them to standard output).</summary>
        Public Sub Details(Optional HWnd As Object = Nothing)
            Dim lines As New List(Of String) From {"Name: " & Name, "Address: " & Address}
            For Each l In lines
                Console.WriteLine(l)
            Next
            StubWindows.ShowLines(Name, lines, Nothing, True)
        End Sub
    End Class

End Namespace
