' Routes each ribbon button click of the Outlook add-in module to a single call in mMain or
' mFileHandling, passing an enDocumentExportFormat value and, on the single-item and inspector
' paths, enPDFExportMode.None, so the export, merge, forward and automation work is done outside
' this class. Before the ribbon is created, AddinModule_OnRibbonBeforeCreate loads six integer
' settings into class fields and then calls SetExplorerRibbonPlacement once for each explorer tab
' and group pair. That helper reads two of those fields, so the settings must be loaded before any
' placement call. The appointment and task disable flags decide which placements run and which
' item-type and inspector-ribbon masks are built with Or. Captions are set next,
' SetExplorerButtonsLicenseVisibility runs last, and both setup methods report failures through
' subGlobalErrorHandler with Erl() and a source tag.
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterHelper

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region "MergeAllDoc"
    ''' <summary>
    ''' Merge-mode forwarding passes only the format argument, with no PDF export mode, unlike the
    ''' single-mode forward and export calls further down.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllDoc_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllDoc.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(mEnumerations.enDocumentExportFormat.Doc)
    End Sub
#End Region

#Region "MergeAllMHT"
    ''' <summary>
    ''' This is the same merge-forward call as the Doc button, and only the enum value differs.
    ''' Adding a format means adding a control, a Handles clause and a one-line call like this one.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllMHT_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllMHT.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(mEnumerations.enDocumentExportFormat.MHT)
    End Sub
#End Region

#Region "Forward RTF Merge"
    ''' <summary>
    ''' The method name says MergeRTF, but its Handles clause binds it to
    ''' cmdForwardRibbonMergeAllRTF. Only the Handles clause decides which control fires a handler,
    ''' so renaming a control in the designer means updating this clause, not the method name.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeRTF_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllRTF.OnClick
        Call mMain.AttachAndForwardSelectedItemsMergeMode(mEnumerations.enDocumentExportFormat.RTF)
    End Sub
#End Region

#Region "Forward ODT Merge"
    ''' <summary>
    ''' This is also bound through Handles to a control whose name has "All" in it. The Call keyword
    ''' has no effect on behaviour; it runs the same way as the plain calls elsewhere.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeODT_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllODT.OnClick
        Call mMain.AttachAndForwardSelectedItemsMergeMode(mEnumerations.enDocumentExportFormat.ODT)
    End Sub
#End Region

#Region "Export PDF Popup"
    ''' <summary>
    ''' Single-mode PDF export from the popup button's own click. Every single-mode call in this
    ''' class passes enPDFExportMode.None, so no other PDF mode reaches mMain from these buttons.
    ''' </summary>
    Private Sub dnExportPopup_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles dnExportPopup.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward Popup"
    ''' <summary>
    ''' Forward counterpart of the export popup: it uses the same format and mode, but goes to
    ''' AttachAndForwardSelectedItemsSingleMode instead of the export entry point.
    ''' </summary>
    Private Sub dnForwardPopup_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles dnForwardPopup.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Automation Export"
    ''' <summary>
    ''' The automation entry points take no arguments, so what they process is decided entirely
    ''' inside mMain.
    ''' </summary>
    Private Sub cmdAutomationExportRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationExportRibbon.OnClick
        mMain.AutomationDocuments()
    End Sub
#End Region

#Region "Automation Sticky PDF"
    ''' <summary>
    ''' The same no-argument AutomationStickyPDF call is also wired to the _A and _T sticky
    ''' automation buttons.
    ''' </summary>
    Private Sub cmdAutomationStickyPDFRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationStickyPDFRibbon.OnClick
        mMain.AutomationStickyPDF()
    End Sub
#End Region

#Region "Settings"
    ''' <summary>
    ''' Settings, register, help and about each have twin handlers with _A and _T suffixes below
    ''' that make the identical call. A change in behaviour therefore belongs in mMain, not in one
    ''' handler.
    ''' </summary>
    Private Sub cmdSettings_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdSettings.OnClick
        mMain.ShowSettings()
    End Sub
#End Region

