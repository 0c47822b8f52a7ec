' Builds default document file names for Outlook items by reading up to three configured fields
' and joining them with configured separators. GetValueFromItem is the single read path. It asks
' mRedemption for a wrapper of the item and reads the address and name fields through
' GetSafeFieldValue. It falls back to late-bound reads in GetOutlookValueFromObjectModel for names
' outside that set, or when no wrapper is obtained. The two name builders pick their field and
' separator settings from objGlobalSettings by message class, and the LoadCombo routines offer the
' field and separator labels that those settings store.
Imports PeldeNor.DocumentExporterHelper

''' <summary>
''' The module keeps no fields of its own; the only shared state it reads is the settings object in
''' mGlobal, through objGlobalSettings.DateFormatToUse and the strDefaultName and
''' strBatchDefaultName members.
''' </summary>
Public Module mDeriveNameFromOutlookItem
    'GetSafeFieldValue: Gives SafeItemProperty from the original Item
    Public Function GetSafeFieldValue(ByVal objSafeItem As Object, ByVal strFieldName As String, ByRef strValue As Object) As Boolean

        ' Under Resume Next, a property the wrapped item lacks, or one that fails, leaves strValue
        ' as the caller passed it while the function still returns True. The Boolean result only
        ' says whether the name belongs to the wrapper set, not whether the read worked.
        On Error Resume Next

        ' False stays for any name outside the four Case groups, which tells GetValueFromItem to
        ' ask the object model instead.
        Dim bolGetSafeFieldValue As Boolean = False

        Select Case strFieldName

            ' Each group sets the flag before it reads the property, so a name in a group returns
            ' True even when its read fails.
            Case "ReceivedByName", "SenderEmailAddress", "SenderName", "To", "SentOnBehalfOfName", "ReceivedOnBehalfOfName", "ReplyRecipientNames", "BCC", "CC", "Recipients"

                bolGetSafeFieldValue = True

                ' Inside a group the name is matched a second time to choose the property; a name
                ' listed in the Case line but missing from this If chain would return True with
                ' strValue untouched.
                If strFieldName = "ReceivedByName" Then
                    strValue = objSafeItem.ReceivedByName
                ElseIf strFieldName = "SenderEmailAddress" Then
                    ' SenderEmailAddress is taken from the Sender entry's SmtpAddress, not from a
                    ' SenderEmailAddress property. A Sender of Nothing makes this read fail, and
                    ' Resume Next then leaves strValue unchanged.
                    strValue = objSafeItem.Sender.SmtpAddress

                ElseIf strFieldName = "SenderName" Then
                    strValue = objSafeItem.SenderName
                ElseIf strFieldName = "To" Then
                    strValue = objSafeItem.To
                ElseIf strFieldName = "SentOnBehalfOfName" Then
                    strValue = objSafeItem.SentOnBehalfOfName
                ElseIf strFieldName = "ReceivedOnBehalfOfName" Then
                    strValue = objSafeItem.ReceivedOnBehalfOfName
                ElseIf strFieldName = "Recipients" Then
                    ' Recipients is answered from the safe item with its recipient names joined by
                    ' "; ", so the object model is never asked for it.
                    strValue = GetRecipientNames(objSafeItem.Recipients)
                ElseIf strFieldName = "ReplyRecipientNames" Then            'ReplyRecipientNames
                    strValue = objSafeItem.ReplyRecipientNames
                ElseIf strFieldName = "BCC" Then                  'BCC
                    strValue = objSafeItem.BCC
                ElseIf strFieldName = "CC" Then                   'CC
                    ' The lower-case cc still reaches the CC property, because late-bound member
                    ' lookup in Visual Basic ignores case.
                    strValue = objSafeItem.cc
                End If


            ' This group is the attendee and organizer set; the same names also have cases in
            ' GetOutlookValueFromObjectModel, which are used only when no wrapper is obtained.
            Case "OptionalAttendees", "Organizer", "RequiredAttendees", "Resources", "NetMeetingOrganizerAlias"
                bolGetSafeFieldValue = True
                If strFieldName = "OptionalAttendees" Then
                    strValue = objSafeItem.OptionalAttendees
                ElseIf strFieldName = "Organizer" Then
                    strValue = objSafeItem.Organizer
                ElseIf strFieldName = "RequiredAttendees" Then
                    strValue = objSafeItem.RequiredAttendees
                ElseIf strFieldName = "Resources" Then
                    strValue = objSafeItem.Resources
                ElseIf strFieldName = "NetMeetingOrganizerAlias" Then
                    strValue = objSafeItem.NetMeetingOrganizerAlias
                End If

                'JournalItem.ContactNames,ContactItem.Delegator,
            Case "ContactNames", "Delegator", "Owner", "StatusOnCompletionRecipients", "StatusUpdateRecipients"
                ' ContactNames, Delegator and Owner are offered by LoadComboTaskFields, so task
                ' names built with a wrapper present are read here rather than through the object
                ' model.
                bolGetSafeFieldValue = True
                If strFieldName = "ContactNames" Then         'ContactNames
                    strValue = objSafeItem.ContactNames
                ElseIf strFieldName = "Delegator" Then        'Delegator
                    strValue = objSafeItem.Delegator
                ElseIf strFieldName = "Owner" Then            'Owner
                    strValue = objSafeItem.Owner
                ElseIf strFieldName = "StatusOnCompletionRecipients" Then            'StatusOnCompletionRecipients
                    strValue = objSafeItem.StatusOnCompletionRecipients
                ElseIf strFieldName = "StatusUpdateRecipients" Then            'StatusUpdateRecipients
                    strValue = objSafeItem.StatusUpdateRecipients
                End If
            Case "Email1Address", "Email1AddressType", "Email1DisplayName", "Email1EntryID", "Email2Address", "Email2AddressType", "Email2DisplayName", "Email2EntryID", "Email3Address", "Email3AddressType", "Email3DisplayName", "Email3EntryID", "IMAddress", "ReferredBy"
                ' None of the Email1 to Email3, IMAddress or ReferredBy names is offered by the
                ' LoadCombo lists in this module, so they are reached only when a settings field
                ' already holds one of them.
                bolGetSafeFieldValue = True
                If strFieldName = "Email1Address" Then
                    strValue = objSafeItem.Email1Address
                ElseIf strFieldName = "Email1AddressType" Then
                    strValue = objSafeItem.Email1AddressType
                ElseIf strFieldName = "Email1DisplayName" Then
                    strValue = objSafeItem.Email1DisplayName
                ElseIf strFieldName = "Email1EntryID" Then
                    strValue = objSafeItem.Email1EntryID
                ElseIf strFieldName = "Email2Address" Then
                    strValue = objSafeItem.Email2Address
                ElseIf strFieldName = "Email2AddressType" Then
                    strValue = objSafeItem.Email2AddressType
                ElseIf strFieldName = "Email2DisplayName" Then
                    strValue = objSafeItem.Email2DisplayName
                ElseIf strFieldName = "Email2EntryID" Then
                    strValue = objSafeItem.Email2EntryID
                ElseIf strFieldName = "Email3Address" Then
                    strValue = objSafeItem.Email3Address
                ElseIf strFieldName = "Email3AddressType" Then
                    strValue = objSafeItem.Email3AddressType
                ElseIf strFieldName = "Email3DisplayName" Then
                    strValue = objSafeItem.Email3DisplayName
                ElseIf strFieldName = "Email3EntryID" Then
                    strValue = objSafeItem.Email3EntryID
                ElseIf strFieldName = "IMAddress" Then
                    strValue = objSafeItem.IMAddress
                ElseIf strFieldName = "ReferredBy" Then
                    strValue = objSafeItem.ReferredBy
                End If
                '--------------------------------------------------
            Case Else
                ' Unknown names, including the empty name of an unused field slot, clear strValue
                ' and return False, so GetValueFromItem retries them through the object model.
                strValue = ""
        End Select

        '--------------------------------------------------

        Err.Clear()
        ' The Err.Clear just before this keeps a swallowed property failure from staying in Err
        ' for the caller.
        Return bolGetSafeFieldValue

    End Function


    ''' <summary>
    ''' Reads one named property from the original item by late binding and returns it as an Object.
    ''' Date fields may be formatted to text, some fields go through mOutlookCode.GetEnumString, and
    ''' every other field is returned as read. A name that matches no case returns vbNullString.
    ''' </summary>
    Public Function GetOutlookValueFromObjectModel(ByVal objOutlookItem As Object, ByVal strField As String) As Object

        ' vbNullString is a null String; GetValueFromItem turns it into Nothing, and the name
        ' builders treat Nothing as equal to "" and concatenate it as nothing.
        Dim objRet As Object = vbNullString
        ' DateRet holds the raw date so that every date case can share the same two-way formatting
        ' step.
        Dim DateRet As Date = Nothing
        ' A failed read jumps to L_ErrorHandler, except in the ReceivedTime and SentOn cases,
        ' which switch to Resume Next for their own reads.
        On Error GoTo L_ErrorHandler

        Select Case strField

            ' Each date case formats with DateFormatToUse when that setting is not empty; for
            ' example, a format of "yyyyMMdd" turns the date into eight digits. With an empty
            ' setting the Date itself is returned, and it becomes text later through the implicit
            ' String conversion in GetValueFromItem, which follows the current culture.
            Case "DeferredDeliveryTime"
                DateRet = objOutlookItem.DeferredDeliveryTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "CreationTime"
                DateRet = objOutlookItem.CreationTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "DateCompleted"
                DateRet = objOutlookItem.DateCompleted
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "LastModificationTime"
                DateRet = objOutlookItem.LastModificationTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "ReceivedTime"
                ' Because of Resume Next, a failing ReceivedTime read is not reported; the case
                ' goes on and formats DateRet as it stood before the read.
                On Error Resume Next
                DateRet = objOutlookItem.ReceivedTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "ReminderTime"
                DateRet = objOutlookItem.ReminderTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "ReplyTime"
                DateRet = objOutlookItem.ReplyTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "Start"
                DateRet = objOutlookItem.Start
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "StartDate"
                DateRet = objOutlookItem.StartDate
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "Birthday"
                DateRet = objOutlookItem.Birthday
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "DueDate"
                DateRet = objOutlookItem.DueDate
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            ' End is a reserved word in Visual Basic, yet the late-bound objOutlookItem.End still
            ' resolves to the item's End property after the member-access dot.
            Case "End"
                DateRet = objOutlookItem.End
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "ExpiryTime"
                DateRet = objOutlookItem.ExpiryTime
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            Case "SentOn"
                ' SentOn switches to Resume Next too, and Err is cleared so nothing reaches the
                ' handler. A failed read sets DateRet to the current time for the formatting that
                ' follows.
                On Error Resume Next
                DateRet = objOutlookItem.SentOn
                If Err.Number <> 0 Then
                    DateRet = Now()
                End If
                Err.Clear()
                If mGlobal.objGlobalSettings.DateFormatToUse <> "" Then
                    objRet = DateRet.ToString(mGlobal.objGlobalSettings.DateFormatToUse)
                Else
                    objRet = DateRet
                End If
            ' Plain cases return the property as read, so its runtime type passes through to the
            ' caller's String conversion; for example, a Boolean True becomes "True" and a number
            ' such as Size becomes its digits.
            Case "Subject"
                objRet = objOutlookItem.Subject
            Case "AlternateRecipientAllowed"
                objRet = objOutlookItem.AlternateRecipientAllowed
            Case "AutoForwarded"
                objRet = objOutlookItem.AutoForwarded
            Case "DeleteAfterSubmit"
                objRet = objOutlookItem.DeleteAfterSubmit
            Case "FlagRequest"
                objRet = objOutlookItem.FlagRequest
            Case "OriginatorDeliveryReportRequested"
                objRet = objOutlookItem.OriginatorDeliveryReportRequested
            Case "ReadReceiptRequested"
                objRet = objOutlookItem.ReadReceiptRequested
            ' ReceivedByName, ReceivedOnBehalfOfName, ReplyRecipientNames, SenderName,
            ' SenderEmailAddress and SentOnBehalfOfName are also in GetSafeFieldValue's set, so
            ' these cases run only when GetValueFromItem gets no wrapper.
            Case "ReceivedByName"
                objRet = objOutlookItem.ReceivedByName
            Case "ReceivedOnBehalfOfName"
                objRet = objOutlookItem.ReceivedOnBehalfOfName
            Case "RecipientReassignmentProhibited"
                objRet = objOutlookItem.RecipientReassignmentProhibited
            Case "ReplyRecipientNames"
                objRet = objOutlookItem.ReplyRecipientNames
            Case "SenderName"
                objRet = objOutlookItem.SenderName
            Case "SenderEmailAddress"
                ' This reads the item's own SenderEmailAddress property, which is a different
                ' property from the Sender.SmtpAddress read in GetSafeFieldValue, so the two paths
                ' need not give the same text.
                objRet = objOutlookItem.SenderEmailAddress
            Case "Sent"
                objRet = objOutlookItem.Sent
            Case "SentOnBehalfOfName"
                objRet = objOutlookItem.SentOnBehalfOfName
            Case "Submitted"
                objRet = objOutlookItem.Submitted
            Case "VotingResponse"
                objRet = objOutlookItem.VotingResponse
            '---------------------- AppointmentItem ----------------------
            Case "AllDayEvent"
                objRet = objOutlookItem.AllDayEvent
            Case "BillingInformation"
                objRet = objOutlookItem.BillingInformation
            Case "BusyStatus"
                ' Enum-valued fields here are passed to mOutlookCode.GetEnumString with the
                ' lower-cased field name as the first argument and the raw property value as the
                ' second.
                objRet = mOutlookCode.GetEnumString(LCase("BusyStatus"), objOutlookItem.BusyStatus)
            Case "Categories"
                objRet = objOutlookItem.Categories
            Case "Companies"
                objRet = objOutlookItem.Companies
            Case "ConversationIndex"
                objRet = objOutlookItem.ConversationIndex
            Case "ConversationTopic"
                objRet = objOutlookItem.ConversationTopic
            Case "Duration"
                objRet = objOutlookItem.Duration
            Case "EntryID"
                objRet = objOutlookItem.EntryID
            Case "Importance"
                objRet = mOutlookCode.GetEnumString(LCase("Importance"), objOutlookItem.Importance)
            Case "IsRecurring"
                objRet = objOutlookItem.IsRecurring
            Case "RecurrenceState"
                objRet = objOutlookItem.RecurrenceState
            Case "Location"
                objRet = objOutlookItem.Location
            Case "MeetingStatus"
                objRet = mOutlookCode.GetEnumString(LCase("MeetingStatus"), objOutlookItem.MeetingStatus)
            Case "MeetingWorkspaceURL"
                objRet = objOutlookItem.MeetingWorkspaceURL
            Case "MessageClass"
                objRet = objOutlookItem.MessageClass
            Case "Mileage"
                objRet = objOutlookItem.Mileage
            Case "NoAging"
                objRet = objOutlookItem.NoAging
            ' OptionalAttendees, Organizer, RequiredAttendees and Resources are also answered by
            ' GetSafeFieldValue, so these reads serve only the case with no wrapper.
            Case "OptionalAttendees"
                objRet = objOutlookItem.OptionalAttendees
            Case "Organizer"
                objRet = objOutlookItem.Organizer
            Case "ReminderMinutesBeforeStart"
                objRet = objOutlookItem.ReminderMinutesBeforeStart
            Case "ReminderOverrideDefault"
                objRet = objOutlookItem.ReminderOverrideDefault
            Case "ReminderPlaySound"
                objRet = objOutlookItem.ReminderPlaySound
            Case "ReminderSet"
                objRet = objOutlookItem.ReminderSet
            Case "ReminderSoundFile"
                objRet = objOutlookItem.ReminderSoundFile
            Case "RequiredAttendees"
                objRet = objOutlookItem.RequiredAttendees
            Case "Resources"
                objRet = objOutlookItem.Resources
            Case "Recipients"
                ' Recipients is joined by GetRecipientNames on both paths, so the text has the
                ' same form whether or not a wrapper exists.
                objRet = GetRecipientNames(objOutlookItem.Recipients)
            Case "ResponseRequested"
                objRet = objOutlookItem.ResponseRequested
            Case "ResponseStatus"
                objRet = mOutlookCode.GetEnumString(LCase("ResponseStatus"), objOutlookItem.ResponseStatus)
            Case "Sensitivity"
                objRet = mOutlookCode.GetEnumString(LCase("Sensitivity"), objOutlookItem.Sensitivity)
            Case "Size"
                objRet = objOutlookItem.Size
            Case "UnRead"
                objRet = objOutlookItem.UnRead
            '---------------------- TaskItem ----------------------
            Case "ActualWork"
                objRet = objOutlookItem.ActualWork
            Case "CardData"
                objRet = objOutlookItem.CardData
            Case "Complete"
                objRet = objOutlookItem.Complete
            ' ContactNames, Delegator, Owner, StatusOnCompletionRecipients and
            ' StatusUpdateRecipients also belong to GetSafeFieldValue's set, so these cases run
            ' only without a wrapper.
            Case "ContactNames"
                objRet = objOutlookItem.ContactNames
            Case "DelegationState"
                objRet = mOutlookCode.GetEnumString(LCase("DelegationState"), objOutlookItem.DelegationState)
            Case "Delegator"
                objRet = objOutlookItem.Delegator
            Case "Ordinal"
                objRet = objOutlookItem.Ordinal
            Case "Owner"
                objRet = objOutlookItem.Owner
            Case "Ownership"
                objRet = mOutlookCode.GetEnumString(LCase("Ownership"), objOutlookItem.Ownership)
            Case "PercentComplete"
                objRet = objOutlookItem.PercentComplete
            Case "ResponseState"
                objRet = objOutlookItem.ResponseState
            Case "Role"
                objRet = objOutlookItem.Role
            Case "SchedulePlusPriority"
                objRet = objOutlookItem.SchedulePlusPriority
            Case "Status"
                objRet = mOutlookCode.GetEnumString(LCase("Status"), objOutlookItem.Status)
            Case "StatusOnCompletionRecipients"
                objRet = objOutlookItem.StatusOnCompletionRecipients
            Case "StatusUpdateRecipients"
                objRet = objOutlookItem.StatusUpdateRecipients
            Case "TeamTask"
                objRet = objOutlookItem.TeamTask
            Case "TotalWork"
                objRet = objOutlookItem.TotalWork
            '---------------------- ContactItem ----------------------
            Case "AssistantName"
                objRet = objOutlookItem.AssistantName
            Case "AssistantTelephoneNumber"
                objRet = objOutlookItem.AssistantTelephoneNumber
            Case "Business2TelephoneNumber"
                objRet = objOutlookItem.Business2TelephoneNumber
            Case "BusinessAddress"
                objRet = objOutlookItem.BusinessAddress
            Case "BusinessAddressCity"
                objRet = objOutlookItem.BusinessAddressCity
            Case "BusinessAddressCountry"
                objRet = objOutlookItem.BusinessAddressCountry
            Case "BusinessAddressPostalCode"
                objRet = objOutlookItem.BusinessAddressPostalCode
            Case "BusinessAddressPostOfficeBox"
                objRet = objOutlookItem.BusinessAddressPostOfficeBox
            Case "BusinessAddressState"
                objRet = objOutlookItem.BusinessAddressState
            Case "BusinessAddressStreet"
                objRet = objOutlookItem.BusinessAddressStreet
            Case "BusinessFaxNumber"
                objRet = objOutlookItem.BusinessFaxNumber
            Case "BusinessHomePage"
                objRet = objOutlookItem.BusinessHomePage
            Case "BusinessTelephoneNumber"
                objRet = objOutlookItem.BusinessTelephoneNumber
            Case "CallbackTelephoneNumber"
                objRet = objOutlookItem.CallbackTelephoneNumber
            Case "CarTelephoneNumber"
                objRet = objOutlookItem.CarTelephoneNumber
            Case "Children"
                objRet = objOutlookItem.Children
            Case "CompanyMainTelephoneNumber"
                objRet = objOutlookItem.CompanyMainTelephoneNumber
            Case "CompanyName"
                objRet = objOutlookItem.CompanyName
            Case "ComputerNetworkName"
                objRet = objOutlookItem.ComputerNetworkName
            Case "CustomerID"
                objRet = objOutlookItem.CustomerID
            Case "Department"
                objRet = objOutlookItem.Department
            Case "FileAs"
                objRet = objOutlookItem.FileAs
            Case "FirstName"
                objRet = objOutlookItem.FirstName
            Case "FTPSite"
                objRet = objOutlookItem.FTPSite
            Case "FullName"
                objRet = objOutlookItem.FullName
            Case "Gender"
                objRet = mOutlookCode.GetEnumString(LCase("Gender"), objOutlookItem.Gender)
            Case "GovernmentIDNumber"
                objRet = objOutlookItem.GovernmentIDNumber
            Case "HasPicture"
                objRet = objOutlookItem.HasPicture
            Case "Hobby"
                objRet = objOutlookItem.Hobby
            Case "Home2TelephoneNumber"
                objRet = objOutlookItem.Home2TelephoneNumber
            Case "HomeAddress"
                objRet = objOutlookItem.HomeAddress
            Case "HomeAddressCity"
                objRet = objOutlookItem.HomeAddressCity
            Case "HomeAddressCountry"
                objRet = objOutlookItem.HomeAddressCountry
            Case "HomeAddressPostOfficeBox"
                objRet = objOutlookItem.HomeAddressPostOfficeBox
            Case "HomeAddressState"
                objRet = objOutlookItem.HomeAddressState
            Case "HomeAddressStreet"
                objRet = objOutlookItem.HomeAddressStreet
            Case "HomeFaxNumber"
                objRet = objOutlookItem.HomeFaxNumber
            Case "HomeTelephoneNumber"
                objRet = objOutlookItem.HomeTelephoneNumber
            ' IMAddress and ReferredBy also have cases in GetSafeFieldValue, so this read is
            ' reached only when no wrapper is obtained.
            Case "IMAddress"
                objRet = objOutlookItem.IMAddress
            Case "Initials"
                objRet = objOutlookItem.Initials
            Case "InternetFreeBusyAddress"
                objRet = objOutlookItem.InternetFreeBusyAddress
            Case "ISDNNumber"
                objRet = objOutlookItem.ISDNNumber
            Case "JobTitle"
                objRet = objOutlookItem.JobTitle
            Case "Journal"
                objRet = objOutlookItem.Journal
            Case "Language"
                objRet = objOutlookItem.Language
            Case "LastName"
                objRet = objOutlookItem.LastName
            Case "MailingAddress"
                objRet = objOutlookItem.MailingAddress
            Case "MailingAddressCity"
                objRet = objOutlookItem.MailingAddressCity
            Case "MailingAddressCountry"
                objRet = objOutlookItem.MailingAddressCountry
            Case "MailingAddressPostalCode"
                objRet = objOutlookItem.MailingAddressPostalCode
            Case "MailingAddressPostOfficeBox"
                objRet = objOutlookItem.MailingAddressPostOfficeBox
            Case "MailingAddressState"
                objRet = objOutlookItem.MailingAddressState
            Case "MailingAddressStreet"
                objRet = objOutlookItem.MailingAddressStreet
            Case "ManagerName"
                objRet = objOutlookItem.ManagerName
            Case "MiddleName"
                objRet = objOutlookItem.MiddleName
            Case "MobileTelephoneNumber"
                objRet = objOutlookItem.MobileTelephoneNumber
            Case "NetMeetingServer"
                objRet = objOutlookItem.NetMeetingServer
            Case "NickName"
                objRet = objOutlookItem.NickName
            Case "OfficeLocation"
                objRet = objOutlookItem.OfficeLocation
            Case "OrganizationalIDNumber"
                objRet = objOutlookItem.OrganizationalIDNumber
            Case "OtherAddress"
                objRet = objOutlookItem.OtherAddress
            Case "OtherAddressCity"
                objRet = objOutlookItem.OtherAddressCity
            Case "OtherAddressCountry"
                objRet = objOutlookItem.OtherAddressCountry
            Case "OtherAddressPostalCode"
                objRet = objOutlookItem.OtherAddressPostalCode
            Case "OtherAddressState"
                objRet = objOutlookItem.OtherAddressState
            Case "OtherAddressStreet"
                objRet = objOutlookItem.OtherAddressStreet
            Case "OtherFaxNumber"
                objRet = objOutlookItem.OtherFaxNumber
            Case "OtherTelephoneNumber"
                objRet = objOutlookItem.OtherTelephoneNumber
            Case "PagerNumber"
                objRet = objOutlookItem.PagerNumber
            Case "PersonalHomePage"
                objRet = objOutlookItem.PersonalHomePage
            Case "PrimaryTelephoneNumber"
                objRet = objOutlookItem.PrimaryTelephoneNumber
            Case "Profession"
                objRet = objOutlookItem.Profession
            Case "RadioTelephoneNumber"
                objRet = objOutlookItem.RadioTelephoneNumber
            Case "ReferredBy"
                objRet = objOutlookItem.ReferredBy
            Case "SelectedMailingAddress"
                objRet = mOutlookCode.GetEnumString(LCase("SelectedMailingAddress"), objOutlookItem.SelectedMailingAddress)
            Case "Spouse"
                objRet = objOutlookItem.Spouse
            Case "Suffix"
                objRet = objOutlookItem.Suffix
            Case "TelexNumber"
                objRet = objOutlookItem.TelexNumber
            Case "Title"
                objRet = objOutlookItem.Title
            Case "TTYTDDTelephoneNumber"
                objRet = objOutlookItem.TTYTDDTelephoneNumber
            Case "User1"
                objRet = objOutlookItem.User1
            Case "User2"
                objRet = objOutlookItem.User2
            Case "User3"
                objRet = objOutlookItem.User3
            Case "User4"
                objRet = objOutlookItem.User4
            Case "WebPage"
                objRet = objOutlookItem.WebPage
            Case "YomiCompanyName"
                objRet = objOutlookItem.YomiCompanyName
            Case "YomiFirstName"
                objRet = objOutlookItem.YomiFirstName
            Case "YomiLastName"
                objRet = objOutlookItem.YomiLastName
        End Select

        ' The result is assigned only on the normal path; when L_ErrorHandler runs, the function
        ' value stays unassigned and the caller receives Nothing.
        GetOutlookValueFromObjectModel = objRet

        Exit Function

