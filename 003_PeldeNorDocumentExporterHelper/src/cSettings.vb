Imports System.Reflection

''' <summary>
''' The program's settings. Each public field is kept under HKEY_CURRENT_USER in the key of
''' mFunctions.SETTINGS_REGISTRY_KEY, as a value named like the field. The values given here are the
''' defaults of a first start; ReadSettings keeps them for every value the registry does not hold.
''' </summary>
Public Class cSettings

    'Attachments to PDF (export)
    Public intExportAttachmentsToPDF As Integer = -1
    Public intAttachmentsPDF As Integer = mGlobal.enPDFExportMode.INDIVIDUAL_PDF
    Public intEmailAtEnd As Integer = 0
    Public intExcludeAttachmentPDFs As Integer = 0
    Public intOutputToSubFolder As Integer = 0
    Public intIgnoreStylesInHTMLAttachment As Integer = 0
    Public intExcludeZIP As Integer = 0
    Public intExcludeMSG As Integer = 0
    Public intExcludeEML As Integer = 0
    Public intAppendPDFOption As Integer = mGlobal.enAppendPDF.APPEND_EXISTING

    'Saving the original attachments beside the document
    Public intSaveAttachments As Integer = 0
    Public intExcludeInlineImages As Integer = 0
    Public intExcludeHiddenAttachments As Integer = 0
    Public intOverwriteAttachments As Integer = 0
    Public intExcludeAttachmentsOutputForAuto As Integer = 0

    'Embedding PDF versions of the attachments into the item
    Public intPDFReAttachBack As Integer = mGlobal.enPDFExportMode.INDIVIDUAL_PDF
    Public intStickyMailFlag As Integer = mGlobal.enFlag.NONE
    Public intAutoFlag As Integer = mGlobal.enFlag.NONE
    Public strTagToEmbeddedPDF1 As String = "_Converted"
    Public intTagToEmbedPDFMode1 As Integer = 1
    Public strTagToEmbeddedPDF2 As String = ""
    Public strTagToEmbeddedPDF3 As String = ""
    Public intExcludeZIPEmbed As Integer = 0
    Public intExcludeMSGEmbed As Integer = 0
    Public intExcludeEMLEmbed As Integer = 0

    'Page
    Public intPaperSize As Integer = mWordAutomation.wdPaperLetter
    Public intPaperOrientation As Integer = mGlobal.enPaperOrientation.PORTRAIT
    Public intPDFOptimizedFor As Integer = mGlobal.enPDFOptimizedFor.QUALITY

    'Document names
    Public DateFormatToUse As String = ""
    Public strDefaultNameMail1 As String = "Subject"
    Public strDefaultNameMail2 As String = "ReceivedTime"
    Public strDefaultNameMail3 As String = ""
    Public strDefaultNameSeparatorMail As String = "Under Score (_)"
    Public strDefaultNameSeparatorMail2 As String = "Under Score (_)"
    Public strDefaultNameAppointment1 As String = "Subject"
    Public strDefaultNameAppointment2 As String = "Start"
    Public strDefaultNameAppointment3 As String = ""
    Public strDefaultNameSeparatorAppointment As String = "Under Score (_)"
    Public strDefaultNameSeparatorAppointment2 As String = "Under Score (_)"
    Public strDefaultNameTask1 As String = "Subject"
    Public strDefaultNameTask2 As String = "DueDate"
    Public strDefaultNameTask3 As String = ""
    Public strDefaultNameSeparatorTask As String = "Under Score (_)"
    Public strDefaultNameSeparatorTask2 As String = "Under Score (_)"
    Public strBatchDefaultNameMail1 As String = "Subject"
    Public strBatchDefaultNameMail2 As String = "ReceivedTime"
    Public strBatchDefaultNameMail3 As String = ""
    Public strBatchDefaultNameSeparatorMail As String = "Under Score (_)"
    Public strBatchDefaultNameSeparatorMail2 As String = "Under Score (_)"
    Public strBatchDefaultNameAppointment1 As String = "Subject"
    Public strBatchDefaultNameAppointment2 As String = "Start"
    Public strBatchDefaultNameAppointment3 As String = ""
    Public strBatchDefaultNameSeparatorAppointment As String = "Under Score (_)"
    Public strBatchDefaultNameSeparatorAppointment2 As String = "Under Score (_)"
    Public strBatchDefaultNameTask1 As String = "Subject"
    Public strBatchDefaultNameTask2 As String = "DueDate"
    Public strBatchDefaultNameTask3 As String = ""
    Public strBatchDefaultNameSeparatorTask As String = "Under Score (_)"
    Public strBatchDefaultNameSeparatorTask2 As String = "Under Score (_)"

    'Batch export (fBatchExport)
    Public strBatchFolderPath As String = ""
    Public intBatchOverwrite As Integer = 0
    Public intBatchNamingOption As Integer = 0
    Public strGenericName As String = "Document"

    'Ribbon
    Public InspectorRibbonPlacement As Integer = mGlobal.enInspectorRibbonPlacement.INSPECTOR_FIRST_PLACEMENT
    Public ExplorerRibbonPlacement As Integer = mGlobal.enExplorerRibbonPlacement.EXPLORER_FIRST_PLACEMENT
    Public intUseDedicatedRibbonTabExplorer As Integer = 0
    Public intUseDedicatedRibbonTabInspector As Integer = 0
    Public intDisableRibbonAppointment As Integer = 0
    Public intDisableRibbonTask As Integer = 0

    'Other
    Public AppliedLanguage As String = ""
    Public strLicenseXML As String = ""

    'Monitored folders, kept as the text of ToStringValues
    Public objMonitoredFolders As New cMonitoredFolders
    Public objMonitoredFoldersStickyPDF As New cSingleList

    ''' <summary>
    ''' Loads every field from the registry; a value that is missing keeps the field as it is.
    ''' </summary>
    Public Sub ReadSettings()
