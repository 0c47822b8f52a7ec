Imports System.Runtime.InteropServices
Imports System.Reflection
Imports System.Resources
Imports Microsoft.Win32
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterHelper
Imports AMTWebEditNET

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    '==================================================================================
    '   Module    :     DEOAddinModule
    '   Class     :     DEOAddinModule
    '
    '   Namespace :     PeldeNor.DocumentExporterAddin
    '
    '   Purpose   : main interface class between Outlook and our Self-Service model - 
    '                for consistannt handling of menu items through COM Manager and
    '                local Outlook menu items. In this module we have listeners and 
    '                button handlers for classic outlook menu items. Each item is 
    '                performing call to class instance and process selected mail or 
    '                mail attachment depending on what is coded in that menu button click.
    '
    '==================================================================================


#Region "Define controls for Explorer, Inspector, and their children"
    ''' <summary>
    ''' Sets visibility from mLicense.blnEval and captions from mLanguages for every menu set: the
    ''' Explorer ribbon, its _T and _A copies, the context menus, the old command bars and the
    ''' Inspector controls. Feature entries show only while blnEval is True, and Purchase Now also
    ''' needs blnRegistered False. cmdRegisterRibbonInspector_AC is the reverse: it shows only when
    ''' blnEval is False. When blnEval is False the separators are disposed rather than hidden. The
    ''' Inspector register button gets LANG_PURCHASE_NOW first and LANG_REGISTER later, so the later
    ''' caption is the one shown. The license branch at the end runs last, after the shared
    ''' captions.
    ''' </summary>
    Friend Sub SetExplorerButtonsLicenseVisibility()

10:     On Error GoTo ErrorHandler

        'toggle buttons based on license status
20:     dnExportPopup.Visible = mLicense.blnEval
30:     dnForwardPopup.Visible = mLicense.blnEval
40:     cmdAddToExistingPDFRibbon.Visible = mLicense.blnEval
50:     cmdAddToExistingPDFRibbon_AC.Visible = mLicense.blnEval
60:     cmdAddToExistingPDFRibbon_T.Visible = mLicense.blnEval
70:     cmdAddToExistingPDFRibbon_A.Visible = mLicense.blnEval
80:     cmdEmbedPDF.Visible = mLicense.blnEval
90:     dnAutomationPopup.Visible = mLicense.blnEval
100:    cmdSettings.Visible = mLicense.blnEval
110:    cmdPurchaseNowRibbon.Visible = mLicense.blnEval And mLicense.blnRegistered = False

120:    If Not mLicense.blnEval Then
130:        cmdRibbonMailSep1.Dispose()
140:        cmdRibbonMailSep2.Dispose()
150:        cmdRibbonMailSep3.Dispose()
160:        cmdRibbonInspectorSep_AC1.Dispose()
170:    End If


180:    dnExportPopup.Caption = mLanguages.LANG_EXPORT_AS
190:    cmdExportRibbonMergeAllPDF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
200:    cmdExportRibbonMergeAllXPS.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
210:    cmdExportRibbonMergeAllDOCX.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
220:    cmdExportRibbonMergeAllDoc.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
230:    cmdExportRibbonMergeAllMHT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
240:    cmdExportRibbonMergeAllRTF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
250:    cmdExportRibbonMergeAllODT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

260:    dnForwardPopup.Caption = mLanguages.LANG_FORWARD_AS
270:    cmdForwardRibbonMergeAllPDF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
280:    cmdForwardRibbonMergeAllXPS.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
290:    cmdForwardRibbonMergeAllDOCX.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
300:    cmdForwardRibbonMergeAllDoc.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
310:    cmdForwardRibbonMergeAllMHT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
320:    cmdForwardRibbonMergeAllRTF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
330:    cmdForwardRibbonMergeAllODT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

340:    cmdAddToExistingPDFRibbon.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
350:    cmdEmbedPDF.Caption = mLanguages.LANG_EMBED_PDF_VERSION
360:    cmdStickyPDFRibbon_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
370:    cmdStickyPDFRibbon_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
380:    cmdStickyPDFRibbon_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