L_ErrorHandler:

        ' Erl is passed along with the error, and the text names the routine as it is reported by
        ' subGlobalErrorHandler.
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "CaseData.GetOutlookValueFromObjectModel")

    End Function



    ''' <summary>
    ''' Returns one named field of an item as a String. It prefers the wrapper path and falls back
    ''' to the object model, which makes it the only read used by both name builders.
    ''' </summary>
    Public Function GetValueFromItem(ByVal ouiItem As Object, ByVal strField As String) As String

        On Error GoTo L_ErrorHandler

        Dim strValue As String = ""
        Dim objSafeItem As Object

        ' A Nothing item exits before the function value is set, so the caller gets Nothing, which
        ' the name builders compare as "".
        If ouiItem Is Nothing Then
            Exit Function
        End If

        ' From here to the end, failures are passed over rather than sent to L_ErrorHandler, so a
        ' failed lookup returns whatever strValue held at that point.
        On Error Resume Next

        ' A failed wrapper call is cleared, so the code below runs the object-model path as if no
        ' wrapper existed.
        objSafeItem = mRedemption.GetSafeObject(ouiItem)
        Err.Clear()

        If objSafeItem IsNot Nothing Then
            ' The object model is asked only when GetSafeFieldValue returns False, that is, for
            ' names outside its set. A True result is used even when the wrapper read failed and
            ' left strValue at "".
            If GetSafeFieldValue(objSafeItem, strField, strValue) = False Then
                ' The Object result is converted to String on assignment; for example, an
                ' unformatted Date becomes culture-dependent text.
                strValue = GetOutlookValueFromObjectModel(ouiItem, strField)
            End If
        Else
            strValue = GetOutlookValueFromObjectModel(ouiItem, strField)
        End If

        ' Drops this routine's reference to the wrapper once the value has been read.
        objSafeItem = Nothing
        GetValueFromItem = strValue

        Exit Function
