Imports System.Drawing
Imports AddinExpress.OL
Imports AddinExpress.MSO
Imports System.IO
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports PeldeNor.DocumentExporterHelper

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region " Designer Integration "

    Private Sub InitializeComponentPart4()
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorPDFMenu)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorXPS)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorDOCX)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorDOC)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorMHT)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorRTF)
        Me.AdxRibbonMenu4.Controls.Add(Me.cmdExportInspectorODT)
        Me.AdxRibbonMenu4.Id = "adxRibbonMenu_519c7bb8f2f24e95adb6a53cf71ad9cc_I"
        Me.AdxRibbonMenu4.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu4.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportInspectorPDFMenu
        '
        Me.cmdExportInspectorPDFMenu.Caption = "AdxRibbonMenu19"
        Me.cmdExportInspectorPDFMenu.Controls.Add(Me.cmdExportInspectorPDF_Individual)
        Me.cmdExportInspectorPDFMenu.Controls.Add(Me.cmdExportInspectorPDF_MergedAttachments)
        Me.cmdExportInspectorPDFMenu.Controls.Add(Me.cmdExportInspectorPDF_MergedEmailAttachments)
        Me.cmdExportInspectorPDFMenu.Id = "adxRibbonMenu_fc33a3ab780644e2a6f7dfef4df27e77_I"
        Me.cmdExportInspectorPDFMenu.Image = 0
        Me.cmdExportInspectorPDFMenu.ImageList = Me.ilRibbons16
        Me.cmdExportInspectorPDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorPDFMenu.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportInspectorPDF_Individual
        '
        Me.cmdExportInspectorPDF_Individual.Caption = "AdxRibbonButton14"
        Me.cmdExportInspectorPDF_Individual.Id = "adxRibbonButton_0171c8c3911246b2b42843a191c9d0a2_I"
        Me.cmdExportInspectorPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorPDF_Individual.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportInspectorPDF_MergedAttachments
        '
        Me.cmdExportInspectorPDF_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdExportInspectorPDF_MergedAttachments.Id = "adxRibbonButton_2a6b3934bc564d8c8d9275ba5a71461c_I"
        Me.cmdExportInspectorPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorPDF_MergedAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportInspectorPDF_MergedEmailAttachments
        '
        Me.cmdExportInspectorPDF_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdExportInspectorPDF_MergedEmailAttachments.Id = "adxRibbonButton_5b2fa21998ef4092b65c25adcbfdd6b8_I"
        Me.cmdExportInspectorPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorPDF_MergedEmailAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportInspectorXPS
        '
        Me.cmdExportInspectorXPS.Caption = "As Microsoft XPS"
        Me.cmdExportInspectorXPS.Id = "adxRibbonButton_17bed75211484799b763ece79b5db3b0_I"
        Me.cmdExportInspectorXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorXPS.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorXPS.ScreenTip = "Export the current item to a Paper Specification document (*.xps)"
        '
        'cmdExportInspectorDOCX
        '
        Me.cmdExportInspectorDOCX.Caption = "As Word Document 2007"
        Me.cmdExportInspectorDOCX.Id = "adxRibbonButton_c2da34d743af41cdaa652ec4b9623ce9_I"
        Me.cmdExportInspectorDOCX.ImageMso = "FileSaveAsWord97_2003"
        Me.cmdExportInspectorDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorDOCX.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorDOCX.ScreenTip = "Export the current item to Word 2007 (*.docx) Document"
        '
        'cmdExportInspectorDOC
        '
        Me.cmdExportInspectorDOC.Caption = "As Word Document (DOC)"
        Me.cmdExportInspectorDOC.Id = "adxRibbonButton_f0e3b53cc05a462b94034d5be857d983_I"
        Me.cmdExportInspectorDOC.ImageMso = "FileSaveAsWord97_2003"
        Me.cmdExportInspectorDOC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorDOC.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorDOC.ScreenTip = "Export the current item to a Word document (*.doc)"
        '
        'cmdExportInspectorMHT
        '
        Me.cmdExportInspectorMHT.Caption = "As web-archive single file (MHT)"
        Me.cmdExportInspectorMHT.Id = "adxRibbonButton_fe4c1fd7a04d4737b4cb5a7e7859dc0d_I"
        Me.cmdExportInspectorMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorMHT.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorMHT.ScreenTip = "Export the current item to a web-archive document (*.mht)"
        '
        'cmdExportInspectorRTF
        '
        Me.cmdExportInspectorRTF.Caption = "As Rich Text (RTF)"
        Me.cmdExportInspectorRTF.Id = "adxRibbonButton_a867c78e74564b1886e77cd2dc1f7258_I"
        Me.cmdExportInspectorRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorRTF.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorRTF.ScreenTip = "Export the current item to a Rich Text (*.rtf) document"
        '
        'cmdExportInspectorODT
        '
        Me.cmdExportInspectorODT.Caption = "As ODT Document"
        Me.cmdExportInspectorODT.Id = "adxRibbonButton_be42eaf396e24943b0fd6e9c9dcad56e_I"
        Me.cmdExportInspectorODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportInspectorODT.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdExportInspectorODT.ScreenTip = "Export the current item to an OpenDocument (*.odt)"
        '
        'cmdPopupForwardInspector
        '
        Me.cmdPopupForwardInspector.Caption = "Attach and Forward..."
        Me.cmdPopupForwardInspector.Controls.Add(Me.AdxRibbonMenu5)
        Me.cmdPopupForwardInspector.Id = "adxRibbonSplitButton_9b5574f691174978903e8189e68aed7e_I"
        Me.cmdPopupForwardInspector.Image = 1
        Me.cmdPopupForwardInspector.ImageList = Me.ilRibbons32
        Me.cmdPopupForwardInspector.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPopupForwardInspector.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdPopupForwardInspector.ScreenTip = "Forward as PDF"
        Me.cmdPopupForwardInspector.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.cmdPopupForwardInspector.SuperTip = "Forward as PDF"
        '
        'AdxRibbonMenu5
        '
        Me.AdxRibbonMenu5.Caption = "AdxRibbonMenu2"
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorPDFMenu)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorXPS)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorDOCX)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorDOC)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorMHT)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorRTF)
        Me.AdxRibbonMenu5.Controls.Add(Me.cmdForwardInspectorODT)
        Me.AdxRibbonMenu5.Id = "adxRibbonMenu_ae78cb8c50024a02a25cdf650c9cf367_I"
        Me.AdxRibbonMenu5.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu5.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardInspectorPDFMenu
        '
        Me.cmdForwardInspectorPDFMenu.Caption = "AdxRibbonMenu20"
        Me.cmdForwardInspectorPDFMenu.Controls.Add(Me.cmdForwardInspectorPDF_Individual)
        Me.cmdForwardInspectorPDFMenu.Controls.Add(Me.cmdForwardInspectorPDF_MergedAttachments)
        Me.cmdForwardInspectorPDFMenu.Controls.Add(Me.cmdForwardInspectorPDF_MergedEmailAttachments)
        Me.cmdForwardInspectorPDFMenu.Id = "adxRibbonMenu_0453020a69634a1ab001f9d838700007_I"
        Me.cmdForwardInspectorPDFMenu.Image = 0
        Me.cmdForwardInspectorPDFMenu.ImageList = Me.ilRibbons16
        Me.cmdForwardInspectorPDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorPDFMenu.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardInspectorPDF_Individual
        '
        Me.cmdForwardInspectorPDF_Individual.Caption = "AdxRibbonButton17"
        Me.cmdForwardInspectorPDF_Individual.Id = "adxRibbonButton_5e1b9313e5b84618b2fc4b79abeb1e13_I"
        Me.cmdForwardInspectorPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorPDF_Individual.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardInspectorPDF_MergedAttachments
        '
        Me.cmdForwardInspectorPDF_MergedAttachments.Caption = "AdxRibbonButton18"
        Me.cmdForwardInspectorPDF_MergedAttachments.Id = "adxRibbonButton_b81b6b85a70040829ac7106bba64175c_I"
        Me.cmdForwardInspectorPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorPDF_MergedAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardInspectorPDF_MergedEmailAttachments
        '
        Me.cmdForwardInspectorPDF_MergedEmailAttachments.Caption = "AdxRibbonButton19"
        Me.cmdForwardInspectorPDF_MergedEmailAttachments.Id = "adxRibbonButton_40d091229d864fd0b70e01adee3bb672_I"
        Me.cmdForwardInspectorPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorPDF_MergedEmailAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardInspectorXPS
        '
        Me.cmdForwardInspectorXPS.Caption = "As Microsoft XPS"
        Me.cmdForwardInspectorXPS.Id = "adxRibbonButton_0064b9c3d79b46b79ed8f833e27c951c_I"
        Me.cmdForwardInspectorXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorXPS.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorXPS.ScreenTip = "Convert the current item to a Paper Specification document (*.xps) and forward"
        '
        'cmdForwardInspectorDOCX
        '
        Me.cmdForwardInspectorDOCX.Caption = "As Word Document 2007 (DOCX)"
        Me.cmdForwardInspectorDOCX.Id = "adxRibbonButton_4e00882315334064b79cd676d8f08ca4_I"
        Me.cmdForwardInspectorDOCX.ImageMso = "FileSaveAsWord97_2003"
        Me.cmdForwardInspectorDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorDOCX.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorDOCX.ScreenTip = "Convert the current item to a Word 2007 (*.docx) document and forward"
        '
        'cmdForwardInspectorDOC
        '
        Me.cmdForwardInspectorDOC.Caption = "As Word Document (DOC)"
        Me.cmdForwardInspectorDOC.Id = "adxRibbonButton_c8480044ad444721b26270b455d8b617_I"
        Me.cmdForwardInspectorDOC.ImageMso = "FileSaveAsWord97_2003"
        Me.cmdForwardInspectorDOC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorDOC.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorDOC.ScreenTip = "Convert the current item to a Word document (*.doc) and forward"
        '
        'cmdForwardInspectorMHT
        '
        Me.cmdForwardInspectorMHT.Caption = "As web-archive single file (MHT)"
        Me.cmdForwardInspectorMHT.Id = "adxRibbonButton_d5b8ae76d7154f2f80325c40df2826d9_I"
        Me.cmdForwardInspectorMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorMHT.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorMHT.ScreenTip = "Convert the current item to a web-archive document (*.mht) and forward"
        '
        'cmdForwardInspectorRTF
        '
        Me.cmdForwardInspectorRTF.Caption = "As Rich Text (RTF)"
        Me.cmdForwardInspectorRTF.Id = "adxRibbonButton_e340a18bee7043a8b3fb2379805df9ef_I"
        Me.cmdForwardInspectorRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorRTF.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorRTF.ScreenTip = "Convert the current item to a Rich Text (*.rtf) document and forward"
        '
        'cmdForwardInspectorODT
        '
        Me.cmdForwardInspectorODT.Caption = "As ODT Document"
        Me.cmdForwardInspectorODT.Id = "adxRibbonButton_e3ace65e967f4a10ab932788cb4ceafd_I"
        Me.cmdForwardInspectorODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardInspectorODT.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardInspectorODT.ScreenTip = "Convert the current item to a OpenDocument (*.odt) and forward"
        '
        'cmdRibbonInspectorSep1
        '
        Me.cmdRibbonInspectorSep1.Id = "adxRibbonSeparator_5db4ba93c9134b52b04a4d0446cb6dfb_I"
        Me.cmdRibbonInspectorSep1.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdAddToExistingPDFRibbonI
        '
        Me.cmdAddToExistingPDFRibbonI.Caption = "Append PDF"
        Me.cmdAddToExistingPDFRibbonI.Id = "adxRibbonButton_717adff5f9274da19dcb6b07809275cd_I"
        Me.cmdAddToExistingPDFRibbonI.Image = 2
        Me.cmdAddToExistingPDFRibbonI.ImageList = Me.ilRibbons32
        Me.cmdAddToExistingPDFRibbonI.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFRibbonI.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbonI.ScreenTip = "Add this Outlook item to an existing PDF document"
        Me.cmdAddToExistingPDFRibbonI.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdStickyPDFRibbonMenuI
        '
        Me.cmdStickyPDFRibbonMenuI.Caption = "Embed PDF..."
        Me.cmdStickyPDFRibbonMenuI.Controls.Add(Me.AdxRibbonMenu6)
        Me.cmdStickyPDFRibbonMenuI.Id = "adxRibbonSplitButton_af2e9e18e1eb4efca810af40f851cb73_I"
        Me.cmdStickyPDFRibbonMenuI.Image = 3
        Me.cmdStickyPDFRibbonMenuI.ImageList = Me.ilRibbons32
        Me.cmdStickyPDFRibbonMenuI.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbonMenuI.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbonMenuI.ScreenTip = "Append to an existing PDF"
        Me.cmdStickyPDFRibbonMenuI.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.cmdStickyPDFRibbonMenuI.SuperTip = "Append to an existing PDF"
        '
        'AdxRibbonMenu6
        '
        Me.AdxRibbonMenu6.Caption = "AdxRibbonMenu3"
        Me.AdxRibbonMenu6.Controls.Add(Me.cmdEmbedInspectorPDF_Individual)
        Me.AdxRibbonMenu6.Controls.Add(Me.cmdEmbedInspectorPDF_MergedAttachments)
        Me.AdxRibbonMenu6.Controls.Add(Me.cmdEmbedInspectorPDF_MergedEmailAttachments)
        Me.AdxRibbonMenu6.Id = "adxRibbonMenu_b4a669f734224230a11dab3545c4fd11_I"
        Me.AdxRibbonMenu6.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu6.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInspectorPDF_Individual
        '
        Me.cmdEmbedInspectorPDF_Individual.Caption = "AdxRibbonButton20"
        Me.cmdEmbedInspectorPDF_Individual.Id = "adxRibbonButton_fe79a1766f004a369162e8dbea77441f_I"
        Me.cmdEmbedInspectorPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInspectorPDF_Individual.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInspectorPDF_MergedAttachments
        '
        Me.cmdEmbedInspectorPDF_MergedAttachments.Caption = "AdxRibbonButton21"
        Me.cmdEmbedInspectorPDF_MergedAttachments.Id = "adxRibbonButton_984353f9fb9d4f73a92e5c15765ea0e0_I"
        Me.cmdEmbedInspectorPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInspectorPDF_MergedAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInspectorPDF_MergedEmailAttachments
        '
        Me.cmdEmbedInspectorPDF_MergedEmailAttachments.Caption = "AdxRibbonButton22"
        Me.cmdEmbedInspectorPDF_MergedEmailAttachments.Id = "adxRibbonButton_3b63d41912db428f96b7bc6b532d10a5_I"
        Me.cmdEmbedInspectorPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInspectorPDF_MergedEmailAttachments.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'AdxRibbonInspectorSep1
        '
        Me.AdxRibbonInspectorSep1.Id = "adxRibbonSeparator_d66d02377a5c46269803d8dae888d4c4"
        Me.AdxRibbonInspectorSep1.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        '
        'cmdRegisterRibbonInspector
        '
        Me.cmdRegisterRibbonInspector.Caption = "Register Now"
        Me.cmdRegisterRibbonInspector.Id = "adxRibbonButton_451cbd692c5f432eb0b9273a7f8cdfea_I"
        Me.cmdRegisterRibbonInspector.ImageMso = "AdpPrimaryKey"
        Me.cmdRegisterRibbonInspector.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegisterRibbonInspector.Ribbons = CType(32913, AddinExpress.MSO.ADXRibbons)
        Me.cmdRegisterRibbonInspector.ScreenTip = "Register"
        Me.cmdRegisterRibbonInspector.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.cmdRegisterRibbonInspector.SuperTip = "Register Email to PDF for Outlook"
        '
        'objExplorerRibbonTabAppointmentContextual
        '
        Me.objExplorerRibbonTabAppointmentContextual.Context = "Outlook.TabSetAppointment"
        Me.objExplorerRibbonTabAppointmentContextual.Controls.Add(Me.objExplorerRibbonTabAppointmentContextualGroup)
        Me.objExplorerRibbonTabAppointmentContextual.Id = "adxRibbonTab_cc745a4a79cb49c0b42673ed4575fbe5_AC"
        Me.objExplorerRibbonTabAppointmentContextual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerRibbonTabAppointmentContextualGroup
        '
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.dnExportPopup_AC)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.dnForwardPopup_AC)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.cmdRibbonInspectorSep_AC1)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.cmdAddToExistingPDFRibbon_AC)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.cmdEmbedPDF_AC)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Controls.Add(Me.cmdRegisterRibbonInspector_AC)
        Me.objExplorerRibbonTabAppointmentContextualGroup.Id = "adxRibbonGroup_c82db20967e24786aab34a315ab06341_AC"
        Me.objExplorerRibbonTabAppointmentContextualGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerRibbonTabAppointmentContextualGroup.InsertBeforeIdMso = "GroupMailNew"
        Me.objExplorerRibbonTabAppointmentContextualGroup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnExportPopup_AC
        '
        Me.dnExportPopup_AC.Caption = "Export to File"
        Me.dnExportPopup_AC.Controls.Add(Me.AdxRibbonMenu10)
        Me.dnExportPopup_AC.Id = "adxRibbonSplitButton_e7f49a74e20e41dcbbc3888da676424f_AC"
        Me.dnExportPopup_AC.Image = 0
        Me.dnExportPopup_AC.ImageList = Me.ilRibbons32
        Me.dnExportPopup_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopup_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup_AC.ScreenTip = "Save as PDF"
        Me.dnExportPopup_AC.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.dnExportPopup_AC.SuperTip = "Save as PDF"
        '
        'AdxRibbonMenu10
        '
        Me.AdxRibbonMenu10.Caption = "AdxRibbonMenu1_A"
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonPDFAC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonXPS_multi_AC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonDOCX_multi_AC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonDOC_multi_AC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonMHT_multi_AC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonRTF_multi_AC)
        Me.AdxRibbonMenu10.Controls.Add(Me.cmdExportRibbonODT_multi_AC)
        Me.AdxRibbonMenu10.Id = "adxRibbonMenu_519c7bb8f2f24e95adb6a53cf71ad9cc_AC"
        Me.AdxRibbonMenu10.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu10.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonPDFAC
        '
        Me.cmdExportRibbonPDFAC.Caption = "AdxRibbonMenu19"
        Me.cmdExportRibbonPDFAC.Controls.Add(Me.cmdExportRibbonPDFAC_Individual)
        Me.cmdExportRibbonPDFAC.Controls.Add(Me.cmdExportRibbonPDFAC_MergedAttachments)
        Me.cmdExportRibbonPDFAC.Controls.Add(Me.cmdExportRibbonPDFAC_MergedEmailAttachments)
        Me.cmdExportRibbonPDFAC.Id = "adxRibbonMenu_0a384ecbd1554b3da1f90a748dcb9118"
        Me.cmdExportRibbonPDFAC.Image = 0
        Me.cmdExportRibbonPDFAC.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonPDFAC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDFAC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonPDFAC_Individual
        '
        Me.cmdExportRibbonPDFAC_Individual.Caption = "AdxRibbonButton14"
        Me.cmdExportRibbonPDFAC_Individual.Id = "adxRibbonButton_6044b128bfc8472386e4d058e1c9ef71"
        Me.cmdExportRibbonPDFAC_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDFAC_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonPDFAC_MergedAttachments
        '
        Me.cmdExportRibbonPDFAC_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdExportRibbonPDFAC_MergedAttachments.Id = "adxRibbonButton_cb57c1d125d24017b284725d75ce7a6e"
        Me.cmdExportRibbonPDFAC_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDFAC_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonPDFAC_MergedEmailAttachments
        '
        Me.cmdExportRibbonPDFAC_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdExportRibbonPDFAC_MergedEmailAttachments.Id = "adxRibbonButton_02a68a932b074447ac9977efaefb0e09"
        Me.cmdExportRibbonPDFAC_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDFAC_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonXPS_multi_AC
        '
        Me.cmdExportRibbonXPS_multi_AC.Caption = "As Paper Specification document (*.xps)"
        Me.cmdExportRibbonXPS_multi_AC.Id = "adxRibbonButton_1cc73b7d990f4310b0962cd9611da1ef_AC"
        Me.cmdExportRibbonXPS_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonXPS_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonDOCX_multi_AC
        '
        Me.cmdExportRibbonDOCX_multi_AC.Caption = "As Word 2007 (*.docx)"
        Me.cmdExportRibbonDOCX_multi_AC.Id = "adxRibbonButton_cdce8e86af644a0b8910985a259b5187_AC"
        Me.cmdExportRibbonDOCX_multi_AC.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOCX_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOCX_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonDOC_multi_AC
        '
        Me.cmdExportRibbonDOC_multi_AC.Caption = "As Word document (*.doc)"
        Me.cmdExportRibbonDOC_multi_AC.Id = "adxRibbonButton_b921dba9b0ef46dab6a07668effe05f5_AC"
        Me.cmdExportRibbonDOC_multi_AC.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOC_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOC_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonMHT_multi_AC
        '
        Me.cmdExportRibbonMHT_multi_AC.Caption = "As Web Archive document (*.mht)"
        Me.cmdExportRibbonMHT_multi_AC.Id = "adxRibbonButton_dbccd008372a41c89c0ff8e98a75ef85_AC"
        Me.cmdExportRibbonMHT_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMHT_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonRTF_multi_AC
        '
        Me.cmdExportRibbonRTF_multi_AC.Caption = "As Rich Text (*.rtf)"
        Me.cmdExportRibbonRTF_multi_AC.Id = "adxRibbonButton_e9454645c6794280b7086061afa2101c_AC"
        Me.cmdExportRibbonRTF_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonRTF_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportRibbonODT_multi_AC
        '
        Me.cmdExportRibbonODT_multi_AC.Caption = "As Open Document (*.odt)"
        Me.cmdExportRibbonODT_multi_AC.Id = "adxRibbonButton_ab94aaf79587490685310c48b9f61d4b_AC"
        Me.cmdExportRibbonODT_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonODT_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnForwardPopup_AC
        '
        Me.dnForwardPopup_AC.Caption = "Attach and Forward..."
        Me.dnForwardPopup_AC.Controls.Add(Me.AdxRibbonMenu11)
        Me.dnForwardPopup_AC.Id = "adxRibbonSplitButton_9b5574f691174978903e8189e68aed7e_AC"
        Me.dnForwardPopup_AC.Image = 1
        Me.dnForwardPopup_AC.ImageList = Me.ilRibbons32
        Me.dnForwardPopup_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopup_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup_AC.ScreenTip = "Forward as PDF"
        Me.dnForwardPopup_AC.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.dnForwardPopup_AC.SuperTip = "Forward as PDF"
        '
        'AdxRibbonMenu11
        '
        Me.AdxRibbonMenu11.Caption = "AdxRibbonMenu2"
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonPDFAC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonXPS_multi_AC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonDOCX_multi_AC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonDOC_multi_AC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonMHT_multi_AC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonRTF_multi_AC)
        Me.AdxRibbonMenu11.Controls.Add(Me.cmdForwardRibbonODT_multi_AC)
        Me.AdxRibbonMenu11.Id = "adxRibbonMenu_ae78cb8c50024a02a25cdf650c9cf367_AC"
        Me.AdxRibbonMenu11.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu11.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonPDFAC
        '
        Me.cmdForwardRibbonPDFAC.Caption = "AdxRibbonMenu19"
        Me.cmdForwardRibbonPDFAC.Controls.Add(Me.cmdForwardRibbonPDFAC_Individual)
        Me.cmdForwardRibbonPDFAC.Controls.Add(Me.cmdForwardRibbonPDFAC_MergedAttachments)
        Me.cmdForwardRibbonPDFAC.Controls.Add(Me.cmdForwardRibbonPDFAC_MergedEmailAttachments)
        Me.cmdForwardRibbonPDFAC.Id = "adxRibbonMenu_2fecfe06066c403b95f77f36d35a8a54"
        Me.cmdForwardRibbonPDFAC.Image = 0
        Me.cmdForwardRibbonPDFAC.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonPDFAC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDFAC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonPDFAC_Individual
        '
        Me.cmdForwardRibbonPDFAC_Individual.Caption = "AdxRibbonButton14"
        Me.cmdForwardRibbonPDFAC_Individual.Id = "adxRibbonButton_c6b0152ae12e49c9a2b81827bdf79290"
        Me.cmdForwardRibbonPDFAC_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDFAC_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonPDFAC_MergedAttachments
        '
        Me.cmdForwardRibbonPDFAC_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdForwardRibbonPDFAC_MergedAttachments.Id = "adxRibbonButton_97da515bb57a460688b2580b80536e5b"
        Me.cmdForwardRibbonPDFAC_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDFAC_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonPDFAC_MergedEmailAttachments
        '
        Me.cmdForwardRibbonPDFAC_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdForwardRibbonPDFAC_MergedEmailAttachments.Id = "adxRibbonButton_6fabee3c97f34f1c8c1ebad0637f752b"
        Me.cmdForwardRibbonPDFAC_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDFAC_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonXPS_multi_AC
        '
        Me.cmdForwardRibbonXPS_multi_AC.Caption = "As Paper Specification document (*.xps)"
        Me.cmdForwardRibbonXPS_multi_AC.Id = "adxRibbonButton_f38f725ddead4900bd7faeeb480f0f90_AC"
        Me.cmdForwardRibbonXPS_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonXPS_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonDOCX_multi_AC
        '
        Me.cmdForwardRibbonDOCX_multi_AC.Caption = "As Word 2007 (*.docx)"
        Me.cmdForwardRibbonDOCX_multi_AC.Id = "adxRibbonButton_1d1356d2cb704d838e0927103a1ed8e1_AC"
        Me.cmdForwardRibbonDOCX_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOCX_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonDOC_multi_AC
        '
        Me.cmdForwardRibbonDOC_multi_AC.Caption = "As Word document (*.doc)"
        Me.cmdForwardRibbonDOC_multi_AC.Id = "adxRibbonButton_e6aa355ee583470891f0c91807396d6f_AC"
        Me.cmdForwardRibbonDOC_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOC_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonMHT_multi_AC
        '
        Me.cmdForwardRibbonMHT_multi_AC.Caption = "As Web Archive document (*.mht)"
        Me.cmdForwardRibbonMHT_multi_AC.Id = "adxRibbonButton_eed7d0ebf33942fa87ed7dfd6841e017_AC"
        Me.cmdForwardRibbonMHT_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMHT_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonRTF_multi_AC
        '
        Me.cmdForwardRibbonRTF_multi_AC.Caption = "As Rich Text (*.rtf)"
        Me.cmdForwardRibbonRTF_multi_AC.Id = "adxRibbonButton_e6b7366e4dde4f9bb1becfd6ca5b14fc_AC"
        Me.cmdForwardRibbonRTF_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonRTF_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardRibbonODT_multi_AC
        '
        Me.cmdForwardRibbonODT_multi_AC.Caption = "As Open Document (*.odt)"
        Me.cmdForwardRibbonODT_multi_AC.Id = "adxRibbonButton_ced79c4eda454967bf9e411559cf1429_AC"
        Me.cmdForwardRibbonODT_multi_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonODT_multi_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdRibbonInspectorSep_AC1
        '
        Me.cmdRibbonInspectorSep_AC1.Id = "adxRibbonSeparator_5db4ba93c9134b52b04a4d0446cb6dfb_AC"
        Me.cmdRibbonInspectorSep_AC1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdAddToExistingPDFRibbon_AC
        '
        Me.cmdAddToExistingPDFRibbon_AC.Caption = "Append PDF"
        Me.cmdAddToExistingPDFRibbon_AC.Id = "adxRibbonButton_717adff5f9274da19dcb6b07809275cd_AC"
        Me.cmdAddToExistingPDFRibbon_AC.Image = 2
        Me.cmdAddToExistingPDFRibbon_AC.ImageList = Me.ilRibbons32
        Me.cmdAddToExistingPDFRibbon_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFRibbon_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon_AC.ScreenTip = "Append the selected items to an existing PDF document"
        Me.cmdAddToExistingPDFRibbon_AC.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdEmbedPDF_AC
        '
        Me.cmdEmbedPDF_AC.Caption = "Embed PDF..."
        Me.cmdEmbedPDF_AC.Controls.Add(Me.AdxRibbonMenu15)
        Me.cmdEmbedPDF_AC.Id = "adxRibbonSplitButton_af2e9e18e1eb4efca810af40f851cb73_AC"
        Me.cmdEmbedPDF_AC.Image = 5
        Me.cmdEmbedPDF_AC.ImageList = Me.ilRibbons32
        Me.cmdEmbedPDF_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDF_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedPDF_AC.ScreenTip = "Append to an existing PDF"
        Me.cmdEmbedPDF_AC.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        Me.cmdEmbedPDF_AC.SuperTip = "Append to an existing PDF"
        '
        'AdxRibbonMenu15
        '
        Me.AdxRibbonMenu15.Caption = "AdxRibbonMenu3"
        Me.AdxRibbonMenu15.Controls.Add(Me.cmdStickyPDFRibbonAC_Individual)
        Me.AdxRibbonMenu15.Controls.Add(Me.cmdStickyPDFRibbonAC_MergedAttachments)
        Me.AdxRibbonMenu15.Controls.Add(Me.cmdStickyPDFRibbonAC_MergedEmailAttachments)
        Me.AdxRibbonMenu15.Id = "adxRibbonMenu_b4a669f734224230a11dab3545c4fd11_AC"
        Me.AdxRibbonMenu15.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu15.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdStickyPDFRibbonAC_Individual
        '
        Me.cmdStickyPDFRibbonAC_Individual.Caption = "AdxRibbonButton14"
        Me.cmdStickyPDFRibbonAC_Individual.Id = "adxRibbonButton_3cbad9c507b84a5ebec464540a245e2a"
        Me.cmdStickyPDFRibbonAC_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbonAC_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdStickyPDFRibbonAC_MergedAttachments
        '
        Me.cmdStickyPDFRibbonAC_MergedAttachments.Caption = "AdxRibbonButton15"
        Me.cmdStickyPDFRibbonAC_MergedAttachments.Id = "adxRibbonButton_f83f6bac03384b6fbe610be655aaec0f"
        Me.cmdStickyPDFRibbonAC_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbonAC_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdStickyPDFRibbonAC_MergedEmailAttachments
        '
        Me.cmdStickyPDFRibbonAC_MergedEmailAttachments.Caption = "AdxRibbonButton16"
        Me.cmdStickyPDFRibbonAC_MergedEmailAttachments.Id = "adxRibbonButton_10a6c84729a14300ae7097e43270d531"
        Me.cmdStickyPDFRibbonAC_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbonAC_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdRegisterRibbonInspector_AC
        '
        Me.cmdRegisterRibbonInspector_AC.Caption = "Register Now"
        Me.cmdRegisterRibbonInspector_AC.Id = "adxRibbonButton_bc1a996d13c24accaf00d87b60718444"
        Me.cmdRegisterRibbonInspector_AC.ImageMso = "AdpPrimaryKey"
        Me.cmdRegisterRibbonInspector_AC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegisterRibbonInspector_AC.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdRegisterRibbonInspector_AC.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'objInspectorCompose
        '
        Me.objInspectorCompose.Controls.Add(Me.objInspectorComposeGroup)
        Me.objInspectorCompose.Id = "adxRibbonTab_0de20533a09745cc89fe0d33ad542bd7"
        Me.objInspectorCompose.IdMso = "TabNewMailMessage"
        Me.objInspectorCompose.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'objInspectorComposeGroup
        '
        Me.objInspectorComposeGroup.Controls.Add(Me.cmdEmbedComposePDF1)
        Me.objInspectorComposeGroup.Id = "adxRibbonGroup_fc35e4f670304cb797ab11f5b5527777"
        Me.objInspectorComposeGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objInspectorComposeGroup.InsertAfterIdMso = "GroupIncludeMainTab"
        Me.objInspectorComposeGroup.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedComposePDF1
        '
        Me.cmdEmbedComposePDF1.Caption = "Embed PDF Versions"
        Me.cmdEmbedComposePDF1.Controls.Add(Me.cmdEmbedComposePDFMenu)
        Me.cmdEmbedComposePDF1.Id = "adxRibbonSplitButton_040c1b8968914958a71c21b32b559700"
        Me.cmdEmbedComposePDF1.Image = 3
        Me.cmdEmbedComposePDF1.ImageList = Me.ilRibbons32
        Me.cmdEmbedComposePDF1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedComposePDF1.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedComposePDF1.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdEmbedComposePDFMenu
        '
        Me.cmdEmbedComposePDFMenu.Caption = "AdxRibbonMenu1"
        Me.cmdEmbedComposePDFMenu.Controls.Add(Me.cmdEmbedComposePDF_Individual)
        Me.cmdEmbedComposePDFMenu.Controls.Add(Me.cmdEmbedComposePDF_MergedAttachments)
        Me.cmdEmbedComposePDFMenu.Controls.Add(Me.cmdEmbedComposePDF_MergedEmailAttachments)
        Me.cmdEmbedComposePDFMenu.Id = "adxRibbonMenu_f48c8a317a124ca6a0028ebe80f1739e"
        Me.cmdEmbedComposePDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedComposePDFMenu.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedComposePDF_Individual
        '
        Me.cmdEmbedComposePDF_Individual.Caption = "To Individual PDF"
        Me.cmdEmbedComposePDF_Individual.Id = "adxRibbonButton_cc9bf321b75e4c96b43f776d72f248c9"
        Me.cmdEmbedComposePDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedComposePDF_Individual.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedComposePDF_MergedAttachments
        '
        Me.cmdEmbedComposePDF_MergedAttachments.Caption = "Merge all attachments to single PDF"
        Me.cmdEmbedComposePDF_MergedAttachments.Id = "adxRibbonButton_5820b1be33754281a6b3aa7165f1ee1c"
        Me.cmdEmbedComposePDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedComposePDF_MergedAttachments.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedComposePDF_MergedEmailAttachments
        '
        Me.cmdEmbedComposePDF_MergedEmailAttachments.Caption = "Merge all attachments and email to single PDF"
        Me.cmdEmbedComposePDF_MergedEmailAttachments.Id = "adxRibbonButton_c680eb4e9407423e8af0641f4b517931"
        Me.cmdEmbedComposePDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedComposePDF_MergedEmailAttachments.Ribbons = CType(65538, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerContextual
        '
        Me.objExplorerContextual.Context = "Outlook.TabComposeTools"
        Me.objExplorerContextual.Controls.Add(Me.objExplorerContextualGroup)
        Me.objExplorerContextual.Id = "adxRibbonTab_0b626940c8d846a0895040cadf7ba276"
        Me.objExplorerContextual.IdMso = "TabMessage"
        Me.objExplorerContextual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerContextualGroup
        '
        Me.objExplorerContextualGroup.Controls.Add(Me.cmdEmbedContextualPDF1)
        Me.objExplorerContextualGroup.Id = "adxRibbonGroup_acf23ae78a7d4486b93463a2535b3e0a"
        Me.objExplorerContextualGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerContextualGroup.InsertAfterIdMso = "GroupIncludeMainTab"
        Me.objExplorerContextualGroup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextualPDF1
        '
        Me.cmdEmbedContextualPDF1.Caption = "Embed PDF Version"
        Me.cmdEmbedContextualPDF1.Controls.Add(Me.cmdEmbedContextualPDFMenu)
        Me.cmdEmbedContextualPDF1.Id = "adxRibbonSplitButton_00a4ed35a7464998a255cbd2d8d6ab94"
        Me.cmdEmbedContextualPDF1.Image = 3
        Me.cmdEmbedContextualPDF1.ImageList = Me.ilRibbons32
        Me.cmdEmbedContextualPDF1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextualPDF1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedContextualPDF1.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdEmbedContextualPDFMenu
        '
        Me.cmdEmbedContextualPDFMenu.Caption = "AdxRibbonMenu1"
        Me.cmdEmbedContextualPDFMenu.Controls.Add(Me.cmdEmbedContextualPDF_Individual)
        Me.cmdEmbedContextualPDFMenu.Controls.Add(Me.cmdEmbedContextualPDF_MergedAttachments)
        Me.cmdEmbedContextualPDFMenu.Controls.Add(Me.cmdEmbedContextualPDF_MergedEmailAttachments)
        Me.cmdEmbedContextualPDFMenu.Id = "adxRibbonMenu_c16c65ed5dfb42ecb948e993de158365"
        Me.cmdEmbedContextualPDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextualPDFMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextualPDF_Individual
        '
        Me.cmdEmbedContextualPDF_Individual.Caption = "Convert to PDF and Re-attach"
        Me.cmdEmbedContextualPDF_Individual.Id = "adxRibbonButton_807c65b055044b769e83dcd22ab13c82"
        Me.cmdEmbedContextualPDF_Individual.Image = 0
        Me.cmdEmbedContextualPDF_Individual.ImageList = Me.ilRibbons32
        Me.cmdEmbedContextualPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextualPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedContextualPDF_Individual.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdEmbedContextualPDF_MergedAttachments
        '
        Me.cmdEmbedContextualPDF_MergedAttachments.Caption = "AdxRibbonButton3"
        Me.cmdEmbedContextualPDF_MergedAttachments.Id = "adxRibbonButton_97b29797ba5844c2ac2b0291531aaf52"
        Me.cmdEmbedContextualPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextualPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextualPDF_MergedEmailAttachments
        '
        Me.cmdEmbedContextualPDF_MergedEmailAttachments.Caption = "AdxRibbonButton4"
        Me.cmdEmbedContextualPDF_MergedEmailAttachments.Id = "adxRibbonButton_abbc29110b964fe38c6554faa441537b"
        Me.cmdEmbedContextualPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextualPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerAttachmentsContext
        '
        Me.objExplorerAttachmentsContext.Context = "OutlookItem.TabSetAttachments"
        Me.objExplorerAttachmentsContext.Controls.Add(Me.objExplorerAttachmentsGroup)
        Me.objExplorerAttachmentsContext.Id = "adxRibbonTab_920bd8350ecd4be88099400cfeb4ba04"
        Me.objExplorerAttachmentsContext.IdMso = "TabAttachments"
        Me.objExplorerAttachmentsContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerAttachmentsGroup
        '
        Me.objExplorerAttachmentsGroup.Controls.Add(Me.dnExportPopupAttachments1)
        Me.objExplorerAttachmentsGroup.Controls.Add(Me.AdxRibbonAttachmentsSep1)
        Me.objExplorerAttachmentsGroup.Controls.Add(Me.dnEmbedPDFAttachments1)
        Me.objExplorerAttachmentsGroup.Id = "adxRibbonGroup_eaae59310c944de4abdec3cf2128890c"
        Me.objExplorerAttachmentsGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerAttachmentsGroup.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnExportPopupAttachments1
        '
        Me.dnExportPopupAttachments1.Caption = "Export As"
        Me.dnExportPopupAttachments1.Controls.Add(Me.AdxRibbonMenu1)
        Me.dnExportPopupAttachments1.Id = "adxRibbonSplitButton_8ddbf9793dee4e8db9f2784479937f64"
        Me.dnExportPopupAttachments1.Image = 0
        Me.dnExportPopupAttachments1.ImageList = Me.ilRibbons32
        Me.dnExportPopupAttachments1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopupAttachments1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopupAttachments1.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'AdxRibbonMenu1
        '
        Me.AdxRibbonMenu1.Caption = "AdxRibbonMenu1"
        Me.AdxRibbonMenu1.Controls.Add(Me.cmdExportAttachmentsPDF_Individual)
        Me.AdxRibbonMenu1.Controls.Add(Me.cmdExportAttachmentsPDF_MergedAttachments)
        Me.AdxRibbonMenu1.Controls.Add(Me.cmdExportAttachmentsPDF_MergedEmailAttachments)
        Me.AdxRibbonMenu1.Id = "adxRibbonMenu_6ee03e9e87a9483f85884c0ab684f05f"
        Me.AdxRibbonMenu1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.AdxRibbonMenu1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportAttachmentsPDF_Individual
        '
        Me.cmdExportAttachmentsPDF_Individual.Caption = "Individual PDF"
        Me.cmdExportAttachmentsPDF_Individual.Id = "adxRibbonButton_44af030cbf384479a945ce47e7df3870"
        Me.cmdExportAttachmentsPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportAttachmentsPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportAttachmentsPDF_MergedAttachments
        '
        Me.cmdExportAttachmentsPDF_MergedAttachments.Caption = "Merge all attachments to single PDF"
        Me.cmdExportAttachmentsPDF_MergedAttachments.Id = "adxRibbonButton_ea9bbecdefd84fb8be429190091449d9"
        Me.cmdExportAttachmentsPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportAttachmentsPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportAttachmentsPDF_MergedEmailAttachments
        '
        Me.cmdExportAttachmentsPDF_MergedEmailAttachments.Caption = "Merge all attachments and email to single PDF"
        Me.cmdExportAttachmentsPDF_MergedEmailAttachments.Id = "adxRibbonButton_55c45b77f3654a289f7ef40fb8a4db03"
        Me.cmdExportAttachmentsPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportAttachmentsPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'AdxRibbonAttachmentsSep1
        '
        Me.AdxRibbonAttachmentsSep1.Id = "adxRibbonSeparator_70e37fc780394e56afafa6ec07d29f63"
        Me.AdxRibbonAttachmentsSep1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnEmbedPDFAttachments1
        '
        Me.dnEmbedPDFAttachments1.Caption = "Embed PDF"
        Me.dnEmbedPDFAttachments1.Controls.Add(Me.dnEmbedPDFAttachmentsMenu)
        Me.dnEmbedPDFAttachments1.Id = "adxRibbonSplitButton_47a52f06e0fa47e983b7c09fa2eba7ca"
        Me.dnEmbedPDFAttachments1.Image = 3
        Me.dnEmbedPDFAttachments1.ImageList = Me.ilRibbons32
        Me.dnEmbedPDFAttachments1.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnEmbedPDFAttachments1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        Me.dnEmbedPDFAttachments1.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'dnEmbedPDFAttachmentsMenu
        '
        Me.dnEmbedPDFAttachmentsMenu.Caption = "AdxRibbonMenu2"
        Me.dnEmbedPDFAttachmentsMenu.Controls.Add(Me.cmdEmbedAttachmentsPDF_Individual)
        Me.dnEmbedPDFAttachmentsMenu.Controls.Add(Me.cmdEmbedAttachmentsPDF_MergedAttachments)
        Me.dnEmbedPDFAttachmentsMenu.Controls.Add(Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments)
        Me.dnEmbedPDFAttachmentsMenu.Id = "adxRibbonMenu_58ef4a2b54824cf28dea149416fb7a5f"
    End Sub

#End Region

End Class