390:    dnAutomationPopup.Caption = mLanguages.LANG_AUTOMATION
400:    cmdAutomationExportRibbon.Caption = mLanguages.LANG_AUTO_EXPORT_PDF
410:    cmdAutomationStickyPDFRibbon.Caption = mLanguages.LANG_AUTO_EMBED_PDF

420:    cmdSettings.Caption = mLanguages.LANG_OUTPUT_SETTINGS
430:    dnHelpPopup.Caption = mLanguages.LANG_HELP
440:    cmdHelpPDF.Caption = mLanguages.LANG_HELP_TOPICS
450:    cmdRegisterRibbon.Caption = mLanguages.LANG_LICENSE_INFORMATION
460:    cmdVideoTourRibbon.Caption = mLanguages.LANG_VIDEO_TOUR
470:    cmdProductPageRibbon.Caption = mLanguages.LANG_HOME_PAGE
480:    cmdAboutRibbon.Caption = mLanguages.LANG_ABOUT
490:    cmdPurchaseNowRibbon.Caption = mLanguages.LANG_PURCHASE_NOW

500:    dnExportPopup_T.Visible = mLicense.blnEval
510:    dnForwardPopup_T.Visible = mLicense.blnEval
520:    cmdAddToExistingPDFRibbon_T.Visible = mLicense.blnEval
530:    cmdEmbedPDF_T.Visible = mLicense.blnEval
540:    dnAutomationPopup_T.Visible = mLicense.blnEval
550:    cmdSettings_T.Visible = mLicense.blnEval
560:    cmdPurchaseNowRibbon_T.Visible = mLicense.blnEval And mLicense.blnRegistered = False

570:    If Not mLicense.blnEval Then
580:        cmdRibbonMailSep1_T.Dispose()
590:        cmdRibbonMailSep2_T.Dispose()
600:        cmdRibbonMailSep3_T.Dispose()
610:    End If

620:    dnExportPopup_T.Caption = mLanguages.LANG_EXPORT_AS

630:    cmdExportRibbonMergeAllPDF_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
640:    cmdExportRibbonMergeAllXPS_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
650:    cmdExportRibbonMergeAllDOCX_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
660:    cmdExportRibbonMergeAllDoc_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
670:    cmdExportRibbonMergeAllMHT_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
680:    cmdExportRibbonMergeAllRTF_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
690:    cmdExportRibbonMergeAllODT_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

700:    dnForwardPopup_T.Caption = mLanguages.LANG_FORWARD_AS
710:    cmdForwardRibbonMergeAllPDF_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
720:    cmdForwardRibbonMergeAllXPS_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
730:    cmdForwardRibbonMergeAllDOCX_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
740:    cmdForwardRibbonMergeAllDoc_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
750:    cmdForwardRibbonMergeAllMHT_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
760:    cmdForwardRibbonMergeAllRTF_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
770:    cmdForwardRibbonMergeAllODT_T.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

780:    cmdAddToExistingPDFRibbon_T.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
790:    cmdEmbedPDF_T.Caption = mLanguages.LANG_EMBED_PDF_VERSION
800:    cmdStickyPDFRibbon_Individual_T.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
810:    cmdStickyPDFRibbon_MergedAttachments_T.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
820:    cmdStickyPDFRibbon_MergedEmailAttachments_T.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

830:    dnAutomationPopup_T.Caption = mLanguages.LANG_AUTOMATION
840:    cmdAutomationExportRibbon_T.Caption = mLanguages.LANG_AUTO_EXPORT_PDF
850:    cmdAutomationStickyPDFRibbon_T.Caption = mLanguages.LANG_AUTO_EMBED_PDF

860:    cmdSettings_T.Caption = mLanguages.LANG_OUTPUT_SETTINGS
870:    dnHelpPopup_T.Caption = mLanguages.LANG_HELP
880:    cmdHelpPDF_T.Caption = mLanguages.LANG_HELP_TOPICS
890:    cmdRegisterRibbon_T.Caption = mLanguages.LANG_LICENSE_INFORMATION
900:    cmdVideoTourRibbon_T.Caption = mLanguages.LANG_VIDEO_TOUR
910:    cmdProductPageRibbon_T.Caption = mLanguages.LANG_HOME_PAGE
920:    cmdAboutRibbon_T.Caption = mLanguages.LANG_ABOUT
930:    cmdPurchaseNowRibbon_T.Caption = mLanguages.LANG_PURCHASE_NOW