#Region "Register"
    Private Sub cmdRegisterRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdRegisterRibbon.OnClick
        mMain.ShowRegister()
    End Sub
#End Region

#Region "Help"
    ''' <summary>
    ''' Help opens through OpenHelpPDFFile with no arguments, the same call used by the _A and _T
    ''' help buttons.
    ''' </summary>
    Private Sub cmdHelpPDF_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdHelpPDF.OnClick
        mMain.OpenHelpPDFFile()
    End Sub
#End Region

#Region "Purchase Now"
    ''' <summary>
    ''' Hands a hard-coded web address to mFileHandling.ExecuteShell. The address is repeated in the
    ''' _A and _T purchase handlers, so a change must be made in all three places.
    ''' </summary>
    Private Sub cmdPurchaseNowRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdPurchaseNowRibbon.OnClick
        mFileHandling.ExecuteShell("http://www.vendor.example/EmailToPDF/purchase.asp")
    End Sub
#End Region

#Region "Video Tour"
    ''' <summary>
    ''' The video address is likewise repeated in the _A and _T twins.
    ''' </summary>
    Private Sub cmdVideoTourRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdVideoTourRibbon.OnClick
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/videos/")
    End Sub
#End Region

#Region "Product Page"
    ''' <summary>
    ''' The product page address is also duplicated in the _A and _T handlers.
    ''' </summary>
    Private Sub cmdProductPageRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdProductPageRibbon.OnClick
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/")
    End Sub
#End Region

#Region "About"
    Private Sub cmdAboutRibbon_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAboutRibbon.OnClick
        mMain.ShowAbout()
    End Sub
#End Region



    ''' <summary>
    ''' Inspector buttons call subSaveToFile and subAttachAndForward instead of the SelectedItems
    ''' entry points used by the explorer handlers. Each inspector handler in this class passes
    ''' enPDFExportMode.None.
    ''' </summary>
    Private Sub cmdExportPopupInspector_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdExportPopupInspector.OnClick
        Call mMain.subSaveToFile(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub

#Region "Forward XPS"
    ''' <summary>
    ''' The inspector forward handlers differ only in the format enum value. The blank line before
    ''' End Sub has no effect.
    ''' </summary>
    Private Sub cmdForwardInspectorXPS_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorXPS.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)

    End Sub
#End Region

#Region "Forward DocX"
    ''' <summary>
    ''' The DOCX forward goes through the same subAttachAndForward path as XPS, with only the enum
    ''' changed.
    ''' </summary>
    Private Sub cmdForwardInspectorDOCX_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorDOCX.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward Doc"
    ''' <summary>
    ''' Doc here is enDocumentExportFormat.Doc, a separate enum member from DOCX.
    ''' </summary>
    Private Sub cmdForwardInspectorDOC_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorDOC.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward MHT"
    ''' <summary>
    ''' MHT forward, again with the fixed None PDF mode.
    ''' </summary>
    Private Sub cmdForwardInspectorMHT_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorMHT.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward RTF"
    ''' <summary>
    ''' RTF forward through the inspector path.
    ''' </summary>
    Private Sub cmdForwardInspectorRTF_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorRTF.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward ODT"
    ''' <summary>
    ''' ODT forward through the inspector path.
    ''' </summary>
    Private Sub cmdForwardInspectorODT_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardInspectorODT.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward Popup Inspector"
    ''' <summary>
    ''' The popup button's own click forwards as PDF, the same call the other inspector forward
    ''' buttons make with their own formats.
    ''' </summary>
    Private Sub cmdPopupForwardInspector_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdPopupForwardInspector.OnClick
        Call mMain.subAttachAndForward(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Add to Sticky PDF"
    ''' <summary>
    ''' Handles binds this method to cmdAddToExistingPDFRibbonI, not to a control named like the
    ''' method. The same AddItemsToExistingPDF call is also wired to the _A and _T add-to-existing
    ''' buttons.
    ''' </summary>
    Private Sub cmdAppendInspectorPDF_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdAddToExistingPDFRibbonI.OnClick
        mMain.AddItemsToExistingPDF()
    End Sub
#End Region