L_ErrorHandler:
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.GetValueFromItem")

    End Function


    ''' <summary>
    ''' Builds the interactive default file name from three field settings and two separator
    ''' settings, chosen by the item's message class.
    ''' </summary>
    Public Function GetDefaultNameForDocument(ByVal ouiItem As Object) As String


        On Error GoTo L_ErrorHandler

        Dim str As String
        Dim strPrevF1 As String = ""
        Dim strPrevF2 As String = ""
        Dim strPrevF3 As String = ""
        Dim strF1 As String = ""
        Dim strF2 As String = ""

        Dim strF3 As String = ""
        Dim strSep1 As String = ""
        Dim strSep2 As String = ""
        Dim strMessageClass As String = ""

        ' MessageClass is upper-cased and tested with InStr, so any class containing "IPM.NOTE",
        ' such as "IPM.Note.Custom", counts as mail. A Nothing item fails here and goes to the
        ' handler.
        strMessageClass = UCase(ouiItem.MessageClass)

        ' A class that matches none of the three branches leaves every field name and separator
        ' empty. Each empty name then resolves to an empty value, so the name is built from an
        ' empty string.
        If InStr(strMessageClass, "IPM.NOTE") > 0 Or InStr(strMessageClass, "IPM.POST") > 0 Then
            strPrevF1 = objGlobalSettings.strDefaultNameMail1
            strPrevF2 = objGlobalSettings.strDefaultNameMail2
            strPrevF3 = objGlobalSettings.strDefaultNameMail3
            strSep1 = objGlobalSettings.strDefaultNameSeparatorMail
            strSep2 = objGlobalSettings.strDefaultNameSeparatorMail2
        ElseIf InStr(strMessageClass, "IPM.APPOINTMENT") > 0 Then
            strPrevF1 = objGlobalSettings.strDefaultNameAppointment1
            strPrevF2 = objGlobalSettings.strDefaultNameAppointment2
            strPrevF3 = objGlobalSettings.strDefaultNameAppointment3
            strSep1 = objGlobalSettings.strDefaultNameSeparatorAppointment
            strSep2 = objGlobalSettings.strDefaultNameSeparatorAppointment2
        ElseIf InStr(strMessageClass, "IPM.TASK") > 0 Then
            strPrevF1 = objGlobalSettings.strDefaultNameTask1
            strPrevF2 = objGlobalSettings.strDefaultNameTask2
            strPrevF3 = objGlobalSettings.strDefaultNameTask3
            strSep1 = objGlobalSettings.strDefaultNameSeparatorTask
            strSep2 = objGlobalSettings.strDefaultNameSeparatorTask2
        End If

        ' The values are read before the separators are translated; the order has no effect
        ' because neither step uses the other's result.
        strF1 = GetValueFromItem(ouiItem, strPrevF1)

        strF2 = GetValueFromItem(ouiItem, strPrevF2)
        strF3 = GetValueFromItem(ouiItem, strPrevF3)

        ' The settings hold combo labels such as "Under Score (_)", which GetSeparatorSymbol turns
        ' into the separator character.
        strSep1 = GetSeparatorSymbol(strSep1)
        strSep2 = GetSeparatorSymbol(strSep2)

        ' The first separator is kept only when both the first and the second values are present,
        ' and the second only when the third value is present. For example, "Budget", "", "Final"
        ' with "_" and "-" gives "Budget-Final", and "", "Plan", "" gives "Plan". With only the
        ' third value present, "Final", the result is "-Final".
        If strF1 = "" Or strF2 = "" Then
            strSep1 = ""
        End If
        If strF3 = "" Then
            strSep2 = ""
        End If

        str = strF1 & strSep1 & strF2 & strSep2 & strF3

        GetDefaultNameForDocument = GetValidWindowsFileName(str)

        Exit Function