940:    dnExportPopup_A.Visible = mLicense.blnEval
950:    dnForwardPopup_A.Visible = mLicense.blnEval
960:    cmdAddToExistingPDFRibbon_A.Visible = mLicense.blnEval
970:    cmdEmbedPDF_A.Visible = mLicense.blnEval
980:    dnAutomationPopup_A.Visible = mLicense.blnEval
990:    cmdSettings_A.Visible = mLicense.blnEval
1000:   cmdPurchaseNowRibbon_A.Visible = mLicense.blnEval And mLicense.blnRegistered = False

1010:   If Not mLicense.blnEval Then
1020:       cmdRibbonMailSep1_A.Dispose()
1030:       cmdRibbonMailSep2_A.Dispose()
1040:       cmdRibbonMailSep3_A.Dispose()
1050:   End If

1060:   dnExportPopup_A.Caption = mLanguages.LANG_EXPORT_AS

1070:   cmdExportRibbonMergeAllPDF_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
1080:   cmdExportRibbonMergeAllXPS_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
1090:   cmdExportRibbonMergeAllDOCX_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
1100:   cmdExportRibbonMergeAllDoc_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
1110:   cmdExportRibbonMergeAllMHT_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
1120:   cmdExportRibbonMergeAllRTF_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
1130:   cmdExportRibbonMergeAllODT_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

1140:   dnForwardPopup_A.Caption = mLanguages.LANG_FORWARD_AS
1150:   cmdForwardRibbonMergeAllPDF_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
1160:   cmdForwardRibbonMergeAllXPS_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
1170:   cmdForwardRibbonMergeAllDOCX_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
1180:   cmdForwardRibbonMergeAllDoc_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
1190:   cmdForwardRibbonMergeAllMHT_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
1200:   cmdForwardRibbonMergeAllRTF_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
1210:   cmdForwardRibbonMergeAllODT_A.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

1220:   cmdAddToExistingPDFRibbon_A.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
1230:   cmdEmbedPDF_A.Caption = mLanguages.LANG_EMBED_PDF_VERSION
1240:   cmdStickyPDFRibbon_Individual_A.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1250:   cmdStickyPDFRibbon_MergedAttachments_A.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1260:   cmdStickyPDFRibbon_MergedEmailAttachments_A.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

1270:   dnAutomationPopup_A.Caption = mLanguages.LANG_AUTOMATION
1280:   cmdAutomationExportRibbon_A.Caption = mLanguages.LANG_AUTO_EXPORT_PDF
1290:   cmdAutomationStickyPDFRibbon_A.Caption = mLanguages.LANG_AUTO_EMBED_PDF

1300:   cmdSettings_A.Caption = mLanguages.LANG_OUTPUT_SETTINGS
1310:   dnHelpPopup_A.Caption = mLanguages.LANG_HELP
1320:   cmdHelpPDF_A.Caption = mLanguages.LANG_HELP_TOPICS
1330:   cmdRegisterRibbon_A.Caption = mLanguages.LANG_LICENSE_INFORMATION
1340:   cmdVideoTourRibbon_A.Caption = mLanguages.LANG_VIDEO_TOUR
1350:   cmdProductPageRibbon_A.Caption = mLanguages.LANG_HOME_PAGE
1360:   cmdAboutRibbon_A.Caption = mLanguages.LANG_ABOUT
1370:   cmdPurchaseNowRibbon_A.Caption = mLanguages.LANG_PURCHASE_NOW

1380:   dnExportPopupAttachments1.Caption = mLanguages.LANG_EXPORT_AS
1390:   cmdExportAttachmentsPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1400:   cmdExportAttachmentsPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1410:   cmdExportAttachmentsPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