#Region "StickyPDFMenu"
    ''' <summary>
    ''' Calls AttachPDFBackToEmail with mode None and two empty string arguments.
    ''' cmdEmbedPDF_T_OnClick makes exactly the same call.
    ''' </summary>
    Private Sub cmdStickyPDFRibbonMenuI_OnClick(ByVal sender As Object, ByVal control As IRibbonControl, ByVal pressed As Boolean) Handles cmdStickyPDFRibbonMenuI.OnClick
        mMain.AttachPDFBackToEmail(mGlobal.enPDFExportMode.None, "", "")
    End Sub
#End Region

    ''' <summary>
    ''' The ribbon options that OnRibbonBeforeCreate reads from the settings for SetExplorerRibbonPlacement.
    ''' </summary>
    Private InspectorRibbonPlacement, ExplorerRibbonPlacement, intUseDedicatedRibbonTabExplorer, intUseDedicatedRibbonTabInspector, intDisableRibbonAppointment, intDisableRibbonTask As Integer

    'The following subroutine is used in order to set the licensing level of the buttons which have the same macro for both explorer and inspector. If the visibility is determined through the xml in this case, the non-visible items will also be removed from the Quick Access bar.
    Private Sub AddinModule_OnRibbonBeforeCreate(ByVal sender As Object, ByVal ribbonId As String) Handles Me.OnRibbonBeforeCreate
        'This portion of code parses the relevant xml tags depending on where the user wants the ribbon and does not allow ribbon visibility through the XML to be executed
        'This section of code seems unnecessary, however I got problems when using this method to set the correct tab and group mso id directly in the onribbonbeforecreate event or though a separate subroutine - since the external variables are local, it was difficult to parse the resutl through the XML in an effective way. So, the XML is parsed only when the ribbon is loaded and this subroutine forces it to the correct place.
10:     On Error GoTo Err

20:     InspectorRibbonPlacement = mFunctions.ReadSettingFromRegistry("", "InspectorRibbonPlacement", "0")
30:     ExplorerRibbonPlacement = mFunctions.ReadSettingFromRegistry("", "ExplorerRibbonPlacement", "0")

40:     intUseDedicatedRibbonTabExplorer = mFunctions.ReadSettingFromRegistry("", "intUseDedicatedRibbonTabExplorer", "0")
50:     intUseDedicatedRibbonTabInspector = mFunctions.ReadSettingFromRegistry("", "intUseDedicatedRibbonTabInspector", "0")
60:     intDisableRibbonAppointment = mFunctions.ReadSettingFromRegistry("", "intDisableRibbonAppointment", "0")
70:     intDisableRibbonTask = mFunctions.ReadSettingFromRegistry("", "intDisableRibbonTask", "0")

80:     Call SetExplorerRibbonPlacement(objExplorerRibbonTab, objExplorerRibbonTabGroup, "TabMail", "GroupMailNew")

90:     If intDisableRibbonAppointment = 0 Then
100:        Call SetExplorerRibbonPlacement(objExplorerRibbonTab_A, objExplorerRibbonTabGroup_A, "TabCalendarTableView", "GroupCalendarNew")
110:        Call SetExplorerRibbonPlacement(objExplorerRibbonTabAppointmentContextual, objExplorerRibbonTabAppointmentContextualGroup, "TabAppointment", "GroupAppointmentActions")
120:    End If
130:    If intDisableRibbonTask = 0 Then
140:        Call SetExplorerRibbonPlacement(objExplorerRibbonTab_T, objExplorerRibbonTabGroup_T, "TabTasks", "GroupTasksNew")
150:    End If


160:    If intDisableRibbonAppointment = 0 And intDisableRibbonTask = 0 Then
170:        objExplorerToolbar.ItemTypes = ADXOlExplorerItemTypes.olMailItem Or ADXOlExplorerItemTypes.olAppointmentItem Or ADXOlExplorerItemTypes.olTaskItem Or ADXOlExplorerItemTypes.olPostItem
180:        DEORibbonInspectorTab.Ribbons = ADXRibbons.msrOutlookMailRead Or ADXRibbons.msrOutlookAppointment Or ADXRibbons.msrOutlookTask
190:    ElseIf intDisableRibbonAppointment = 0 And intDisableRibbonTask <> 0 Then
200:        objExplorerToolbar.ItemTypes = ADXOlExplorerItemTypes.olMailItem Or ADXOlExplorerItemTypes.olAppointmentItem Or ADXOlExplorerItemTypes.olPostItem
210:        DEORibbonInspectorTab.Ribbons = ADXRibbons.msrOutlookMailRead Or ADXRibbons.msrOutlookAppointment
220:    ElseIf intDisableRibbonAppointment <> 0 And intDisableRibbonTask = 0 Then
230:        objExplorerToolbar.ItemTypes = ADXOlExplorerItemTypes.olMailItem Or ADXOlExplorerItemTypes.olTaskItem Or ADXOlExplorerItemTypes.olPostItem
240:        DEORibbonInspectorTab.Ribbons = ADXRibbons.msrOutlookMailRead Or ADXRibbons.msrOutlookTask
250:    Else
260:        objExplorerToolbar.ItemTypes = ADXOlExplorerItemTypes.olMailItem Or ADXOlExplorerItemTypes.olPostItem
270:        DEORibbonInspectorTab.Ribbons = ADXRibbons.msrOutlookMailRead
280:    End If

290:    objExplorerRibbonTabGroup.Caption = "Email to PDF" & " (" & fncAppVersion() & ")"
300:    objExplorerRibbonTabAppointmentContextualGroup.Caption = "Email to PDF" & " (" & fncAppVersion() & ")"
310:    objExplorerRibbonTabGroup_T.Caption = "Email to PDF" & " (" & fncAppVersion() & ")"
320:    objExplorerRibbonTabGroup_A.Caption = "Email to PDF" & " (" & fncAppVersion() & ")"
330:    DEORibbonInspectorTabGroup.Caption = "Email to PDF" & " (" & fncAppVersion() & ")"
340:    objInspectorAttachmentInsertGroup.Caption = "Email to PDF"
350:    objInspectorComposeGroup.Caption = "Email to PDF"
360:    objExplorerContextualGroup.Caption = "Email to PDF"
370:    objExplorerAttachmentsGroup.Caption = "Email to PDF"

380:    objExplorerRibbonTab.Caption = "Email to PDF"
390:    objExplorerRibbonTabAppointmentContextual.Caption = "Email to PDF"
400:    objExplorerRibbonTab_T.Caption = "Email to PDF"
410:    objExplorerRibbonTab_A.Caption = "Email to PDF"
420:    DEORibbonInspectorTab.Caption = "Email to PDF"

430:    objInspectorAttachmentInsert.Caption = "Email to PDF"
440:    objInspectorCompose.Caption = "Email to PDF"
450:    objExplorerContextual.Caption = "Email to PDF"
460:    objExplorerAttachmentsContext.Caption = "Email to PDF"

470:    SetExplorerButtonsLicenseVisibility()

480:    Exit Sub

' Any error in the statements above jumps here, reports Erl() (the last statement label reached)
' with the source tag, and ends the method, so every later step is skipped. For example, a failure
' while reading the settings leaves the placements, the item-type and ribbon masks, the captions
' and SetExplorerButtonsLicenseVisibility unapplied for this ribbon build. Give new statements
' their own labels so that Erl() keeps pointing at the right step.
Err:
490:    Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.AddinModule_OnRibbonBeforeLoad")
    End Sub

    ''' <summary>
    ''' Places one explorer tab and group pair using the intUseDedicatedRibbonTabExplorer and
    ''' ExplorerRibbonPlacement fields, so OnRibbonBeforeCreate must load those fields first. With
    ''' the dedicated flag at 0 and placement at 0, a call with "TabMail" and "GroupMailNew" maps
    ''' the tab to TabMail and puts the group before GroupMailNew. A non-zero placement clears that
    ''' anchor. With the dedicated flag non-zero, IdMso is cleared and the tab is anchored before
    ''' TabMail instead. The Object parameters are late-bound, so property names are checked only at
    ''' run time.
    ''' </summary>
    Private Sub SetExplorerRibbonPlacement(ByRef objExplorerRibbonTab As Object, ByRef objExplorerRibbonTabGroup As Object, ByVal IdMso As String, ByVal InsertBeforeIdMso As String)
        'IdMso is the tab to be used as the ribbon placeholder