10:     On Error GoTo lblErrorHandler
        Dim objField As FieldInfo
20:     For Each objField In Me.GetType().GetFields()
30:         Select Case objField.FieldType
                Case GetType(Integer)
40:                 objField.SetValue(Me, CInt(Val(mFunctions.ReadSettingFromRegistry("", objField.Name, CStr(objField.GetValue(Me))))))
                Case GetType(String)
50:                 objField.SetValue(Me, mFunctions.ReadSettingFromRegistry("", objField.Name, CStr(objField.GetValue(Me))))
            End Select
60:     Next
70:     objMonitoredFolders.FromString(mFunctions.ReadSettingFromRegistry("", "objMonitoredFolders", ""))
80:     objMonitoredFoldersStickyPDF.FromString(mFunctions.ReadSettingFromRegistry("", "objMonitoredFoldersStickyPDF", ""), vbNewLine)
lblExit:
90:     Exit Sub
lblErrorHandler:
100:    Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "cSettings.ReadSettings")
110:    Resume lblExit
    End Sub

    ''' <summary>
    ''' Stores every field in the registry.
    ''' </summary>
    Public Sub WriteSettings()
10:     On Error GoTo lblErrorHandler
        Dim objField As FieldInfo
20:     For Each objField In Me.GetType().GetFields()
30:         If objField.FieldType Is GetType(Integer) Or objField.FieldType Is GetType(String) Then
40:             mFunctions.WriteSettingToRegistry("", objField.Name, CStr(objField.GetValue(Me)))
            End If
50:     Next
60:     mFunctions.WriteSettingToRegistry("", "objMonitoredFolders", objMonitoredFolders.ToStringValues())
70:     mFunctions.WriteSettingToRegistry("", "objMonitoredFoldersStickyPDF", objMonitoredFoldersStickyPDF.ToStringValues(vbNewLine))
        'written through at once, so a program started next (the Process) reads them
75:     mFunctions.subFlushSettings()
lblExit:
80:     Exit Sub
lblErrorHandler:
90:     Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl, "cSettings.WriteSettings")
100:    Resume lblExit
    End Sub

    ''' <summary>
    ''' Keeps the licence XML that mLicense builds, in memory and in the registry.
    ''' </summary>
    Public Sub WriteRegLicense(ByVal strXML As String)
10:     strLicenseXML = strXML
20:     mFunctions.WriteSettingToRegistry("", "strLicenseXML", strXML)
30:     mFunctions.subFlushSettings()
    End Sub

End Class