1420:   dnEmbedPDFAttachments1.Caption = mLanguages.LANG_EMBED_PDF_VERSION
1430:   cmdEmbedAttachmentsPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1440:   cmdEmbedAttachmentsPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1450:   cmdEmbedAttachmentsPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

1460:   cmdEmbedComposePDF1.Enabled = mLicense.blnEval
1470:   cmdEmbedInsertAttachmentPDF.Enabled = mLicense.blnEval
1480:   dnExportPopupAttachments1.Enabled = mLicense.blnEval
1490:   dnEmbedPDFAttachments1.Enabled = mLicense.blnEval
1500:   cmdEmbedContextualPDF1.Enabled = mLicense.blnEval

1510:   dnExportPopupContext.Caption = mLanguages.LANG_EXPORT_AS_PDF
1520:   cmdExportContextPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1530:   cmdExportContextPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1540:   cmdExportContextPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

1550:   dnForwardPopupContext.Caption = mLanguages.LANG_FORWARD_AS_PDF
1560:   cmdForwardContextPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1570:   cmdForwardContextPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1580:   cmdForwardContextPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

1590:   cmdAddToExistingPDFContext.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
1600:   cmdEmbedPDFContext.Caption = mLanguages.LANG_EMBED_PDF_VERSION
1610:   cmdEmbedContextPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
1620:   cmdEmbedContextPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
1630:   cmdEmbedContextPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED


1640:   dnExportPopupContext.Visible = mLicense.blnEval
1650:   dnForwardPopupContext.Visible = mLicense.blnEval
1660:   cmdAddToExistingPDFContext.Visible = mLicense.blnEval
1670:   cmdEmbedPDFContext.Visible = mLicense.blnEval

1680:   If Not mLicense.blnEval Then
1690:       AdxContextSep0.Dispose()
1700:       AdxContextSep1.Dispose()
1710:       AdxContextSep2.Dispose()
1720:   End If


        'OLD MENUS
1730:   cmdExportPopup.Visible = mLicense.blnEval
1740:   cmdForwardPopup.Visible = mLicense.blnEval
1750:   cmdAppendPopup.Visible = mLicense.blnEval
1760:   cmdAutomationPoup.Visible = mLicense.blnEval
1770:   cmdOutputSettings.Visible = mLicense.blnEval
1780:   cmdPurchaseNow.Visible = mLicense.blnEval And mLicense.blnRegistered = False

1790:   cmdExportPopup.Caption = mLanguages.LANG_EXPORT_AS
1800:   cmdMergeAllPDF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
1810:   cmdMergeAllXPS.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
1820:   cmdMergeAllDoc.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
1830:   cmdMergeAllDOCX.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
1840:   cmdMergeAllMHT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
1850:   cmdMergeAllHTML.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " WebPage (*.htm)"
1860:   cmdMergeAllRTF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
1870:   cmdMergeAllODT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

1880:   cmdForwardPopup.Caption = mLanguages.LANG_FORWARD_AS
1890:   cmdMergeAllForwardPDF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Adobe Portable (*.pdf)"
1900:   cmdMergeAllForwardXPS.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " XPS (*.xps)"
1910:   cmdMergeAllForwardDOC.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 93-2003 (*.doc)"
1920:   cmdMergeAllForwardDOCX.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Word 2007-2016 (*.docx)"
1930:   cmdMergeAllForwardMHT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Web-archive (*.mht)"
1940:   cmdMergeAllForwardRTF.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " Rich Text (*.rtf)"
1950:   cmdMergeAllForwardODT.Caption = mLanguages.LANG_MERGE_TO_SINGLE & " OpenDocument (*.odt)"

1960:   cmdAppendPopup.Caption = mLanguages.LANG_APPEND_EMBED_PDF
1970:   cmdAddToExistingPDF.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
1980:   cmdStickyPDF.Caption = mLanguages.LANG_EMBED_ATTACHMENTS_TO_ITEMS