10:     On Error GoTo Err

20:     If intUseDedicatedRibbonTabExplorer = 0 Then 'use intUseDedicatedRibbonTabExplorer to check if the user wants the Addon to display in a new Tab, or on an existing Tab.
30:         objExplorerRibbonTab.IdMso = IdMso 'dynamically sets the tab to display in.

40:         If ExplorerRibbonPlacement = 0 Then 'dynamically sets the location to display in. This logic avoids having two if statements nested, one for each item.
50:             objExplorerRibbonTabGroup.InsertBeforeIdMso = InsertBeforeIdMso
60:         Else
70:             objExplorerRibbonTabGroup.InsertBeforeIdMso = ""
80:         End If

90:     Else
100:        objExplorerRibbonTab.IdMso = "" 'This forces the Addon to always be placed on its own tab

110:        If ExplorerRibbonPlacement = 0 Then 'dynamically sets the location to display in. This logic avoids having two if statements nested, one for each item.
120:            objExplorerRibbonTab.InsertBeforeIdMso = IdMso
130:        Else
140:            objExplorerRibbonTab.InsertBeforeIdMso = ""
150:        End If
160:    End If
170:    Exit Sub

' A failure here is reported under its own tag and the method then returns normally.
' OnRibbonBeforeCreate therefore goes on with the next placement and the rest of its setup,
' instead of jumping to its own handler.
Err:
180:    Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.SetExplorerRibbonPlacement")

    End Sub

