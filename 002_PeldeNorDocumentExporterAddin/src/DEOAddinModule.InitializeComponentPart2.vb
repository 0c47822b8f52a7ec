Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports AddinExpress.MSO
Imports PeldeNor.DocumentExporterHelper.HelperFunctions
Imports PeldeNor.DocumentExporterHelper.Win32COMInteropHelper

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    ' NOTE: The following procedure is required by the Visual Studio .NET Component Designer.
    '  It can be modified using the Visual Studio .NET Component Designer. 
    '  Do not modify this procedure code with the editor.
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DEOAddinModule))
        Me.cmdMergeAllForwardDOC.UpdateCounter = 5
        Me.cmdMergeAllForwardDOCX.Caption = "Merge all items to a Word 2007 Document (*.docx)"
        Me.cmdMergeAllForwardDOCX.ControlTag = "6ce79da4-9446-4127-a463-6b7ca75ada1e"
        Me.cmdMergeAllForwardDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardDOCX.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllForwardDOCX.Temporary = True
        Me.cmdMergeAllForwardDOCX.UpdateCounter = 5
        Me.cmdMergeAllForwardMHT.Caption = "Merge all items to a single web-archive document (*.mht)"
        Me.cmdMergeAllForwardMHT.ControlTag = "5ba6a440-0edd-4c4b-b783-a79f661a9da8"
        Me.cmdMergeAllForwardMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardMHT.Temporary = True
        Me.cmdMergeAllForwardMHT.UpdateCounter = 4
        Me.cmdMergeAllForwardRTF.Caption = "Merge all items to a Rich Text (*.rtf)"
        Me.cmdMergeAllForwardRTF.ControlTag = "f519eb13-78aa-4919-a0b6-be88133826b4"
        Me.cmdMergeAllForwardRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardRTF.Temporary = True
        Me.cmdMergeAllForwardRTF.UpdateCounter = 4
        Me.cmdMergeAllForwardODT.Caption = "Merge all items to an Open Document (*.odt)"
        Me.cmdMergeAllForwardODT.ControlTag = "04e9603b-2dfc-49e5-a228-cc26a5955a3f"
        Me.cmdMergeAllForwardODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardODT.Temporary = True
        Me.cmdMergeAllForwardODT.UpdateCounter = 4
        Me.cmdAppendPopup.BeginGroup = True
        Me.cmdAppendPopup.Caption = "Append/Embed PDF..."
        Me.cmdAppendPopup.Controls.Add(Me.cmdAddToExistingPDF)
        Me.cmdAppendPopup.Controls.Add(Me.cmdStickyPDF)
        Me.cmdAppendPopup.ControlTag = "71d4bb80-e711-4c0b-8d2a-ed74836d793f"
        Me.cmdAppendPopup.Temporary = True
        Me.cmdAppendPopup.UpdateCounter = 3
        Me.cmdAddToExistingPDF.Caption = "Append to an existing PDF file..."
        Me.cmdAddToExistingPDF.ControlTag = "2fbdf4b4-c49e-4ec9-a5b4-0214e0e03b19"
        Me.cmdAddToExistingPDF.Image = 2
        Me.cmdAddToExistingPDF.ImageList = Me.ilRibbons16
        Me.cmdAddToExistingPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdAddToExistingPDF.Temporary = True
        Me.cmdAddToExistingPDF.UpdateCounter = 9
        Me.cmdStickyPDF.Caption = "Embed PDF version of the attachments to selected Outlook item(s)"
        Me.cmdStickyPDF.ControlTag = "eb8e025f-e1bf-43aa-a2dc-95cd1fd39551"
        Me.cmdStickyPDF.Image = 3
        Me.cmdStickyPDF.ImageList = Me.ilRibbons16
        Me.cmdStickyPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdStickyPDF.Temporary = True
        Me.cmdStickyPDF.UpdateCounter = 7
        Me.cmdAutomationPoup.BeginGroup = True
        Me.cmdAutomationPoup.Caption = "Automations"
        Me.cmdAutomationPoup.Controls.Add(Me.cmdAutomationExport)
        Me.cmdAutomationPoup.Controls.Add(Me.cmdAutomationStickyPDF)
        Me.cmdAutomationPoup.ControlTag = "94212d38-b151-4da0-b6d7-c92dac10ac8d"
        Me.cmdAutomationPoup.Temporary = True
        Me.cmdAutomationPoup.UpdateCounter = 3
        Me.cmdAutomationExport.Caption = "Automatic Export to PDF and other document formats"
        Me.cmdAutomationExport.ControlTag = "ff2bb239-9e45-4dbe-9e8e-7a8819813ff4"
        Me.cmdAutomationExport.Image = 2
        Me.cmdAutomationExport.ImageList = Me.ilRibbons16
        Me.cmdAutomationExport.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationExport.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdAutomationExport.Temporary = True
        Me.cmdAutomationExport.UpdateCounter = 8
        Me.cmdAutomationStickyPDF.Caption = "Automatic embedding of PDF version of attachments"
        Me.cmdAutomationStickyPDF.ControlTag = "162628e4-36c8-4bf1-95dd-16e1b94aee3c"
        Me.cmdAutomationStickyPDF.Image = 3
        Me.cmdAutomationStickyPDF.ImageList = Me.ilRibbons16
        Me.cmdAutomationStickyPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationStickyPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdAutomationStickyPDF.Temporary = True
        Me.cmdAutomationStickyPDF.UpdateCounter = 8
        Me.cmdOutputSettings.BeginGroup = True
        Me.cmdOutputSettings.Caption = "Output Settings"
        Me.cmdOutputSettings.ControlTag = "748c96fb-642c-4c40-97b4-3716c0bdedf3"
        Me.cmdOutputSettings.FaceID = 2933
        Me.cmdOutputSettings.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdOutputSettings.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdOutputSettings.Temporary = True
        Me.cmdOutputSettings.UpdateCounter = 7
        Me.cmdHelpPopup.BeginGroup = True
        Me.cmdHelpPopup.Caption = "Help"
        Me.cmdHelpPopup.Controls.Add(Me.cmdHelpTopics)
        Me.cmdHelpPopup.Controls.Add(Me.cmdRegister)
        Me.cmdHelpPopup.Controls.Add(Me.cmdPurchaseNow)
        Me.cmdHelpPopup.Controls.Add(Me.cmdVideoTour)
        Me.cmdHelpPopup.Controls.Add(Me.cmdProductPage)
        Me.cmdHelpPopup.Controls.Add(Me.cmdAbout)
        Me.cmdHelpPopup.ControlTag = "4e456c5c-8276-44d9-81e2-2efc81dbb3ff"
        Me.cmdHelpPopup.Temporary = True
        Me.cmdHelpPopup.UpdateCounter = 3
        Me.cmdHelpTopics.Caption = "Help Topics"
        Me.cmdHelpTopics.ControlTag = "10d00461-dc52-43ef-8547-7a7ec36ff7db"
        Me.cmdHelpTopics.FaceID = 983
        Me.cmdHelpTopics.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHelpTopics.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdHelpTopics.Temporary = True
        Me.cmdHelpTopics.UpdateCounter = 6
        Me.cmdRegister.Caption = "License Information"
        Me.cmdRegister.ControlTag = "8d80dbce-566b-4f38-9f33-8944e50a22c2"
        Me.cmdRegister.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegister.Temporary = True
        Me.cmdRegister.UpdateCounter = 5
        Me.cmdPurchaseNow.Caption = "Purchase a license"
        Me.cmdPurchaseNow.ControlTag = "408879bc-0f53-41a8-9411-5897e4a85e31"
        Me.cmdPurchaseNow.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPurchaseNow.Temporary = True
        Me.cmdPurchaseNow.UpdateCounter = 4
        Me.cmdVideoTour.Caption = "Video Tour"
        Me.cmdVideoTour.ControlTag = "739e1379-81c4-4297-b972-00e1c6b56f02"
        Me.cmdVideoTour.FaceID = 3525
        Me.cmdVideoTour.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdVideoTour.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdVideoTour.Temporary = True
        Me.cmdVideoTour.UpdateCounter = 8
        Me.cmdProductPage.Caption = "Visit Product Page"
        Me.cmdProductPage.ControlTag = "77bdbdbd-c88a-4603-b6eb-d9a94238decb"
        Me.cmdProductPage.FaceID = 7276
        Me.cmdProductPage.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdProductPage.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdProductPage.Temporary = True
        Me.cmdProductPage.UpdateCounter = 6
        Me.cmdAbout.Caption = "About"
        Me.cmdAbout.ControlTag = "97348589-9d18-429d-b27e-8857d3891c83"
        Me.cmdAbout.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAbout.Temporary = True
        Me.cmdAbout.UpdateCounter = 4
        Me.ilRibbons32.ImageStream = CType(resources.GetObject("ilRibbons32.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilRibbons32.TransparentColor = System.Drawing.Color.Transparent
        Me.ilRibbons32.Images.SetKeyName(0, "PDF32x32")
        Me.ilRibbons32.Images.SetKeyName(1, "ForwardPDF32x32")
        Me.ilRibbons32.Images.SetKeyName(2, "AppendPDF32x32")
        Me.ilRibbons32.Images.SetKeyName(3, "EmbedPDF32x32")
        Me.ilRibbons32.Images.SetKeyName(4, "PDFAuto32x32")
        Me.ilRibbons32.Images.SetKeyName(5, "EmbedAppointment32x32")
        Me.ilRibbons32.Images.SetKeyName(6, "EmbedTask32x32")
        Me.objExplorerRibbonTab.Controls.Add(Me.objExplorerRibbonTabGroup)
        Me.objExplorerRibbonTab.Id = "adxRibbonTab_cc745a4a79cb49c0b42673ed4575fbe5"
        Me.objExplorerRibbonTab.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.dnExportPopup)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.dnForwardPopup)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdRibbonMailSep1)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdAddToExistingPDFRibbon)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdEmbedPDF)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdRibbonMailSep2)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.dnAutomationPopup)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdSettings)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.cmdRibbonMailSep3)
        Me.objExplorerRibbonTabGroup.Controls.Add(Me.dnHelpPopup)
        Me.objExplorerRibbonTabGroup.Id = "adxRibbonGroup_c82db20967e24786aab34a315ab06341"
        Me.objExplorerRibbonTabGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerRibbonTabGroup.InsertBeforeIdMso = "GroupMailNew"
        Me.objExplorerRibbonTabGroup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup.Caption = "Export to File"
        Me.dnExportPopup.Controls.Add(Me.dnExportPopupMenu)
        Me.dnExportPopup.Id = "adxRibbonSplitButton_e7f49a74e20e41dcbbc3888da676424f"
        Me.dnExportPopup.Image = 0
        Me.dnExportPopup.ImageList = Me.ilRibbons32
        Me.dnExportPopup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup.ScreenTip = "Save as PDF"
        Me.dnExportPopup.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.dnExportPopup.SuperTip = "Save as PDF"
        Me.dnExportPopupMenu.Caption = "AdxRibbonMenu1"
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonPDF_multiMenu)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonXPS_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonDOCX_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonDOC_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMHT_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonRTF_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonODT_multi)
        Me.dnExportPopupMenu.Controls.Add(Me.sepExport1)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllPDF)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllXPS)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllDOCX)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllDoc)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllMHT)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllRTF)
        Me.dnExportPopupMenu.Controls.Add(Me.cmdExportRibbonMergeAllODT)
        Me.dnExportPopupMenu.Id = "adxRibbonMenu_519c7bb8f2f24e95adb6a53cf71ad9cc"
        Me.dnExportPopupMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopupMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_multiMenu.Caption = "Export to PDF"
        Me.cmdExportRibbonPDF_multiMenu.Controls.Add(Me.cmdExportRibbonPDF_Individual)
        Me.cmdExportRibbonPDF_multiMenu.Controls.Add(Me.cmdExportRibbonPDF_MergedAttachments)
        Me.cmdExportRibbonPDF_multiMenu.Controls.Add(Me.cmdExportRibbonPDF_MergedEmailAttachments)
        Me.cmdExportRibbonPDF_multiMenu.Id = "adxRibbonMenu_cf2682c9ad1c48188f86e253c3082f5e"
        Me.cmdExportRibbonPDF_multiMenu.Image = 1
        Me.cmdExportRibbonPDF_multiMenu.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonPDF_multiMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_multiMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_Individual.Caption = "Output Email and attachments to their Individual PDFs"
        Me.cmdExportRibbonPDF_Individual.Id = "adxRibbonButton_6cd785cb87324b2b9d72886cb895760a"
        Me.cmdExportRibbonPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedAttachments.Caption = "Merge all attachments to single PDF"
        Me.cmdExportRibbonPDF_MergedAttachments.Id = "adxRibbonButton_d35160039fd848d7b01e5b200175f6a8"
        Me.cmdExportRibbonPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedEmailAttachments.Caption = "Merge all attachments and Email to Single PDF"
        Me.cmdExportRibbonPDF_MergedEmailAttachments.Id = "adxRibbonButton_d086f80f91084990b5c1f47becd3fadf"
        Me.cmdExportRibbonPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonXPS_multi.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdExportRibbonXPS_multi.Id = "adxRibbonButton_1cc73b7d990f4310b0962cd9611da1ef"
        Me.cmdExportRibbonXPS_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonXPS_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOCX_multi.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdExportRibbonDOCX_multi.Id = "adxRibbonButton_cdce8e86af644a0b8910985a259b5187"
        Me.cmdExportRibbonDOCX_multi.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOCX_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOCX_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOC_multi.Caption = "Each item to Word document (*.doc)"
        Me.cmdExportRibbonDOC_multi.Id = "adxRibbonButton_b921dba9b0ef46dab6a07668effe05f5"
        Me.cmdExportRibbonDOC_multi.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOC_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOC_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMHT_multi.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdExportRibbonMHT_multi.Id = "adxRibbonButton_dbccd008372a41c89c0ff8e98a75ef85"
        Me.cmdExportRibbonMHT_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMHT_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonRTF_multi.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdExportRibbonRTF_multi.Id = "adxRibbonButton_e9454645c6794280b7086061afa2101c"
        Me.cmdExportRibbonRTF_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonRTF_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonODT_multi.Caption = "Each item to Open Document (*.odt)"
        Me.cmdExportRibbonODT_multi.Id = "adxRibbonButton_ab94aaf79587490685310c48b9f61d4b"
        Me.cmdExportRibbonODT_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonODT_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.sepExport1.Id = "adxRibbonMenuSeparator_7a25c75fe180448aa0fd7f1bc67179a4"
        Me.sepExport1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllPDF.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdExportRibbonMergeAllPDF.Id = "adxRibbonButton_25beccd40dfc408aa4da345472c1e23f"
        Me.cmdExportRibbonMergeAllPDF.Image = 0
        Me.cmdExportRibbonMergeAllPDF.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonMergeAllPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllPDF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllXPS.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdExportRibbonMergeAllXPS.Id = "adxRibbonButton_72cc60acdb774c4fbc6bda4c9b662ea1"
        Me.cmdExportRibbonMergeAllXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllXPS.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDOCX.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdExportRibbonMergeAllDOCX.Id = "adxRibbonButton_74f6ae492b4b4c1691c35ff8fff46ea1"
        Me.cmdExportRibbonMergeAllDOCX.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDOCX.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDoc.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdExportRibbonMergeAllDoc.Id = "adxRibbonButton_fe5d532577fc4e10958fc351349395c8"
        Me.cmdExportRibbonMergeAllDoc.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDoc.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDoc.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllMHT.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdExportRibbonMergeAllMHT.Id = "adxRibbonButton_c696ed9ae9754080b889e35fe7075c3e"
        Me.cmdExportRibbonMergeAllMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllMHT.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllRTF.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdExportRibbonMergeAllRTF.Id = "adxRibbonButton_64e5c05a7dfb44b988ffffbcb10b9991"
        Me.cmdExportRibbonMergeAllRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllRTF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllODT.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdExportRibbonMergeAllODT.Id = "adxRibbonButton_b8fa74282d314a07a8cc4d49725cff68"
        Me.cmdExportRibbonMergeAllODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllODT.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup.Caption = "Attach and Forward..."
        Me.dnForwardPopup.Controls.Add(Me.dnForwardPopupMenu)
        Me.dnForwardPopup.Id = "adxRibbonSplitButton_9b5574f691174978903e8189e68aed7e"
        Me.dnForwardPopup.Image = 1
        Me.dnForwardPopup.ImageList = Me.ilRibbons32
        Me.dnForwardPopup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup.ScreenTip = "Forward as PDF"
        Me.dnForwardPopup.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.dnForwardPopup.SuperTip = "Forward as PDF"
        Me.dnForwardPopupMenu.Caption = "AdxRibbonMenu2"
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonPDF_multiMenu)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonXPS_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonDOCX_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonDOC_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMHT_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonRTF_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonODT_multi)
        Me.dnForwardPopupMenu.Controls.Add(Me.sepForward1)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllPDF)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllXPS)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllDOCX)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllDoc)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllMHT)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllRTF)
        Me.dnForwardPopupMenu.Controls.Add(Me.cmdForwardRibbonMergeAllODT)
        Me.dnForwardPopupMenu.Id = "adxRibbonMenu_ae78cb8c50024a02a25cdf650c9cf367"
        Me.dnForwardPopupMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopupMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_multiMenu.Caption = "As PDF"
        Me.cmdForwardRibbonPDF_multiMenu.Controls.Add(Me.cmdForwardRibbonPDF_Individual)
        Me.cmdForwardRibbonPDF_multiMenu.Controls.Add(Me.cmdForwardRibbonPDF_MergedAttachments)
        Me.cmdForwardRibbonPDF_multiMenu.Controls.Add(Me.cmdForwardRibbonPDF_MergedEmailAttachments)
        Me.cmdForwardRibbonPDF_multiMenu.Id = "adxRibbonMenu_a1c16f9830914fb78d3cdb7932c58711"
        Me.cmdForwardRibbonPDF_multiMenu.Image = 1
        Me.cmdForwardRibbonPDF_multiMenu.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonPDF_multiMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_multiMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_Individual.Caption = "AdxRibbonButton14"
        Me.cmdForwardRibbonPDF_Individual.Id = "adxRibbonButton_7e6d4b5e480b4ad3a18f5e70c28c460c"
        Me.cmdForwardRibbonPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdForwardRibbonPDF_MergedAttachments.Id = "adxRibbonButton_ead618eb33d940b39d5469a61e7f6439"
        Me.cmdForwardRibbonPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments.Id = "adxRibbonButton_9f2a343cda91429d9a1b2566cd170a75"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonXPS_multi.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdForwardRibbonXPS_multi.Id = "adxRibbonButton_f38f725ddead4900bd7faeeb480f0f90"
        Me.cmdForwardRibbonXPS_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonXPS_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOCX_multi.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdForwardRibbonDOCX_multi.Id = "adxRibbonButton_1d1356d2cb704d838e0927103a1ed8e1"
        Me.cmdForwardRibbonDOCX_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOCX_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOC_multi.Caption = "Each item to Word document (*.doc)"
        Me.cmdForwardRibbonDOC_multi.Id = "adxRibbonButton_e6aa355ee583470891f0c91807396d6f"
        Me.cmdForwardRibbonDOC_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOC_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMHT_multi.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdForwardRibbonMHT_multi.Id = "adxRibbonButton_eed7d0ebf33942fa87ed7dfd6841e017"
        Me.cmdForwardRibbonMHT_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMHT_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonRTF_multi.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdForwardRibbonRTF_multi.Id = "adxRibbonButton_e6b7366e4dde4f9bb1becfd6ca5b14fc"
        Me.cmdForwardRibbonRTF_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonRTF_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonODT_multi.Caption = "Each item to Open Document (*.odt)"
        Me.cmdForwardRibbonODT_multi.Id = "adxRibbonButton_ced79c4eda454967bf9e411559cf1429"
        Me.cmdForwardRibbonODT_multi.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonODT_multi.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.sepForward1.Id = "adxRibbonMenuSeparator_5fce8718b72e4bf891eec129d2f2a75f"
        Me.sepForward1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllPDF.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdForwardRibbonMergeAllPDF.Id = "adxRibbonButton_a6da3863cff44451bd51ed49f0c59c45"
        Me.cmdForwardRibbonMergeAllPDF.Image = 0
        Me.cmdForwardRibbonMergeAllPDF.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonMergeAllPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllPDF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllXPS.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdForwardRibbonMergeAllXPS.Id = "adxRibbonButton_7c33187d3c654c2e96e5c4b73d944934"
        Me.cmdForwardRibbonMergeAllXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllXPS.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDOCX.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdForwardRibbonMergeAllDOCX.Id = "adxRibbonButton_29dc519f897d45bc9d05269bd99b8801"
        Me.cmdForwardRibbonMergeAllDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDOCX.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDoc.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdForwardRibbonMergeAllDoc.Id = "adxRibbonButton_7d896828946f4bc39f2e37b55925ca9a"
        Me.cmdForwardRibbonMergeAllDoc.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDoc.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllMHT.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdForwardRibbonMergeAllMHT.Id = "adxRibbonButton_aebc754edb094b39b83f81a7e1c4de52"
        Me.cmdForwardRibbonMergeAllMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllMHT.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllRTF.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdForwardRibbonMergeAllRTF.Id = "adxRibbonButton_652818b0e7d44c5d945d17444bc593a9"
        Me.cmdForwardRibbonMergeAllRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllRTF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllODT.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdForwardRibbonMergeAllODT.Id = "adxRibbonButton_a85b4fb784d740318dbdb1711943c988"
        Me.cmdForwardRibbonMergeAllODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllODT.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep1.Id = "adxRibbonSeparator_5db4ba93c9134b52b04a4d0446cb6dfb"
        Me.cmdRibbonMailSep1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon.Caption = "Append to Existing PDF file"
        Me.cmdAddToExistingPDFRibbon.Id = "adxRibbonButton_a8db7d94e49c44159186a4c7484421ae"
        Me.cmdAddToExistingPDFRibbon.Image = 2
        Me.cmdAddToExistingPDFRibbon.ImageList = Me.ilRibbons32
        Me.cmdAddToExistingPDFRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.cmdEmbedPDF.Caption = "Embed PDF"
        Me.cmdEmbedPDF.Controls.Add(Me.cmdEmbedPDFMenu)
        Me.cmdEmbedPDF.Id = "adxRibbonSplitButton_3032da5088d547818b9cbbc79db062a0"
        Me.cmdEmbedPDF.Image = 3
        Me.cmdEmbedPDF.ImageList = Me.ilRibbons32
        Me.cmdEmbedPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedPDF.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.cmdEmbedPDFMenu.Caption = "AdxRibbonMenu18"
        Me.cmdEmbedPDFMenu.Controls.Add(Me.cmdStickyPDFRibbon_Individual)
        Me.cmdEmbedPDFMenu.Controls.Add(Me.cmdStickyPDFRibbon_MergedAttachments)
        Me.cmdEmbedPDFMenu.Controls.Add(Me.cmdStickyPDFRibbon_MergedEmailAttachments)
        Me.cmdEmbedPDFMenu.Id = "adxRibbonMenu_21411b821f244b698e2c7258f24b3dd9"
        Me.cmdEmbedPDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDFMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_Individual.Caption = "AdxRibbonButton14"
        Me.cmdStickyPDFRibbon_Individual.Id = "adxRibbonButton_e4f2deb4cec2487e9a6e9fd70697c4e3"
        Me.cmdStickyPDFRibbon_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdStickyPDFRibbon_MergedAttachments.Id = "adxRibbonButton_673a99a4b42a4996814e2524bc256f16"
        Me.cmdStickyPDFRibbon_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments.Id = "adxRibbonButton_4e9a215177824b23bfe768a54dfa2971"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep2.Id = "adxRibbonSeparator_ff3a61963a424fe99ad05823e4b99403"
        Me.cmdRibbonMailSep2.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup.Caption = "Automations..."
        Me.dnAutomationPopup.Controls.Add(Me.cmdAutomationExportRibbon)
        Me.dnAutomationPopup.Controls.Add(Me.cmdAutomationStickyPDFRibbon)
        Me.dnAutomationPopup.Id = "adxRibbonMenu_49edec8e9c704a02aac36ae5f37ad94f"
        Me.dnAutomationPopup.Image = 4
        Me.dnAutomationPopup.ImageList = Me.ilRibbons32
        Me.dnAutomationPopup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnAutomationPopup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.cmdAutomationExportRibbon.Caption = "Automatic Export to PDF and other document formats"
        Me.cmdAutomationExportRibbon.Id = "adxRibbonButton_008be83ea93d40bf9d2e023ef587c408"
        Me.cmdAutomationExportRibbon.Image = 2
        Me.cmdAutomationExportRibbon.ImageList = Me.ilRibbons16
        Me.cmdAutomationExportRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationExportRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdAutomationStickyPDFRibbon.Caption = "Automatic embedding of PDF version of attachments"
        Me.cmdAutomationStickyPDFRibbon.Id = "adxRibbonButton_06ec42e5af8a4b79b3f650491d1519f4"
        Me.cmdAutomationStickyPDFRibbon.Image = 3
        Me.cmdAutomationStickyPDFRibbon.ImageList = Me.ilRibbons16
        Me.cmdAutomationStickyPDFRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationStickyPDFRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings.Caption = "Output Settings"
        Me.cmdSettings.Id = "adxRibbonButton_357ba0bbf8e54befb1fdf14604594973"
        Me.cmdSettings.ImageMso = "ComAddInsDialog"
        Me.cmdSettings.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdSettings.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.cmdRibbonMailSep3.Id = "adxRibbonSeparator_37b1d1fac1ac4e81ac1e7c513063b3ee"
        Me.cmdRibbonMailSep3.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup.Caption = "Help"
        Me.dnHelpPopup.Controls.Add(Me.cmdHelpPDF)
        Me.dnHelpPopup.Controls.Add(Me.cmdRegisterRibbon)
        Me.dnHelpPopup.Controls.Add(Me.cmdPurchaseNowRibbon)
        Me.dnHelpPopup.Controls.Add(Me.cmdVideoTourRibbon)
        Me.dnHelpPopup.Controls.Add(Me.cmdProductPageRibbon)
        Me.dnHelpPopup.Controls.Add(Me.cmdAboutRibbon)
        Me.dnHelpPopup.Id = "adxRibbonMenu_45472478dcbb45e0b17471702aa666ee"
        Me.dnHelpPopup.ImageMso = "Help"
        Me.dnHelpPopup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnHelpPopup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.cmdHelpPDF.Caption = "Help Topics"
        Me.cmdHelpPDF.Id = "adxRibbonButton_e94459ad98b84204aeca014ab0f48cfb"
        Me.cmdHelpPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHelpPDF.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdRegisterRibbon.Caption = "License Information"
        Me.cmdRegisterRibbon.Id = "adxRibbonButton_16adf09e1fa24e18bbf9acad2dbd6900"
        Me.cmdRegisterRibbon.ImageMso = "NeedPassword"
        Me.cmdRegisterRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegisterRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdPurchaseNowRibbon.Caption = "Purchase Now"
        Me.cmdPurchaseNowRibbon.Id = "adxRibbonButton_8a2407d31f944508864c867220478edb"
        Me.cmdPurchaseNowRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPurchaseNowRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdVideoTourRibbon.Caption = "Video Tour"
        Me.cmdVideoTourRibbon.Id = "adxRibbonButton_f3bb618477ed4253a88527b197395526"
        Me.cmdVideoTourRibbon.ImageMso = "MovieFromFileInsert"
        Me.cmdVideoTourRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdVideoTourRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdProductPageRibbon.Caption = "Visit Home page"
        Me.cmdProductPageRibbon.Id = "adxRibbonButton_a35a4c31d9da4f9dab8ac1bfc566804e"
        Me.cmdProductPageRibbon.ImageMso = "HyperlinkInsert"
        Me.cmdProductPageRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdProductPageRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdAboutRibbon.Caption = "About Email to PDF"
        Me.cmdAboutRibbon.Id = "adxRibbonButton_45cbadc9b89845c483d15047fb309abd"
        Me.cmdAboutRibbon.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAboutRibbon.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.objExplorerRibbonTab_T.Controls.Add(Me.objExplorerRibbonTabGroup_T)
        Me.objExplorerRibbonTab_T.Id = "adxRibbonTab_cc745a4a79cb49c0b42673ed4575fbe5_T"
        Me.objExplorerRibbonTab_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.dnExportPopup_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.dnForwardPopup_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdRibbonMailSep1_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdAddToExistingPDFRibbon_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdEmbedPDF_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdRibbonMailSep2_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.dnAutomationPopup_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdSettings_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.cmdRibbonMailSep3_T)
        Me.objExplorerRibbonTabGroup_T.Controls.Add(Me.dnHelpPopup_T)
        Me.objExplorerRibbonTabGroup_T.Id = "adxRibbonGroup_c82db20967e24786aab34a315ab06341_T"
        Me.objExplorerRibbonTabGroup_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerRibbonTabGroup_T.InsertBeforeIdMso = "GroupMailNew"
        Me.objExplorerRibbonTabGroup_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup_T.Caption = "Export to File"
        Me.dnExportPopup_T.Controls.Add(Me.dnExportPopupMenu_T)
        Me.dnExportPopup_T.Id = "adxRibbonSplitButton_e7f49a74e20e41dcbbc3888da676424f_T"
        Me.dnExportPopup_T.Image = 0
        Me.dnExportPopup_T.ImageList = Me.ilRibbons32
        Me.dnExportPopup_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopup_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup_T.ScreenTip = "Save as PDF"
        Me.dnExportPopup_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.ADXRibbonXControlSizeLarge
        Me.dnExportPopup_T.SuperTip = "Save as PDF"
        Me.dnExportPopupMenu_T.Caption = "AdxRibbonMenu1"
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonPDF_multiMenu_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonXPS_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonDOCX_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonDOC_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMHT_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonRTF_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonODT_multi_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.sepExport1_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllPDF_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllXPS_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllDOCX_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllDoc_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllMHT_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllRTF_T)
        Me.dnExportPopupMenu_T.Controls.Add(Me.cmdExportRibbonMergeAllODT_T)
        Me.dnExportPopupMenu_T.Id = "adxRibbonMenu_519c7bb8f2f24e95adb6a53cf71ad9cc_T"
        Me.dnExportPopupMenu_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopupMenu_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_multiMenu_T.Caption = "Export to PDF"
        Me.cmdExportRibbonPDF_multiMenu_T.Controls.Add(Me.cmdExportRibbonPDF_Individual_T)
        Me.cmdExportRibbonPDF_multiMenu_T.Controls.Add(Me.cmdExportRibbonPDF_MergedAttachments_T)
        Me.cmdExportRibbonPDF_multiMenu_T.Controls.Add(Me.cmdExportRibbonPDF_MergedEmailAttachments_T)
        Me.cmdExportRibbonPDF_multiMenu_T.Id = "adxRibbonMenu_cf2682c9ad1c48188f86e253c3082f5e_T"
        Me.cmdExportRibbonPDF_multiMenu_T.Image = 0
        Me.cmdExportRibbonPDF_multiMenu_T.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonPDF_multiMenu_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_multiMenu_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_Individual_T.Caption = "Output Email and attachments to their Individual PDFs"
        Me.cmdExportRibbonPDF_Individual_T.Id = "adxRibbonButton_6cd785cb87324b2b9d72886cb895760a_T"
        Me.cmdExportRibbonPDF_Individual_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_Individual_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedAttachments_T.Caption = "Merge all attachments to single PDF"
        Me.cmdExportRibbonPDF_MergedAttachments_T.Id = "adxRibbonButton_d35160039fd848d7b01e5b200175f6a8_T"
        Me.cmdExportRibbonPDF_MergedAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedAttachments_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedEmailAttachments_T.Caption = "Merge all attachments and Email to Single PDF"
        Me.cmdExportRibbonPDF_MergedEmailAttachments_T.Id = "adxRibbonButton_d086f80f91084990b5c1f47becd3fadf_T"
        Me.cmdExportRibbonPDF_MergedEmailAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedEmailAttachments_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonXPS_multi_T.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdExportRibbonXPS_multi_T.Id = "adxRibbonButton_1cc73b7d990f4310b0962cd9611da1ef_T"
        Me.cmdExportRibbonXPS_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonXPS_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOCX_multi_T.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdExportRibbonDOCX_multi_T.Id = "adxRibbonButton_cdce8e86af644a0b8910985a259b5187_T"
        Me.cmdExportRibbonDOCX_multi_T.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOCX_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOCX_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOC_multi_T.Caption = "Each item to Word document (*.doc)"
        Me.cmdExportRibbonDOC_multi_T.Id = "adxRibbonButton_b921dba9b0ef46dab6a07668effe05f5_T"
        Me.cmdExportRibbonDOC_multi_T.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOC_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOC_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMHT_multi_T.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdExportRibbonMHT_multi_T.Id = "adxRibbonButton_dbccd008372a41c89c0ff8e98a75ef85_T"
        Me.cmdExportRibbonMHT_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMHT_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonRTF_multi_T.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdExportRibbonRTF_multi_T.Id = "adxRibbonButton_e9454645c6794280b7086061afa2101c_T"
        Me.cmdExportRibbonRTF_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonRTF_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonODT_multi_T.Caption = "Each item to Open Document (*.odt)"
        Me.cmdExportRibbonODT_multi_T.Id = "adxRibbonButton_ab94aaf79587490685310c48b9f61d4b_T"
        Me.cmdExportRibbonODT_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonODT_multi_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.sepExport1_T.Id = "adxRibbonMenuSeparator_7a25c75fe180448aa0fd7f1bc67179a4_T"
        Me.sepExport1_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllPDF_T.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdExportRibbonMergeAllPDF_T.Id = "adxRibbonButton_25beccd40dfc408aa4da345472c1e23f_T"
        Me.cmdExportRibbonMergeAllPDF_T.Image = 0
        Me.cmdExportRibbonMergeAllPDF_T.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonMergeAllPDF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllPDF_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllXPS_T.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdExportRibbonMergeAllXPS_T.Id = "adxRibbonButton_72cc60acdb774c4fbc6bda4c9b662ea1_T"
        Me.cmdExportRibbonMergeAllXPS_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllXPS_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDOCX_T.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdExportRibbonMergeAllDOCX_T.Id = "adxRibbonButton_74f6ae492b4b4c1691c35ff8fff46ea1_T"
        Me.cmdExportRibbonMergeAllDOCX_T.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDOCX_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDOCX_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDoc_T.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdExportRibbonMergeAllDoc_T.Id = "adxRibbonButton_fe5d532577fc4e10958fc351349395c8_T"
        Me.cmdExportRibbonMergeAllDoc_T.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDoc_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDoc_T.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)

    End Sub

End Class