1990:   cmdAutomationPoup.Caption = mLanguages.LANG_AUTOMATION
2000:   cmdAutomationExport.Caption = mLanguages.LANG_AUTO_EXPORT_PDF
2010:   cmdAutomationStickyPDF.Caption = mLanguages.LANG_AUTO_EMBED_PDF

2020:   cmdOutputSettings.Caption = mLanguages.LANG_OUTPUT_SETTINGS
2030:   cmdHelpPopup.Caption = mLanguages.LANG_HELP
2040:   cmdHelpTopics.Caption = mLanguages.LANG_HELP_TOPICS
2050:   cmdRegister.Caption = mLanguages.LANG_LICENSE_INFORMATION
2060:   cmdPurchaseNow.Caption = mLanguages.LANG_PURCHASE_NOW
2070:   cmdVideoTour.Caption = mLanguages.LANG_VIDEO_TOUR
2080:   cmdProductPage.Caption = mLanguages.LANG_HOME_PAGE
2090:   cmdAbout.Caption = mLanguages.LANG_ABOUT


        '------------------------------------------------------------------------------
        'INSPECTOR 
        '------------------------------------------------------------------------------
2100:   dnExportPopup_AC.Visible = mLicense.blnEval
2110:   dnForwardPopup_AC.Visible = mLicense.blnEval
2120:   cmdEmbedPDF_AC.Visible = mLicense.blnEval
2130:   cmdRegisterRibbonInspector_AC.Visible = Not mLicense.blnEval

2140:   cmdRegisterRibbonInspector_AC.Caption = mLanguages.LANG_PURCHASE_NOW

2150:   cmdRegisterRibbonInspector.Caption = mLanguages.LANG_PURCHASE_NOW
2160:   dnExportPopup_AC.Caption = mLanguages.LANG_EXPORT_AS
2170:   dnForwardPopup_AC.Caption = mLanguages.LANG_FORWARD_AS
2180:   cmdEmbedPDF_AC.Caption = mLanguages.LANG_APPEND_EMBED_PDF

2190:   cmdAddToExistingPDFRibbon_AC.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
2200:   cmdForwardRibbonPDFAC.Caption = " Adobe Portable (*.pdf)"
2210:   cmdForwardRibbonPDFAC_Individual.Caption = mLanguages.LANG_OUTPUT_INDIVIDUAL_PDF
2220:   cmdForwardRibbonPDFAC_MergedAttachments.Caption = mLanguages.LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
2230:   cmdForwardRibbonPDFAC_MergedEmailAttachments.Caption = mLanguages.LANG_MERGE_ALL_EMAIL_PDF

2240:   cmdEmbedPDF_AC.Caption = mLanguages.LANG_EMBED_PDF_VERSION
2250:   cmdStickyPDFRibbonAC_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
2260:   cmdStickyPDFRibbonAC_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
2270:   cmdStickyPDFRibbonAC_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED


2280:   cmdExportPopupInspector.Caption = mLanguages.LANG_EXPORT_AS
2290:   cmdExportInspectorPDFMenu.Caption = " Adobe Portable (*.pdf)"
2300:   cmdExportInspectorPDF_Individual.Caption = mLanguages.LANG_OUTPUT_INDIVIDUAL_PDF
2310:   cmdExportInspectorPDF_MergedAttachments.Caption = mLanguages.LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
2320:   cmdExportInspectorPDF_MergedEmailAttachments.Caption = mLanguages.LANG_MERGE_ALL_EMAIL_PDF
2330:   cmdExportInspectorXPS.Caption = " XPS (*.xps)"
2340:   cmdExportInspectorDOCX.Caption = " Word 2007-2016 (*.docx)"
2350:   cmdExportInspectorDOC.Caption = " Word 93-2003 (*.doc)"
2360:   cmdExportInspectorMHT.Caption = " Web-archive (*.mht)"
2370:   cmdExportInspectorRTF.Caption = " Rich Text (*.rtf)"
2380:   cmdExportInspectorODT.Caption = " OpenDocument (*.odt)"