#Region "Export PDF Wrapper"
    ''' <summary>
    ''' From here on, the handlers are bound to controls with _A and _T suffixes and repeat the
    ''' calls of their unsuffixed counterparts one for one. Keep the format argument in step when
    ''' editing a pair.
    ''' </summary>
    Private Sub dnExportPopup_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles dnExportPopup_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export XPS"
    ''' <summary>
    ''' Single-mode XPS export. Like the other single-mode calls, it passes None as the PDF mode.
    ''' </summary>
    Private Sub cmdExportRibbonXPS_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonXPS_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export MSWORD"
    ''' <summary>
    ''' Single-mode DOCX export, the same entry point with a different enum value.
    ''' </summary>
    Private Sub cmdExportRibbonDOCX_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOCX_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export Doc"
    ''' <summary>
    ''' Single-mode Doc export.
    ''' </summary>
    Private Sub cmdExportRibbonDOC_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOC_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export MHT"
    ''' <summary>
    ''' Single-mode MHT export.
    ''' </summary>
    Private Sub cmdExportRibbonMHT_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMHT_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export RTF"
    ''' <summary>
    ''' Single-mode RTF export.
    ''' </summary>
    Private Sub cmdExportRibbonRTF_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonRTF_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export ODT"
    ''' <summary>
    ''' Single-mode ODT export. It completes the _A single-export set alongside the PDF popup click.
    ''' </summary>
    Private Sub cmdExportRibbonODT_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonODT_multi_A.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export All Emails to PDF Merged"
    ''' <summary>
    ''' Merge-mode export passes only the format, mirroring the merge-forward calls. No PDF export
    ''' mode is given on this path.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllPDF_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllPDF_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub
#End Region

#Region "Export All Emails to XPS Merged"
    ''' <summary>
    ''' XPS merge export through ExportSelectedItemsMergeMode.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllXPS_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllXPS_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub
#End Region

#Region "Export All Emails to DocX Merged"
    ''' <summary>
    ''' DOCX merge export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllDOCX_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDOCX_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub
#End Region