L_ErrorHandler:

        ' On error the function value is never set, so the caller gets Nothing.
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.GetDefaultNameForDocument")
    End Function


    ''' <summary>
    ''' Uses the same construction as GetDefaultNameForDocument, but reads the strBatchDefaultName
    ''' settings, so batch exports keep their own choice of fields and separators.
    ''' </summary>
    Public Function GetBatchDefaultNameForDocument(ByVal ouiItem As Object) As String


        On Error GoTo L_ErrorHandler

        Dim str As String
        Dim strPrevF1 As String = ""
        Dim strPrevF2 As String = ""
        Dim strPrevF3 As String = ""
        Dim strSep1 As String = ""
        Dim strSep2 As String = ""
        Dim strMessageClass As String = ""
        Dim strValue1 As String = ""
        Dim strValue2 As String = ""
        Dim strValue3 As String = ""

        ' The message-class test is the same as in GetDefaultNameForDocument; an unmatched class
        ' again yields an empty name.
        strMessageClass = UCase(ouiItem.MessageClass)

        If InStr(strMessageClass, "IPM.NOTE") > 0 Or InStr(strMessageClass, "IPM.POST") > 0 Then
            strPrevF1 = objGlobalSettings.strBatchDefaultNameMail1
            strPrevF2 = objGlobalSettings.strBatchDefaultNameMail2
            strPrevF3 = objGlobalSettings.strBatchDefaultNameMail3
            strSep1 = objGlobalSettings.strBatchDefaultNameSeparatorMail
            strSep2 = objGlobalSettings.strBatchDefaultNameSeparatorMail2
        ElseIf InStr(strMessageClass, "IPM.APPOINTMENT") > 0 Then
            strPrevF1 = objGlobalSettings.strBatchDefaultNameAppointment1
            strPrevF2 = objGlobalSettings.strBatchDefaultNameAppointment2
            strPrevF3 = objGlobalSettings.strBatchDefaultNameAppointment3
            strSep1 = objGlobalSettings.strBatchDefaultNameSeparatorAppointment
            strSep2 = objGlobalSettings.strBatchDefaultNameSeparatorAppointment2
        ElseIf InStr(strMessageClass, "IPM.TASK") > 0 Then
            strPrevF1 = objGlobalSettings.strBatchDefaultNameTask1
            strPrevF2 = objGlobalSettings.strBatchDefaultNameTask2
            strPrevF3 = objGlobalSettings.strBatchDefaultNameTask3
            strSep1 = objGlobalSettings.strBatchDefaultNameSeparatorTask
            strSep2 = objGlobalSettings.strBatchDefaultNameSeparatorTask2
        End If

        ' Here the separators are translated before the values are read, the reverse of
        ' GetDefaultNameForDocument; the two steps are independent, so the output is the same.
        strSep1 = GetSeparatorSymbol(strSep1)
        strSep2 = GetSeparatorSymbol(strSep2)


        strValue1 = GetValueFromItem(ouiItem, strPrevF1)

        strValue2 = GetValueFromItem(ouiItem, strPrevF2)
        strValue3 = GetValueFromItem(ouiItem, strPrevF3)

        ' This applies the same separator rule as GetDefaultNameForDocument; for example,
        ' "Budget", "Q1", "" with "_" and "-" gives "Budget_Q1".
        If strValue1 = "" Or strValue2 = "" Then
            strSep1 = ""
        End If
        If strValue3 = "" Then
            strSep2 = ""
        End If

        str = strValue1 & strSep1 & strValue2 & strSep2 & strValue3

        GetBatchDefaultNameForDocument = GetValidWindowsFileName(str)

        Exit Function

