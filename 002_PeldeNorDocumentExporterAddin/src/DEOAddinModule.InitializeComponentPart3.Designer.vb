Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Private Sub InitializeComponentPart3()

        Me.cmdExportRibbonMergeAllMHT_T.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdExportRibbonMergeAllMHT_T.Id = "adxRibbonButton_c696ed9ae9754080b889e35fe7075c3e_T"
        Me.cmdExportRibbonMergeAllMHT_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllMHT_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllRTF_T.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdExportRibbonMergeAllRTF_T.Id = "adxRibbonButton_64e5c05a7dfb44b988ffffbcb10b9991_T"
        Me.cmdExportRibbonMergeAllRTF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllRTF_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllODT_T.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdExportRibbonMergeAllODT_T.Id = "adxRibbonButton_b8fa74282d314a07a8cc4d49725cff68_T"
        Me.cmdExportRibbonMergeAllODT_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllODT_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup_T.Caption = "Attach and Forward..."
        Me.dnForwardPopup_T.Controls.Add(Me.dnForwardPopupMenu_T)
        Me.dnForwardPopup_T.Id = "adxRibbonSplitButton_9b5574f691174978903e8189e68aed7e_T"
        Me.dnForwardPopup_T.Image = 1
        Me.dnForwardPopup_T.ImageList = Me.ilRibbons32
        Me.dnForwardPopup_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopup_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup_T.ScreenTip = "Forward as PDF"
        Me.dnForwardPopup_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.dnForwardPopup_T.SuperTip = "Forward as PDF"
        Me.dnForwardPopupMenu_T.Caption = "AdxRibbonMenu2"
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonPDF_multiMenu_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonXPS_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonDOCX_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonDOC_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMHT_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonRTF_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonODT_multi_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.sepForward1_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllPDF_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllXPS_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllDOCX_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllDoc_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllMHT_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllRTF_T)
        Me.dnForwardPopupMenu_T.Controls.Add(Me.cmdForwardRibbonMergeAllODT_T)
        Me.dnForwardPopupMenu_T.Id = "adxRibbonMenu_ae78cb8c50024a02a25cdf650c9cf367_T"
        Me.dnForwardPopupMenu_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopupMenu_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_multiMenu_T.Caption = "As PDF"
        Me.cmdForwardRibbonPDF_multiMenu_T.Controls.Add(Me.cmdForwardRibbonPDF_Individual_T)
        Me.cmdForwardRibbonPDF_multiMenu_T.Controls.Add(Me.cmdForwardRibbonPDF_MergedAttachments_T)
        Me.cmdForwardRibbonPDF_multiMenu_T.Controls.Add(Me.cmdForwardRibbonPDF_MergedEmailAttachments_T)
        Me.cmdForwardRibbonPDF_multiMenu_T.Id = "adxRibbonMenu_a1c16f9830914fb78d3cdb7932c58711_T"
        Me.cmdForwardRibbonPDF_multiMenu_T.Image = 0
        Me.cmdForwardRibbonPDF_multiMenu_T.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonPDF_multiMenu_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_multiMenu_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_Individual_T.Caption = "AdxRibbonButton14"
        Me.cmdForwardRibbonPDF_Individual_T.Id = "adxRibbonButton_7e6d4b5e480b4ad3a18f5e70c28c460c_T"
        Me.cmdForwardRibbonPDF_Individual_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_Individual_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedAttachments_T.Caption = "AdxRibbonButton15"
        Me.cmdForwardRibbonPDF_MergedAttachments_T.Id = "adxRibbonButton_ead618eb33d940b39d5469a61e7f6439_T"
        Me.cmdForwardRibbonPDF_MergedAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedAttachments_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_T.Caption = "AdxRibbonButton16"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_T.Id = "adxRibbonButton_9f2a343cda91429d9a1b2566cd170a75_T"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonXPS_multi_T.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdForwardRibbonXPS_multi_T.Id = "adxRibbonButton_f38f725ddead4900bd7faeeb480f0f90_T"
        Me.cmdForwardRibbonXPS_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonXPS_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOCX_multi_T.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdForwardRibbonDOCX_multi_T.Id = "adxRibbonButton_1d1356d2cb704d838e0927103a1ed8e1_T"
        Me.cmdForwardRibbonDOCX_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOCX_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOC_multi_T.Caption = "Each item to Word document (*.doc)"
        Me.cmdForwardRibbonDOC_multi_T.Id = "adxRibbonButton_e6aa355ee583470891f0c91807396d6f_T"
        Me.cmdForwardRibbonDOC_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOC_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMHT_multi_T.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdForwardRibbonMHT_multi_T.Id = "adxRibbonButton_eed7d0ebf33942fa87ed7dfd6841e017_T"
        Me.cmdForwardRibbonMHT_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMHT_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonRTF_multi_T.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdForwardRibbonRTF_multi_T.Id = "adxRibbonButton_e6b7366e4dde4f9bb1becfd6ca5b14fc_T"
        Me.cmdForwardRibbonRTF_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonRTF_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonODT_multi_T.Caption = "Each item to Open Document (*.odt)"
        Me.cmdForwardRibbonODT_multi_T.Id = "adxRibbonButton_ced79c4eda454967bf9e411559cf1429_T"
        Me.cmdForwardRibbonODT_multi_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonODT_multi_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.sepForward1_T.Id = "adxRibbonMenuSeparator_5fce8718b72e4bf891eec129d2f2a75f_T"
        Me.sepForward1_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllPDF_T.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdForwardRibbonMergeAllPDF_T.Id = "adxRibbonButton_a6da3863cff44451bd51ed49f0c59c45_T"
        Me.cmdForwardRibbonMergeAllPDF_T.Image = 0
        Me.cmdForwardRibbonMergeAllPDF_T.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonMergeAllPDF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllPDF_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllXPS_T.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdForwardRibbonMergeAllXPS_T.Id = "adxRibbonButton_7c33187d3c654c2e96e5c4b73d944934_T"
        Me.cmdForwardRibbonMergeAllXPS_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllXPS_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDOCX_T.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdForwardRibbonMergeAllDOCX_T.Id = "adxRibbonButton_29dc519f897d45bc9d05269bd99b8801_T"
        Me.cmdForwardRibbonMergeAllDOCX_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDOCX_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDoc_T.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdForwardRibbonMergeAllDoc_T.Id = "adxRibbonButton_7d896828946f4bc39f2e37b55925ca9a_T"
        Me.cmdForwardRibbonMergeAllDoc_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDoc_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllMHT_T.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdForwardRibbonMergeAllMHT_T.Id = "adxRibbonButton_aebc754edb094b39b83f81a7e1c4de52_T"
        Me.cmdForwardRibbonMergeAllMHT_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllMHT_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllRTF_T.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdForwardRibbonMergeAllRTF_T.Id = "adxRibbonButton_652818b0e7d44c5d945d17444bc593a9_T"
        Me.cmdForwardRibbonMergeAllRTF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllRTF_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllODT_T.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdForwardRibbonMergeAllODT_T.Id = "adxRibbonButton_a85b4fb784d740318dbdb1711943c988_T"
        Me.cmdForwardRibbonMergeAllODT_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllODT_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep1_T.Id = "adxRibbonSeparator_5db4ba93c9134b52b04a4d0446cb6dfb_T"
        Me.cmdRibbonMailSep1_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon_T.Caption = "Append to Existing PDF file"
        Me.cmdAddToExistingPDFRibbon_T.Id = "adxRibbonButton_a8db7d94e49c44159186a4c7484421ae_T"
        Me.cmdAddToExistingPDFRibbon_T.Image = 2
        Me.cmdAddToExistingPDFRibbon_T.ImageList = Me.ilRibbons32
        Me.cmdAddToExistingPDFRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdEmbedPDF_T.Caption = "Embed PDF"
        Me.cmdEmbedPDF_T.Controls.Add(Me.cmdEmbedPDFMenu_T)
        Me.cmdEmbedPDF_T.Id = "adxRibbonSplitButton_3032da5088d547818b9cbbc79db062a0_T"
        Me.cmdEmbedPDF_T.Image = 6
        Me.cmdEmbedPDF_T.ImageList = Me.ilRibbons32
        Me.cmdEmbedPDF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDF_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedPDF_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdEmbedPDFMenu_T.Caption = "AdxRibbonMenu18"
        Me.cmdEmbedPDFMenu_T.Controls.Add(Me.cmdStickyPDFRibbon_Individual_T)
        Me.cmdEmbedPDFMenu_T.Controls.Add(Me.cmdStickyPDFRibbon_MergedAttachments_T)
        Me.cmdEmbedPDFMenu_T.Controls.Add(Me.cmdStickyPDFRibbon_MergedEmailAttachments_T)
        Me.cmdEmbedPDFMenu_T.Id = "adxRibbonMenu_21411b821f244b698e2c7258f24b3dd9_T"
        Me.cmdEmbedPDFMenu_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDFMenu_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_Individual_T.Caption = "AdxRibbonButton14"
        Me.cmdStickyPDFRibbon_Individual_T.Id = "adxRibbonButton_e4f2deb4cec2487e9a6e9fd70697c4e3_T"
        Me.cmdStickyPDFRibbon_Individual_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_Individual_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedAttachments_T.Caption = "AdxRibbonButton15"
        Me.cmdStickyPDFRibbon_MergedAttachments_T.Id = "adxRibbonButton_673a99a4b42a4996814e2524bc256f16_T"
        Me.cmdStickyPDFRibbon_MergedAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedAttachments_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_T.Caption = "AdxRibbonButton16"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_T.Id = "adxRibbonButton_4e9a215177824b23bfe768a54dfa2971_T"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep2_T.Id = "adxRibbonSeparator_ff3a61963a424fe99ad05823e4b99403_T"
        Me.cmdRibbonMailSep2_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup_T.Caption = "Automations..."
        Me.dnAutomationPopup_T.Controls.Add(Me.cmdAutomationExportRibbon_T)
        Me.dnAutomationPopup_T.Controls.Add(Me.cmdAutomationStickyPDFRibbon_T)
        Me.dnAutomationPopup_T.Id = "adxRibbonMenu_49edec8e9c704a02aac36ae5f37ad94f_T"
        Me.dnAutomationPopup_T.Image = 4
        Me.dnAutomationPopup_T.ImageList = Me.ilRibbons32
        Me.dnAutomationPopup_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnAutomationPopup_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdAutomationExportRibbon_T.Caption = "Automatic Export to PDF and other document formats"
        Me.cmdAutomationExportRibbon_T.Id = "adxRibbonButton_008be83ea93d40bf9d2e023ef587c408_T"
        Me.cmdAutomationExportRibbon_T.Image = 2
        Me.cmdAutomationExportRibbon_T.ImageList = Me.ilRibbons16
        Me.cmdAutomationExportRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationExportRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAutomationStickyPDFRibbon_T.Caption = "Automatic embedding of PDF version of attachments"
        Me.cmdAutomationStickyPDFRibbon_T.Id = "adxRibbonButton_06ec42e5af8a4b79b3f650491d1519f4_T"
        Me.cmdAutomationStickyPDFRibbon_T.Image = 3
        Me.cmdAutomationStickyPDFRibbon_T.ImageList = Me.ilRibbons16
        Me.cmdAutomationStickyPDFRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationStickyPDFRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings_T.Caption = "Output Settings"
        Me.cmdSettings_T.Id = "adxRibbonButton_357ba0bbf8e54befb1fdf14604594973_T"
        Me.cmdSettings_T.ImageMso = "ComAddInsDialog"
        Me.cmdSettings_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdSettings_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdRibbonMailSep3_T.Id = "adxRibbonSeparator_37b1d1fac1ac4e81ac1e7c513063b3ee_T"
        Me.cmdRibbonMailSep3_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup_T.Caption = "Help"
        Me.dnHelpPopup_T.Controls.Add(Me.cmdHelpPDF_T)
        Me.dnHelpPopup_T.Controls.Add(Me.cmdRegisterRibbon_T)
        Me.dnHelpPopup_T.Controls.Add(Me.cmdPurchaseNowRibbon_T)
        Me.dnHelpPopup_T.Controls.Add(Me.cmdVideoTourRibbon_T)
        Me.dnHelpPopup_T.Controls.Add(Me.cmdProductPageRibbon_T)
        Me.dnHelpPopup_T.Controls.Add(Me.cmdAboutRibbon_T)
        Me.dnHelpPopup_T.Id = "adxRibbonMenu_45472478dcbb45e0b17471702aa666ee_T"
        Me.dnHelpPopup_T.ImageMso = "Help"
        Me.dnHelpPopup_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnHelpPopup_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup_T.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdHelpPDF_T.Caption = "Help Topics"
        Me.cmdHelpPDF_T.Id = "adxRibbonButton_e94459ad98b84204aeca014ab0f48cfb_T"
        Me.cmdHelpPDF_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHelpPDF_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRegisterRibbon_T.Caption = "License Information"
        Me.cmdRegisterRibbon_T.Id = "adxRibbonButton_16adf09e1fa24e18bbf9acad2dbd6900_T"
        Me.cmdRegisterRibbon_T.ImageMso = "NeedPassword"
        Me.cmdRegisterRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegisterRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdPurchaseNowRibbon_T.Caption = "Purchase Now"
        Me.cmdPurchaseNowRibbon_T.Id = "adxRibbonButton_8a2407d31f944508864c867220478edb_T"
        Me.cmdPurchaseNowRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPurchaseNowRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdVideoTourRibbon_T.Caption = "Video Tour"
        Me.cmdVideoTourRibbon_T.Id = "adxRibbonButton_f3bb618477ed4253a88527b197395526_T"
        Me.cmdVideoTourRibbon_T.ImageMso = "MovieFromFileInsert"
        Me.cmdVideoTourRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdVideoTourRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdProductPageRibbon_T.Caption = "Visit Home page"
        Me.cmdProductPageRibbon_T.Id = "adxRibbonButton_a35a4c31d9da4f9dab8ac1bfc566804e_T"
        Me.cmdProductPageRibbon_T.ImageMso = "HyperlinkInsert"
        Me.cmdProductPageRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdProductPageRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAboutRibbon_T.Caption = "About Email to PDF for Outlook"
        Me.cmdAboutRibbon_T.Id = "adxRibbonButton_45cbadc9b89845c483d15047fb309abd_T"
        Me.cmdAboutRibbon_T.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAboutRibbon_T.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.objExplorerRibbonTab_A.Controls.Add(Me.objExplorerRibbonTabGroup_A)
        Me.objExplorerRibbonTab_A.Id = "adxRibbonTab_cc745a4a79cb49c0b42673ed4575fbe5_A"
        Me.objExplorerRibbonTab_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.dnExportPopup_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.dnForwardPopup_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdRibbonMailSep1_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdAddToExistingPDFRibbon_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdEmbedPDF_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdRibbonMailSep2_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.dnAutomationPopup_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdSettings_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.cmdRibbonMailSep3_A)
        Me.objExplorerRibbonTabGroup_A.Controls.Add(Me.dnHelpPopup_A)
        Me.objExplorerRibbonTabGroup_A.Id = "adxRibbonGroup_c82db20967e24786aab34a315ab06341_A"
        Me.objExplorerRibbonTabGroup_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objExplorerRibbonTabGroup_A.InsertBeforeIdMso = "GroupMailNew"
        Me.objExplorerRibbonTabGroup_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup_A.Caption = "Export to File"
        Me.dnExportPopup_A.Controls.Add(Me.dnExportPopupMenu_A)
        Me.dnExportPopup_A.Id = "adxRibbonSplitButton_e7f49a74e20e41dcbbc3888da676424f_A"
        Me.dnExportPopup_A.Image = 0
        Me.dnExportPopup_A.ImageList = Me.ilRibbons32
        Me.dnExportPopup_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopup_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnExportPopup_A.ScreenTip = "Save as PDF"
        Me.dnExportPopup_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.dnExportPopup_A.SuperTip = "Save as PDF"
        Me.dnExportPopupMenu_A.Caption = "AdxRibbonMenu1"
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonPDF_multiMenu_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonXPS_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonDOCX_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonDOC_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMHT_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonRTF_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonODT_multi_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.sepExport1_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllPDF_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllXPS_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllDOCX_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllDoc_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllMHT_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllRTF_A)
        Me.dnExportPopupMenu_A.Controls.Add(Me.cmdExportRibbonMergeAllODT_A)
        Me.dnExportPopupMenu_A.Id = "adxRibbonMenu_519c7bb8f2f24e95adb6a53cf71ad9cc_A"
        Me.dnExportPopupMenu_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopupMenu_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_multiMenu_A.Caption = "Export to PDF"
        Me.cmdExportRibbonPDF_multiMenu_A.Controls.Add(Me.cmdExportRibbonPDF_Individual_A)
        Me.cmdExportRibbonPDF_multiMenu_A.Controls.Add(Me.cmdExportRibbonPDF_MergedAttachments_A)
        Me.cmdExportRibbonPDF_multiMenu_A.Controls.Add(Me.cmdExportRibbonPDF_MergedEmailAttachments_A)
        Me.cmdExportRibbonPDF_multiMenu_A.Id = "adxRibbonMenu_cf2682c9ad1c48188f86e253c3082f5e_A"
        Me.cmdExportRibbonPDF_multiMenu_A.Image = 1
        Me.cmdExportRibbonPDF_multiMenu_A.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonPDF_multiMenu_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_multiMenu_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_Individual_A.Caption = "Output Email and attachments to their Individual PDFs"
        Me.cmdExportRibbonPDF_Individual_A.Id = "adxRibbonButton_6cd785cb87324b2b9d72886cb895760a_A"
        Me.cmdExportRibbonPDF_Individual_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_Individual_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedAttachments_A.Caption = "Merge all attachments to single PDF"
        Me.cmdExportRibbonPDF_MergedAttachments_A.Id = "adxRibbonButton_d35160039fd848d7b01e5b200175f6a8_A"
        Me.cmdExportRibbonPDF_MergedAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonPDF_MergedEmailAttachments_A.Caption = "Merge all attachments and Email to Single PDF"
        Me.cmdExportRibbonPDF_MergedEmailAttachments_A.Id = "adxRibbonButton_d086f80f91084990b5c1f47becd3fadf_A"
        Me.cmdExportRibbonPDF_MergedEmailAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonPDF_MergedEmailAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonXPS_multi_A.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdExportRibbonXPS_multi_A.Id = "adxRibbonButton_1cc73b7d990f4310b0962cd9611da1ef_A"
        Me.cmdExportRibbonXPS_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonXPS_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOCX_multi_A.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdExportRibbonDOCX_multi_A.Id = "adxRibbonButton_cdce8e86af644a0b8910985a259b5187_A"
        Me.cmdExportRibbonDOCX_multi_A.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOCX_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOCX_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonDOC_multi_A.Caption = "Each item to Word document (*.doc)"
        Me.cmdExportRibbonDOC_multi_A.Id = "adxRibbonButton_b921dba9b0ef46dab6a07668effe05f5_A"
        Me.cmdExportRibbonDOC_multi_A.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonDOC_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonDOC_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMHT_multi_A.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdExportRibbonMHT_multi_A.Id = "adxRibbonButton_dbccd008372a41c89c0ff8e98a75ef85_A"
        Me.cmdExportRibbonMHT_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMHT_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonRTF_multi_A.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdExportRibbonRTF_multi_A.Id = "adxRibbonButton_e9454645c6794280b7086061afa2101c_A"
        Me.cmdExportRibbonRTF_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonRTF_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonODT_multi_A.Caption = "Each item to Open Document (*.odt)"
        Me.cmdExportRibbonODT_multi_A.Id = "adxRibbonButton_ab94aaf79587490685310c48b9f61d4b_A"
        Me.cmdExportRibbonODT_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonODT_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.sepExport1_A.Id = "adxRibbonMenuSeparator_7a25c75fe180448aa0fd7f1bc67179a4_A"
        Me.sepExport1_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllPDF_A.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdExportRibbonMergeAllPDF_A.Id = "adxRibbonButton_25beccd40dfc408aa4da345472c1e23f_A"
        Me.cmdExportRibbonMergeAllPDF_A.Image = 0
        Me.cmdExportRibbonMergeAllPDF_A.ImageList = Me.ilRibbons16
        Me.cmdExportRibbonMergeAllPDF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllPDF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllXPS_A.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdExportRibbonMergeAllXPS_A.Id = "adxRibbonButton_72cc60acdb774c4fbc6bda4c9b662ea1_A"
        Me.cmdExportRibbonMergeAllXPS_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllXPS_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDOCX_A.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdExportRibbonMergeAllDOCX_A.Id = "adxRibbonButton_74f6ae492b4b4c1691c35ff8fff46ea1_A"
        Me.cmdExportRibbonMergeAllDOCX_A.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDOCX_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDOCX_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllDoc_A.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdExportRibbonMergeAllDoc_A.Id = "adxRibbonButton_fe5d532577fc4e10958fc351349395c8_A"
        Me.cmdExportRibbonMergeAllDoc_A.ImageMso = "SaveDocumentTask"
        Me.cmdExportRibbonMergeAllDoc_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllDoc_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllMHT_A.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdExportRibbonMergeAllMHT_A.Id = "adxRibbonButton_c696ed9ae9754080b889e35fe7075c3e_A"
        Me.cmdExportRibbonMergeAllMHT_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllMHT_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllRTF_A.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdExportRibbonMergeAllRTF_A.Id = "adxRibbonButton_64e5c05a7dfb44b988ffffbcb10b9991_A"
        Me.cmdExportRibbonMergeAllRTF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllRTF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportRibbonMergeAllODT_A.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdExportRibbonMergeAllODT_A.Id = "adxRibbonButton_b8fa74282d314a07a8cc4d49725cff68_A"
        Me.cmdExportRibbonMergeAllODT_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportRibbonMergeAllODT_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup_A.Caption = "Attach and Forward..."
        Me.dnForwardPopup_A.Controls.Add(Me.dnForwardPopupMenu_A)
        Me.dnForwardPopup_A.Id = "adxRibbonSplitButton_9b5574f691174978903e8189e68aed7e_A"
        Me.dnForwardPopup_A.Image = 1
        Me.dnForwardPopup_A.ImageList = Me.ilRibbons32
        Me.dnForwardPopup_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopup_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnForwardPopup_A.ScreenTip = "Forward as PDF"
        Me.dnForwardPopup_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.dnForwardPopup_A.SuperTip = "Forward as PDF"
        Me.dnForwardPopupMenu_A.Caption = "AdxRibbonMenu2"
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonPDF_multiMenu_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonXPS_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonDOCX_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonDOC_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMHT_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonRTF_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonODT_multi_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.sepForward1_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllPDF_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllXPS_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllDOCX_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllDoc_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllMHT_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllRTF_A)
        Me.dnForwardPopupMenu_A.Controls.Add(Me.cmdForwardRibbonMergeAllODT_A)
        Me.dnForwardPopupMenu_A.Id = "adxRibbonMenu_ae78cb8c50024a02a25cdf650c9cf367_A"
        Me.dnForwardPopupMenu_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopupMenu_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_multiMenu_A.Caption = "As PDF"
        Me.cmdForwardRibbonPDF_multiMenu_A.Controls.Add(Me.cmdForwardRibbonPDF_Individual_A)
        Me.cmdForwardRibbonPDF_multiMenu_A.Controls.Add(Me.cmdForwardRibbonPDF_MergedAttachments_A)
        Me.cmdForwardRibbonPDF_multiMenu_A.Controls.Add(Me.cmdForwardRibbonPDF_MergedEmailAttachments_A)
        Me.cmdForwardRibbonPDF_multiMenu_A.Id = "adxRibbonMenu_a1c16f9830914fb78d3cdb7932c58711_A"
        Me.cmdForwardRibbonPDF_multiMenu_A.Image = 1
        Me.cmdForwardRibbonPDF_multiMenu_A.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonPDF_multiMenu_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_multiMenu_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_Individual_A.Caption = "AdxRibbonButton14"
        Me.cmdForwardRibbonPDF_Individual_A.Id = "adxRibbonButton_7e6d4b5e480b4ad3a18f5e70c28c460c_A"
        Me.cmdForwardRibbonPDF_Individual_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_Individual_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedAttachments_A.Caption = "AdxRibbonButton15"
        Me.cmdForwardRibbonPDF_MergedAttachments_A.Id = "adxRibbonButton_ead618eb33d940b39d5469a61e7f6439_A"
        Me.cmdForwardRibbonPDF_MergedAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_A.Caption = "AdxRibbonButton16"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_A.Id = "adxRibbonButton_9f2a343cda91429d9a1b2566cd170a75_A"
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonXPS_multi_A.Caption = "Each item to Paper Specification document (*.xps)"
        Me.cmdForwardRibbonXPS_multi_A.Id = "adxRibbonButton_f38f725ddead4900bd7faeeb480f0f90_A"
        Me.cmdForwardRibbonXPS_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonXPS_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOCX_multi_A.Caption = "Each item to Word 2007 (*.docx)"
        Me.cmdForwardRibbonDOCX_multi_A.Id = "adxRibbonButton_1d1356d2cb704d838e0927103a1ed8e1_A"
        Me.cmdForwardRibbonDOCX_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOCX_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonDOC_multi_A.Caption = "Each item to Word document (*.doc)"
        Me.cmdForwardRibbonDOC_multi_A.Id = "adxRibbonButton_e6aa355ee583470891f0c91807396d6f_A"
        Me.cmdForwardRibbonDOC_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonDOC_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMHT_multi_A.Caption = "Each item to Web Archive document (*.mht)"
        Me.cmdForwardRibbonMHT_multi_A.Id = "adxRibbonButton_eed7d0ebf33942fa87ed7dfd6841e017_A"
        Me.cmdForwardRibbonMHT_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMHT_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonRTF_multi_A.Caption = "Each item to Rich Text (*.rtf)"
        Me.cmdForwardRibbonRTF_multi_A.Id = "adxRibbonButton_e6b7366e4dde4f9bb1becfd6ca5b14fc_A"
        Me.cmdForwardRibbonRTF_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonRTF_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonODT_multi_A.Caption = "Each item to Open Document (*.odt)"
        Me.cmdForwardRibbonODT_multi_A.Id = "adxRibbonButton_ced79c4eda454967bf9e411559cf1429_A"
        Me.cmdForwardRibbonODT_multi_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonODT_multi_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.sepForward1_A.Id = "adxRibbonMenuSeparator_5fce8718b72e4bf891eec129d2f2a75f_A"
        Me.sepForward1_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllPDF_A.Caption = "Merge selected mails to a single Adobe Portable document (*.pdf)"
        Me.cmdForwardRibbonMergeAllPDF_A.Id = "adxRibbonButton_a6da3863cff44451bd51ed49f0c59c45_A"
        Me.cmdForwardRibbonMergeAllPDF_A.Image = 0
        Me.cmdForwardRibbonMergeAllPDF_A.ImageList = Me.ilRibbons16
        Me.cmdForwardRibbonMergeAllPDF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllPDF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllXPS_A.Caption = "Merge selected mails to a single Paper Specification document (*.xps)"
        Me.cmdForwardRibbonMergeAllXPS_A.Id = "adxRibbonButton_7c33187d3c654c2e96e5c4b73d944934_A"
        Me.cmdForwardRibbonMergeAllXPS_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllXPS_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDOCX_A.Caption = "Merge selected mails to a Word 2007 Document (*.docx)"
        Me.cmdForwardRibbonMergeAllDOCX_A.Id = "adxRibbonButton_29dc519f897d45bc9d05269bd99b8801_A"
        Me.cmdForwardRibbonMergeAllDOCX_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDOCX_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllDoc_A.Caption = "Merge selected mails to a single Word document (*.doc)"
        Me.cmdForwardRibbonMergeAllDoc_A.Id = "adxRibbonButton_7d896828946f4bc39f2e37b55925ca9a_A"
        Me.cmdForwardRibbonMergeAllDoc_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllDoc_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllMHT_A.Caption = "Merge selected mails to a single web-archive document (*.mht)"
        Me.cmdForwardRibbonMergeAllMHT_A.Id = "adxRibbonButton_aebc754edb094b39b83f81a7e1c4de52_A"
        Me.cmdForwardRibbonMergeAllMHT_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllMHT_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllRTF_A.Caption = "Merge selected mails to a single Rich Text (*.rtf)"
        Me.cmdForwardRibbonMergeAllRTF_A.Id = "adxRibbonButton_652818b0e7d44c5d945d17444bc593a9_A"
        Me.cmdForwardRibbonMergeAllRTF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllRTF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdForwardRibbonMergeAllODT_A.Caption = "Merge selected mails to a single Open Document (*.odt)"
        Me.cmdForwardRibbonMergeAllODT_A.Id = "adxRibbonButton_a85b4fb784d740318dbdb1711943c988_A"
        Me.cmdForwardRibbonMergeAllODT_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRibbonMergeAllODT_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep1_A.Id = "adxRibbonSeparator_5db4ba93c9134b52b04a4d0446cb6dfb_A"
        Me.cmdRibbonMailSep1_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon_A.Caption = "Append to Existing PDF file"
        Me.cmdAddToExistingPDFRibbon_A.Id = "adxRibbonButton_a8db7d94e49c44159186a4c7484421ae_A"
        Me.cmdAddToExistingPDFRibbon_A.Image = 2
        Me.cmdAddToExistingPDFRibbon_A.ImageList = Me.ilRibbons32
        Me.cmdAddToExistingPDFRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAddToExistingPDFRibbon_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdEmbedPDF_A.Caption = "Embed PDF"
        Me.cmdEmbedPDF_A.Controls.Add(Me.cmdEmbedPDFMenu_A)
        Me.cmdEmbedPDF_A.Id = "adxRibbonSplitButton_3032da5088d547818b9cbbc79db062a0_A"
        Me.cmdEmbedPDF_A.Image = 5
        Me.cmdEmbedPDF_A.ImageList = Me.ilRibbons32
        Me.cmdEmbedPDF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedPDF_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdEmbedPDFMenu_A.Caption = "AdxRibbonMenu18"
        Me.cmdEmbedPDFMenu_A.Controls.Add(Me.cmdStickyPDFRibbon_Individual_A)
        Me.cmdEmbedPDFMenu_A.Controls.Add(Me.cmdStickyPDFRibbon_MergedAttachments_A)
        Me.cmdEmbedPDFMenu_A.Controls.Add(Me.cmdStickyPDFRibbon_MergedEmailAttachments_A)
        Me.cmdEmbedPDFMenu_A.Id = "adxRibbonMenu_21411b821f244b698e2c7258f24b3dd9_A"
        Me.cmdEmbedPDFMenu_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDFMenu_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_Individual_A.Caption = "AdxRibbonButton14"
        Me.cmdStickyPDFRibbon_Individual_A.Id = "adxRibbonButton_e4f2deb4cec2487e9a6e9fd70697c4e3_A"
        Me.cmdStickyPDFRibbon_Individual_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_Individual_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedAttachments_A.Caption = "AdxRibbonButton15"
        Me.cmdStickyPDFRibbon_MergedAttachments_A.Id = "adxRibbonButton_673a99a4b42a4996814e2524bc256f16_A"
        Me.cmdStickyPDFRibbon_MergedAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_A.Caption = "AdxRibbonButton16"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_A.Id = "adxRibbonButton_4e9a215177824b23bfe768a54dfa2971_A"
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRibbonMailSep2_A.Id = "adxRibbonSeparator_ff3a61963a424fe99ad05823e4b99403_A"
        Me.cmdRibbonMailSep2_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup_A.Caption = "Automations..."
        Me.dnAutomationPopup_A.Controls.Add(Me.cmdAutomationExportRibbon_A)
        Me.dnAutomationPopup_A.Controls.Add(Me.cmdAutomationStickyPDFRibbon_A)
        Me.dnAutomationPopup_A.Id = "adxRibbonMenu_49edec8e9c704a02aac36ae5f37ad94f_A"
        Me.dnAutomationPopup_A.Image = 4
        Me.dnAutomationPopup_A.ImageList = Me.ilRibbons32
        Me.dnAutomationPopup_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnAutomationPopup_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnAutomationPopup_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdAutomationExportRibbon_A.Caption = "Automatic Export to PDF and other document formats"
        Me.cmdAutomationExportRibbon_A.Id = "adxRibbonButton_008be83ea93d40bf9d2e023ef587c408_A"
        Me.cmdAutomationExportRibbon_A.Image = 2
        Me.cmdAutomationExportRibbon_A.ImageList = Me.ilRibbons16
        Me.cmdAutomationExportRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationExportRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAutomationStickyPDFRibbon_A.Caption = "Automatic embedding of PDF version of attachments"
        Me.cmdAutomationStickyPDFRibbon_A.Id = "adxRibbonButton_06ec42e5af8a4b79b3f650491d1519f4_A"
        Me.cmdAutomationStickyPDFRibbon_A.Image = 3
        Me.cmdAutomationStickyPDFRibbon_A.ImageList = Me.ilRibbons16
        Me.cmdAutomationStickyPDFRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAutomationStickyPDFRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings_A.Caption = "Output Settings"
        Me.cmdSettings_A.Id = "adxRibbonButton_357ba0bbf8e54befb1fdf14604594973_A"
        Me.cmdSettings_A.ImageMso = "ComAddInsDialog"
        Me.cmdSettings_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdSettings_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdSettings_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdRibbonMailSep3_A.Id = "adxRibbonSeparator_37b1d1fac1ac4e81ac1e7c513063b3ee_A"
        Me.cmdRibbonMailSep3_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup_A.Caption = "Help"
        Me.dnHelpPopup_A.Controls.Add(Me.cmdHelpPDF_A)
        Me.dnHelpPopup_A.Controls.Add(Me.cmdRegisterRibbon_A)
        Me.dnHelpPopup_A.Controls.Add(Me.cmdPurchaseNowRibbon_A)
        Me.dnHelpPopup_A.Controls.Add(Me.cmdVideoTourRibbon_A)
        Me.dnHelpPopup_A.Controls.Add(Me.cmdProductPageRibbon_A)
        Me.dnHelpPopup_A.Controls.Add(Me.cmdAboutRibbon_A)
        Me.dnHelpPopup_A.Id = "adxRibbonMenu_45472478dcbb45e0b17471702aa666ee_A"
        Me.dnHelpPopup_A.ImageMso = "Help"
        Me.dnHelpPopup_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnHelpPopup_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.dnHelpPopup_A.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdHelpPDF_A.Caption = "Help Topics"
        Me.cmdHelpPDF_A.Id = "adxRibbonButton_e94459ad98b84204aeca014ab0f48cfb_A"
        Me.cmdHelpPDF_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHelpPDF_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdRegisterRibbon_A.Caption = "License Information"
        Me.cmdRegisterRibbon_A.Id = "adxRibbonButton_16adf09e1fa24e18bbf9acad2dbd6900_A"
        Me.cmdRegisterRibbon_A.ImageMso = "NeedPassword"
        Me.cmdRegisterRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRegisterRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdPurchaseNowRibbon_A.Caption = "Purchase Now"
        Me.cmdPurchaseNowRibbon_A.Id = "adxRibbonButton_8a2407d31f944508864c867220478edb_A"
        Me.cmdPurchaseNowRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPurchaseNowRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdVideoTourRibbon_A.Caption = "Video Tour"
        Me.cmdVideoTourRibbon_A.Id = "adxRibbonButton_f3bb618477ed4253a88527b197395526_A"
        Me.cmdVideoTourRibbon_A.ImageMso = "MovieFromFileInsert"
        Me.cmdVideoTourRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdVideoTourRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdProductPageRibbon_A.Caption = "Visit Home page"
        Me.cmdProductPageRibbon_A.Id = "adxRibbonButton_a35a4c31d9da4f9dab8ac1bfc566804e_A"
        Me.cmdProductPageRibbon_A.ImageMso = "HyperlinkInsert"
        Me.cmdProductPageRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdProductPageRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.cmdAboutRibbon_A.Caption = "About Email to PDF for Outlook"
        Me.cmdAboutRibbon_A.Id = "adxRibbonButton_45cbadc9b89845c483d15047fb309abd_A"
        Me.cmdAboutRibbon_A.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAboutRibbon_A.Ribbons = CType(16777216,AddinExpress.MSO.ADXRibbons)
        Me.DEORibbonInspectorTab.Controls.Add(Me.DEORibbonInspectorTabGroup)
        Me.DEORibbonInspectorTab.Id = "adxRibbonTab_cc745a4a79cb49c0b42673ed4575fbe5_I"
        Me.DEORibbonInspectorTab.Ribbons = CType(32913,AddinExpress.MSO.ADXRibbons)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdExportPopupInspector)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdPopupForwardInspector)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdRibbonInspectorSep1)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdAddToExistingPDFRibbonI)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdStickyPDFRibbonMenuI)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.AdxRibbonInspectorSep1)
        Me.DEORibbonInspectorTabGroup.Controls.Add(Me.cmdRegisterRibbonInspector)
        Me.DEORibbonInspectorTabGroup.Id = "adxRibbonGroup_c82db20967e24786aab34a315ab06341_I"
        Me.DEORibbonInspectorTabGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.DEORibbonInspectorTabGroup.Ribbons = CType(32913,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportPopupInspector.Caption = "Export to File"
        Me.cmdExportPopupInspector.Controls.Add(Me.AdxRibbonMenu4)
        Me.cmdExportPopupInspector.Id = "adxRibbonSplitButton_e7f49a74e20e41dcbbc3888da676424f_I"
        Me.cmdExportPopupInspector.Image = 0
        Me.cmdExportPopupInspector.ImageList = Me.ilRibbons32
        Me.cmdExportPopupInspector.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportPopupInspector.Ribbons = CType(32913,AddinExpress.MSO.ADXRibbons)
        Me.cmdExportPopupInspector.ScreenTip = "Save as PDF"
        Me.cmdExportPopupInspector.Size = AddinExpress.MSO.ADXRibbonXControlSize.Large
        Me.cmdExportPopupInspector.SuperTip = "Save as PDF"
        Me.AdxRibbonMenu4.Caption = "AdxRibbonMenu1"
    End Sub

End Class