#Region "Export All Emails to Doc Merged"
    ''' <summary>
    ''' The method name has DOC in capitals, but the control in its Handles clause ends in Doc_A. VB
    ''' identifiers are case-insensitive, so the binding still matches the designer field.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllDOC_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDoc_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub
#End Region

#Region "Export All Emails to MHT Merged"
    ''' <summary>
    ''' MHT merge export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllMHT_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllMHT_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub
#End Region

#Region "Export All Emails to RTF Merged"
    ''' <summary>
    ''' RTF merge export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllRTF_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllRTF_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.RTF)
    End Sub
#End Region

#Region "Export All Emails to ODT Merged"
    ''' <summary>
    ''' ODT merge export, the last of the seven merge-export formats wired to _A controls.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllODT_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllODT_A.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub
#End Region

#Region "Forward Popup Wrapper"
    ''' <summary>
    ''' The _A forward popup's own click forwards as PDF, matching dnForwardPopup_OnClick.
    ''' </summary>
    Private Sub dnForwardPopup_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles dnForwardPopup_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.PDF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward Doc"
    ''' <summary>
    ''' Single-mode Doc forward. The XPS and DOCX single forwards for the _A set come later in the
    ''' class, under the "2" regions.
    ''' </summary>
    Private Sub cmdForwardRibbonDOC_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonDOC_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward MHT"
    ''' <summary>
    ''' Single-mode MHT forward.
    ''' </summary>
    Private Sub cmdForwardRibbonMHT_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMHT_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.MHT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward RTF"
    ''' <summary>
    ''' Single-mode RTF forward.
    ''' </summary>
    Private Sub cmdForwardRibbonRTF_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonRTF_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward ODT"
    ''' <summary>
    ''' Single-mode ODT forward.
    ''' </summary>
    Private Sub cmdForwardRibbonODT_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonODT_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.ODT, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward All Emails as PDF Merged"
    ''' <summary>
    ''' PDF merge forward. Like every merge call, it passes no PDF export mode.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllPDF_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllPDF_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub
#End Region

#Region "Forward All Emails as XPS Merged"
    ''' <summary>
    ''' XPS merge forward.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllXPS_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllXPS_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.XPS)
    End Sub
#End Region

#Region "Forward All Emails as DocX Merged"
    ''' <summary>
    ''' DOCX merge forward.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllDOCX_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllDOCX_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub
#End Region

#Region "Forward All Emails as Doc Merged"
    ''' <summary>
    ''' Doc merge forward, bound to a control whose name differs from the method only in case.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllDOC_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllDoc_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub
#End Region

#Region "Forward All Emails as MHT Merged"
    ''' <summary>
    ''' MHT merge forward.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllMHT_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllMHT_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub
#End Region

#Region "Forward All Emails as RTF Merged"
    Private Sub cmdForwardRibbonMergeAllRTF_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllRTF_A.OnClick

        ' RTF merge forward. The blank lines around the call have no effect.
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.RTF)

    End Sub
#End Region

#Region "Forward All Emails as ODT Merged"
    ''' <summary>
    ''' ODT merge forward.
    ''' </summary>
    Private Sub cmdForwardRibbonMergeAllODT_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonMergeAllODT_A.OnClick
        mMain.AttachAndForwardSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub
#End Region

#Region "Add to Sticky PDF 2"
    ''' <summary>
    ''' The same add-to-existing call as the inspector's cmdAddToExistingPDFRibbonI handler.
    ''' </summary>
    Private Sub cmdAddToExistingPDFRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAddToExistingPDFRibbon_A.OnClick
        mMain.AddItemsToExistingPDF()
    End Sub
#End Region

#Region "Automation Export 2"
    ''' <summary>
    ''' The same automation export call as cmdAutomationExportRibbon.
    ''' </summary>
    Private Sub cmdAutomationExportRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationExportRibbon_A.OnClick
        mMain.AutomationDocuments()
    End Sub
#End Region

#Region "Automation Sticky PDF 2"
    ''' <summary>
    ''' The same sticky automation call as the unsuffixed and _T buttons.
    ''' </summary>
    Private Sub cmdAutomationStickyPDFRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationStickyPDFRibbon_A.OnClick
        mMain.AutomationStickyPDF()
    End Sub
#End Region

#Region "Settings 2"
    ''' <summary>
    ''' Opens the settings through the same call as the other two settings buttons.
    ''' </summary>
    Private Sub cmdSettings_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdSettings_A.OnClick
        mMain.ShowSettings()
    End Sub