2390:   cmdPopupForwardInspector.Caption = mLanguages.LANG_FORWARD_AS
2400:   cmdForwardInspectorPDFMenu.Caption = " Adobe Portable (*.pdf)"
2410:   cmdForwardInspectorPDF_Individual.Caption = mLanguages.LANG_OUTPUT_INDIVIDUAL_PDF
2420:   cmdForwardInspectorPDF_MergedAttachments.Caption = mLanguages.LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF
2430:   cmdForwardInspectorPDF_MergedEmailAttachments.Caption = mLanguages.LANG_MERGE_ALL_EMAIL_PDF
2440:   cmdForwardInspectorXPS.Caption = " XPS (*.xps)"
2450:   cmdForwardInspectorDOCX.Caption = " Word 2007-2016 (*.docx)"
2460:   cmdForwardInspectorDOC.Caption = " Word 93-2003 (*.doc)"
2470:   cmdForwardInspectorMHT.Caption = " Web-archive (*.mht)"
2480:   cmdForwardInspectorRTF.Caption = " Rich Text (*.rtf)"
2490:   cmdForwardInspectorODT.Caption = " OpenDocument (*.odt)"

2500:   cmdAddToExistingPDFRibbonI.Caption = mLanguages.LANG_APPEND_TO_EXISTING_PDF
2510:   cmdStickyPDFRibbonMenuI.Caption = mLanguages.LANG_EMBED_PDF_VERSION
2520:   cmdEmbedInspectorPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
2530:   cmdEmbedInspectorPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
2540:   cmdEmbedInspectorPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

2550:   cmdRegisterRibbonInspector.Caption = mLanguages.LANG_REGISTER
2560:   cmdEmbedContextualPDF1.Caption = mLanguages.LANG_EMBED_PDF_VERSION
2570:   cmdEmbedContextualPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
2580:   cmdEmbedContextualPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
2590:   cmdEmbedContextualPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED
2600:   cmdEmbedComposePDF1.Caption = mLanguages.LANG_EMBED_PDF_VERSION
2610:   cmdEmbedComposePDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
2620:   cmdEmbedComposePDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
2630:   cmdEmbedComposePDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

2640:   cmdEmbedInsertAttachmentPDF.Caption = mLanguages.LANG_EMBED_PDF_VERSION
2650:   cmdEmbedInsertAttachmentPDF_Individual.Caption = mLanguages.LANG_CONVERT_SEPARATE_PDF_EMBED
2660:   cmdEmbedInsertAttachmentPDF_MergedAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED
2670:   cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.Caption = mLanguages.LANG_CONVERT_MERGED_ALL_PDF_EMBED

2680:   If mLicense.blnEnterpriseLicense Then
2690:       cmdRegisterRibbon.Visible = False
2700:       cmdRegisterRibbon_A.Visible = False
2710:       cmdRegisterRibbon_T.Visible = False

2720:       cmdRegister.Visible = False

2730:   Else
2740:       If Not mLicense.blnEval Then
2750:           dnHelpPopup.Caption = mLanguages.LANG_REGISTER
2760:           cmdRegisterRibbon.Caption = mLanguages.LANG_REGISTER

2770:           dnHelpPopup_T.Caption = mLanguages.LANG_REGISTER
2780:           cmdRegisterRibbon_T.Caption = mLanguages.LANG_REGISTER

2790:           dnHelpPopup_A.Caption = mLanguages.LANG_REGISTER
2800:           cmdRegisterRibbon_A.Caption = mLanguages.LANG_REGISTER
2810:       End If
2820:   End If

2830:   Exit Sub
' Any runtime error in the method jumps here through On Error GoTo, and the method ends after the
' report. Every assignment after the failing statement is skipped, so a fault early on can leave
' later menus with stale visibility or untranslated captions. The description, error number, Erl()
' line and a fixed location string go to subGlobalErrorHandler, and the error is not raised to the
' caller. Callers therefore get no sign that the update stopped part way. Keep Exit Sub directly
' above this label so that a normal run does not fall into the handler and report an error that
' never happened.
ErrorHandler:       'add error handling
2840:   Call mErrorHandling.subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "Toolbar.Explorer.SetExplorerButtonsLicenseVisibility")
    End Sub
#End Region

End Class