L_ErrorHandler:

        ' As in the other builders, the handler leaves the function value unset, so the caller
        ' gets Nothing.
        Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MSOffice.GetBatchDefaultNameForDocument")
    End Function
    ''' <summary>
    ''' Fills a field combo with names for mail-class items. The selected text is later used as the
    ''' field name, so each entry must match a Case string in GetSafeFieldValue or
    ''' GetOutlookValueFromObjectModel exactly.
    ''' </summary>
    Public Sub LoadComboMailFields(ByVal cbo As System.Windows.Forms.ComboBox)


        On Error Resume Next

        With cbo
            .Enabled = True
            ' Clearing first keeps repeated loads of the same combo from stacking duplicate
            ' entries.
            .Items.Clear()
            .Items.Add("Subject")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("SenderName")         'MailItem, MeetingItem
            .Items.Add("SenderEmailAddress") 'MailItem, MeetingItem
            .Items.Add("SentOn")             'MailItem, MeetingItem
            .Items.Add("ReceivedByName")     'MailItem, MeetingItem
            .Items.Add("ReceivedTime")       'MailItem, MeetingItem
            ' CC and BCC, like To below, have cases only in GetSafeFieldValue, so they give a
            ' value only when mRedemption returns a wrapper; on the object-model path they fall to
            ' no case and yield an empty value.
            .Items.Add("CC")                 'MailItem, MeetingItem
            .Items.Add("BCC")                'MailItem, MeetingItem
            .Items.Add("Categories")         'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Companies")          'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("CreationTime")       'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("LastModificationTime") 'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Mileage")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Size")               'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("To")                 'MailItem, MeetingItem
            ' The trailing empty entry lets a slot be left unused; an empty field name resolves to
            ' an empty value and drops the adjoining separator in the name builders.
            .Items.Add("")
        End With

        ' Clears any combo error swallowed by Resume Next so that it is not left in Err for the
        ' caller.
        Err.Clear()

    End Sub
    ''' <summary>
    ''' Fills a field combo with names for appointment-class items. Every entry has a case in one of
    ''' the two getters, and Start and End go through the date formatting.
    ''' </summary>
    Public Sub LoadComboAppointmentFields(ByVal cbo As System.Windows.Forms.ComboBox)


        On Error Resume Next

        With cbo
            .Enabled = True
            .Items.Clear()
            .Items.Add("BillingInformation")
            .Items.Add("BusyStatus")         'AppointmentItem
            .Items.Add("Categories")         'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Companies")          'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("CreationTime")       'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Duration")          'AppointmentItem
            .Items.Add("End")          'AppointmentItem
            .Items.Add("Importance")          'AppointmentItem
            .Items.Add("IsRecurring")          'AppointmentItem
            .Items.Add("LastModificationTime") 'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Location")          'AppointmentItem
            .Items.Add("MeetingStatus") 'AppointmentItem
            .Items.Add("Mileage")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Organizer") 'AppointmentItem
            .Items.Add("OptionalAttendees")          'AppointmentItem
            ' Recipients is answered by GetRecipientNames on either path, so it yields the
            ' recipient names joined into one string.
            .Items.Add("Recipients")          'AppointmentItem
            .Items.Add("RecurrenceState")          'AppointmentItem
            .Items.Add("RequiredAttendees")          'AppointmentItem
            .Items.Add("Resources")          'AppointmentItem
            .Items.Add("Size")               'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Start") 'AppointmentItem
            .Items.Add("Subject")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("")
        End With

        Err.Clear()

    End Sub
    ''' <summary>
    ''' Fills a field combo with names for task-class items. ContactNames, Delegator and Owner are
    ''' read from the wrapper when one exists, and the rest through the object model.
    ''' </summary>
    Public Sub LoadComboTaskFields(ByVal cbo As System.Windows.Forms.ComboBox)


        On Error Resume Next

        With cbo
            .Enabled = True
            .Items.Clear()
            .Items.Add("ActualWork")         'TaskItem
            .Items.Add("BillingInformation")         'Task
            .Items.Add("Categories")         'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Companies")          'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Complete")      'TaskItem
            .Items.Add("ContactNames")      'TaskItem, JournalItem
            .Items.Add("CreationTime")       'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            ' DateCompleted, DueDate and StartDate go through the DateFormatToUse step, so a task
            ' name that uses them depends on that setting.
            .Items.Add("DateCompleted")      'TaskItem
            .Items.Add("DelegationState")      'TaskItem
            .Items.Add("Delegator")      'TaskItem
            .Items.Add("DueDate")      'TaskItem
            .Items.Add("Importance")          'AppointmentItem
            .Items.Add("IsRecurring")          'AppointmentItem
            .Items.Add("LastModificationTime") 'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Mileage")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("Owner")      'TaskItem
            .Items.Add("Ownership")      'TaskItem
            .Items.Add("PercentComplete")      'TaskItem
            .Items.Add("ResponseState")      'TaskItem
            .Items.Add("Role")      'TaskItem
            .Items.Add("Size")               'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("StartDate") 'TaskItem
            .Items.Add("Status")      'TaskItem
            .Items.Add("Subject")            'AppointmentItem, MailItem, MeetingItem, SharingItem, TaskItem
            .Items.Add("TeamTask")          'TaskItem
            .Items.Add("TotalWork")      'TaskItem
            ' As in the other field lists, the empty last entry stands for an unused slot.
            .Items.Add("")
        End With

        Err.Clear()

    End Sub
    ''' <summary>
    ''' The labels added here are the exact keys that GetSeparatorSymbol matches. Changing a label
    ''' here without changing its Case there makes that separator map to "".
    ''' </summary>
    Public Sub LoadComboSeparator(ByVal cbo As System.Windows.Forms.ComboBox)


        On Error Resume Next

        With cbo
            .Enabled = True
            .Items.Clear()
            .Items.Add("Under Score (_)")
            .Items.Add("Hypen (-)")
            .Items.Add("Full Stop (.)")
            .Items.Add("White Space ( )")
            ' "None" lets a separator setting hold an explicit choice that still maps to an empty
            ' string.
            .Items.Add("None")

        End With

        ' Unlike the field loaders, this routine exits without clearing Err, so a swallowed error
        ' here can remain in Err for the caller.
        Exit Sub
    End Sub
    ''' <summary>
    ''' Maps a separator label to its character. Any label not listed, including an empty or unset
    ''' setting, gives "" just as "None" does.
    ''' </summary>
    Public Function GetSeparatorSymbol(ByVal strSeparatorName As String) As String


        ' Starting at "" is what gives unmatched labels an empty separator, since Select Case has
        ' no Case Else here.
        Dim strSeparatorSymbol As String = ""

        Select Case strSeparatorName
            Case "Under Score (_)"
                strSeparatorSymbol = "_"
            Case "Hypen (-)"
                strSeparatorSymbol = "-"
            Case "Full Stop (.)"
                strSeparatorSymbol = "."
            Case "White Space ( )"
                strSeparatorSymbol = " "
            Case "None"
                strSeparatorSymbol = ""
        End Select

        GetSeparatorSymbol = strSeparatorSymbol

        Exit Function
    End Function

    ''' <summary>
    ''' The names of the recipients, joined by "; " as Outlook joins its attendee fields.
    ''' </summary>
    Private Function GetRecipientNames(ByVal objRecipients As Object) As String
        ' Starting empty means a collection with no entries returns "".
        Dim strNames As String = ""
        Dim i As Integer
        ' Outlook collections are 1-based, so the loop runs from 1 to Count. A Nothing collection
        ' fails at Count; inside GetSafeFieldValue that failure is swallowed by Resume Next, while
        ' in GetOutlookValueFromObjectModel it goes to L_ErrorHandler.
        For i = 1 To objRecipients.Count
            ' The separator goes before every name except the first, so the result has no trailing
            ' separator; for example, recipients named A and B give "A; B".
            If strNames <> "" Then strNames &= "; "
            strNames &= objRecipients.Item(i).Name
        Next
        Return strNames
    End Function

End Module