#End Region

#Region "Help 2"
    ''' <summary>
    ''' Opens the help file through the same call as the other two help buttons.
    ''' </summary>
    Private Sub cmdHelpPDF_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdHelpPDF_A.OnClick
        mMain.OpenHelpPDFFile()
    End Sub
#End Region

#Region "Register 2"
    ''' <summary>
    ''' Register call shared with the unsuffixed and _T buttons.
    ''' </summary>
    Private Sub cmdRegisterRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdRegisterRibbon_A.OnClick
        mMain.ShowRegister()
    End Sub
#End Region

#Region "Purchase Now 2"
    ''' <summary>
    ''' The purchase address is repeated here for the _A button.
    ''' </summary>
    Private Sub cmdPurchaseNowRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdPurchaseNowRibbon_A.OnClick
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/purchase.asp")
    End Sub
#End Region

#Region "Video Tour 2"
    ''' <summary>
    ''' The video address is repeated here.
    ''' </summary>
    Private Sub cmdVideoTourRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdVideoTourRibbon_A.OnClick
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/videos/")
    End Sub
#End Region

#Region "Product Page 2"
    ''' <summary>
    ''' The product page address is repeated here.
    ''' </summary>
    Private Sub cmdProductPageRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdProductPageRibbon_A.OnClick
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/")
    End Sub
#End Region

#Region "About 2"
    ''' <summary>
    ''' About call shared with the other two about buttons.
    ''' </summary>
    Private Sub cmdAboutRibbon_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAboutRibbon_A.OnClick
        mMain.ShowAbout()
    End Sub
#End Region

#Region "Forward XPS 2"
    ''' <summary>
    ''' These single-mode XPS and DOCX forwards sit apart from the other _A forwards, but they
    ''' follow the same pattern with mode None.
    ''' </summary>
    Private Sub cmdForwardRibbonXPS_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonXPS_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Forward DocX 2"
    ''' <summary>
    ''' Single-mode DOCX forward for the _A controls.
    ''' </summary>
    Private Sub cmdForwardRibbonDOCX_multi_A_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdForwardRibbonDOCX_multi_A.OnClick
        Call mMain.AttachAndForwardSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Settings 3"
    ''' <summary>
    ''' None of the _T handlers in this class forwards anything. They cover settings, automation,
    ''' embedding, add-to-existing, some single exports, merge exports and the info links.
    ''' </summary>
    Private Sub cmdSettings_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdSettings_T.OnClick
        mMain.ShowSettings()
    End Sub
#End Region

#Region "AutomationStickyPDFTask"
    ''' <summary>
    ''' The same sticky automation call as the explorer buttons.
    ''' </summary>
    Private Sub cmdAutomationStickyPDFRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationStickyPDFRibbon_T.OnClick
        Call mMain.AutomationStickyPDF()
    End Sub
#End Region

#Region "cmdEmbedPDF_T"
    ''' <summary>
    ''' This makes the same AttachPDFBackToEmail call, with None and two empty strings, as the
    ''' inspector sticky menu button.
    ''' </summary>
    Private Sub cmdEmbedPDF_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdEmbedPDF_T.OnClick
        Call mMain.AttachPDFBackToEmail(mGlobal.enPDFExportMode.None, "", "")
    End Sub
#End Region

#Region "cmdAddToExistingPDFRibbon_T"
    ''' <summary>
    ''' Add-to-existing for the _T control, the same call as the other two add-to-existing buttons.
    ''' </summary>
    Private Sub cmdAddToExistingPDFRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAddToExistingPDFRibbon_T.OnClick
        mMain.AddItemsToExistingPDF()
    End Sub
#End Region

#Region "Export RTF Task"
    ''' <summary>
    ''' Single-mode RTF export. The _T set wires RTF, XPS, Doc and DOCX single exports only.
    ''' </summary>
    Private Sub cmdExportRibbonRTF_multi_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonRTF_multi_T.OnClick
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.RTF, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export XPS Task"
    Private Sub cmdExportRibbonXPS_multi_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonXPS_multi_T.OnClick

        ' Single-mode XPS export for the _T control.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.XPS, mGlobal.enPDFExportMode.None)

    End Sub
