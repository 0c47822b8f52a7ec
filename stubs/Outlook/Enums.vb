' Stand-in for Microsoft Outlook's object model (Microsoft.Office.Interop.Outlook), written for this
' project: the enums and the collection base the project's code names. Values follow the numbers the
' callers pass literally (SaveAs 5, GetDefaultFolder 5 and 6).
Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
        olContactItem = 2
        olTaskItem = 3
        olPostItem = 6
    End Enum

    Public Enum OlDefaultFolders
        olFolderDeletedItems = 3
        olFolderOutbox = 4
        olFolderSentMail = 5
        olFolderInbox = 6
        olFolderCalendar = 9
        olFolderContacts = 10
        olFolderTasks = 13
        olFolderDrafts = 16
        olPublicFoldersAllPublicFolders = 18
    End Enum

    Public Enum OlFolderDisplayMode
        olFolderDisplayNormal = 0
    End Enum

    Public Enum OlUserPropertyType
        olText = 1
        olNumber = 3
    End Enum

    Public Enum OlRecurrenceState
        olApptNotRecurring = 0
        olApptMaster = 1
        olApptOccurrence = 2
        olApptException = 3
    End Enum

    Public Enum OlAddressEntryUserType
        olOutlookContactAddressEntry = 10
        olSmtpAddressEntry = 30
    End Enum

    ''' <summary>Attachments.Add's second argument; the Helper uses olByValue unqualified.</summary>
    Public Enum OlAttachmentType
        olByValue = 1
    End Enum

    ''' <summary>The value of an item's Class property.</summary>
    Public Enum OlObjectClass
        olAppointment = 26
        olContact = 40
        olMail = 43
        olPost = 45
        olTask = 48
    End Enum

    ''' <summary>
    ''' Base of the stand-in's collections: 1-based Item (by number, or by name where the collection
    ''' has names), Count and For Each.
    ''' </summary>
    Public Class StubCollection(Of T)
        Implements IEnumerable

        Friend ReadOnly List As New List(Of T)

        Friend Sub New()
        End Sub

        Friend Sub New(items As IEnumerable(Of T))
            List.AddRange(items)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Object) As T
            Get
                If TypeOf Index Is String Then
                    For Each x In List
                        If String.Equals(KeyOf(x), CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return x
                    Next
                    Throw New ArgumentException("The object '" & CStr(Index) & "' could not be found.")
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property

        ''' <summary>The name an item is found by when Item is given a string.</summary>
        Friend Overridable Function KeyOf(x As T) As String
            Return Nothing
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