#End Region

#Region "Export Doc Task"
    Private Sub cmdExportRibbonDOC_multi_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOC_multi_T.OnClick
        ' Single-mode Doc export for the _T control.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.Doc, mGlobal.enPDFExportMode.None)
    End Sub
#End Region

#Region "Export DOCX Task"
    Private Sub cmdExportRibbonDOCX_multi_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonDOCX_multi_T.OnClick

        ' Single-mode DOCX export for the _T control.
        mMain.ExportSelectedItemsSingleMode(enDocumentExportFormat.DOCX, mGlobal.enPDFExportMode.None)

    End Sub
#End Region

#Region "Export All Tasks to Doc Merged"
    ''' <summary>
    ''' Doc merge export, bound to the control ending in Doc_T.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllDOC_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDoc_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.Doc)
    End Sub
#End Region

#Region "Export All Tasks to DOCX Merged"
    ''' <summary>
    ''' DOCX merge export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllDOCX_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllDOCX_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.DOCX)
    End Sub
#End Region

#Region "Export All Task to MHT Merged"
    ''' <summary>
    ''' MHT merge export. It is available in merge mode here even though the _T set has no
    ''' single-mode MHT export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllMHT_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllMHT_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.MHT)
    End Sub
#End Region

#Region "Export All Task to ODT Merged"
    ''' <summary>
    ''' ODT merge export.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllODT_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllODT_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.ODT)
    End Sub
#End Region

#Region "Export All Task to PDF Merged"
    ''' <summary>
    ''' PDF merge export. The _T set has no single-mode PDF export handler in this class.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllPDF_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllPDF_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.PDF)
    End Sub
#End Region

#Region "Export All Task to RTF Merged"
    ''' <summary>
    ''' RTF merge export, the last of the six _T merge formats. XPS has no _T merge handler.
    ''' </summary>
    Private Sub cmdExportRibbonMergeAllRTF_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdExportRibbonMergeAllRTF_T.OnClick
        mMain.ExportSelectedItemsMergeMode(enDocumentExportFormat.RTF)
    End Sub
#End Region

#Region "Help 3"
    Private Sub cmdHelpPDF_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdHelpPDF_T.OnClick

        ' Opens the help file through the same call as the other two help buttons.
        mMain.OpenHelpPDFFile()

    End Sub
#End Region

#Region "Automation Export Task"
    Private Sub cmdAutomationExportRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAutomationExportRibbon_T.OnClick
        ' Automation export, the same call as the other two automation export buttons.
        mMain.AutomationDocuments()
    End Sub
#End Region

#Region "Register 3"
    Private Sub cmdRegisterRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdRegisterRibbon_T.OnClick
        ' Register call for the _T control.
        mMain.ShowRegister()
    End Sub
#End Region

#Region "Purchase Now 3"
    Private Sub cmdPurchaseNowRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdPurchaseNowRibbon_T.OnClick
        ' The purchase address is repeated for the _T button.
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/purchase.asp")
    End Sub
#End Region

#Region "Video Tour 3"
    Private Sub cmdVideoTourRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdVideoTourRibbon_T.OnClick
        ' The video address is repeated for the _T button.
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/videos/")
    End Sub
#End Region

#Region "Product Page 3"
    Private Sub cmdProductPageRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdProductPageRibbon_T.OnClick
        ' The product page address is repeated for the _T button.
        mFileHandling.ExecuteShell("https://www.vendor.example/EmailToPDF/")
    End Sub
#End Region

#Region "About 3"
    Private Sub cmdAboutRibbon_T_OnClick(ByVal sender As Object, ByVal control As AddinExpress.MSO.IRibbonControl, ByVal pressed As Boolean) Handles cmdAboutRibbon_T.OnClick
        ' About call for the _T control, the last of the three about buttons.
        mMain.ShowAbout()
    End Sub
#End Region

End Class
