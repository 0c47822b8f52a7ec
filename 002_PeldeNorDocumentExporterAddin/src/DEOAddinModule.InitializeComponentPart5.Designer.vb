Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

    Private Sub InitializeComponentPart5()
        '
        'dnEmbedPDFAttachmentsMenu
        '
        Me.dnEmbedPDFAttachmentsMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnEmbedPDFAttachmentsMenu.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedAttachmentsPDF_Individual
        '
        Me.cmdEmbedAttachmentsPDF_Individual.Caption = "As Individual PDF"
        Me.cmdEmbedAttachmentsPDF_Individual.Id = "adxRibbonButton_e73feae6948141278bfbdb38ac2e7c21"
        Me.cmdEmbedAttachmentsPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedAttachmentsPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedAttachmentsPDF_MergedAttachments
        '
        Me.cmdEmbedAttachmentsPDF_MergedAttachments.Caption = "Merge all attachments to single PDF"
        Me.cmdEmbedAttachmentsPDF_MergedAttachments.Id = "adxRibbonButton_8f96048e44e6479ba18237190fc3d64b"
        Me.cmdEmbedAttachmentsPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedAttachmentsPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedAttachmentsPDF_MergedEmailAttachments
        '
        Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments.Caption = "Merge all attachments and email to single PDF"
        Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments.Id = "adxRibbonButton_2ea2530e462b4dc59a4172d9ebcd327f"
        Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objExplorerContext
        '
        Me.objExplorerContext.ContextMenuNames.AddRange(New String() {"Outlook.Explorer.ContextMenuCalendarItem", "Outlook.Explorer.ContextMenuMailItem", "Outlook.Explorer.ContextMenuTaskItem"})
        Me.objExplorerContext.Controls.Add(Me.AdxContextSep0)
        Me.objExplorerContext.Controls.Add(Me.dnExportPopupContext)
        Me.objExplorerContext.Controls.Add(Me.AdxContextSep1)
        Me.objExplorerContext.Controls.Add(Me.dnForwardPopupContext)
        Me.objExplorerContext.Controls.Add(Me.AdxContextSep2)
        Me.objExplorerContext.Controls.Add(Me.cmdEmbedPDFContext)
        Me.objExplorerContext.Controls.Add(Me.cmdAddToExistingPDFContext)
        Me.objExplorerContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'AdxContextSep0
        '
        Me.AdxContextSep0.Caption = "AdxRibbonMenuSeparator1"
        Me.AdxContextSep0.Id = "adxRibbonMenuSeparator_e886ceb741b74eed90b701e5f8e112b9"
        Me.AdxContextSep0.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnExportPopupContext
        '
        Me.dnExportPopupContext.Caption = "Export As PDF"
        Me.dnExportPopupContext.Controls.Add(Me.cmdExportContextPDF_Individual)
        Me.dnExportPopupContext.Controls.Add(Me.cmdExportContextPDF_MergedAttachments)
        Me.dnExportPopupContext.Controls.Add(Me.cmdExportContextPDF_MergedEmailAttachments)
        Me.dnExportPopupContext.Id = "adxRibbonMenu_33cbf2bfa2cf4b5aa4259a986412eb4b"
        Me.dnExportPopupContext.Image = 2
        Me.dnExportPopupContext.ImageList = Me.ilRibbons16
        Me.dnExportPopupContext.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnExportPopupContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportContextPDF_Individual
        '
        Me.cmdExportContextPDF_Individual.Caption = "AdxRibbonButton7"
        Me.cmdExportContextPDF_Individual.Id = "adxRibbonButton_5b462855b3b14770adb2c92d78c105b4"
        Me.cmdExportContextPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportContextPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportContextPDF_MergedAttachments
        '
        Me.cmdExportContextPDF_MergedAttachments.Caption = "AdxRibbonButton8"
        Me.cmdExportContextPDF_MergedAttachments.Id = "adxRibbonButton_e5c765ef8c63483a96c9795750579230"
        Me.cmdExportContextPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportContextPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdExportContextPDF_MergedEmailAttachments
        '
        Me.cmdExportContextPDF_MergedEmailAttachments.Caption = "AdxRibbonButton9"
        Me.cmdExportContextPDF_MergedEmailAttachments.Id = "adxRibbonButton_d876af6ee3d14a899141f1899780a24f"
        Me.cmdExportContextPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdExportContextPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'AdxContextSep1
        '
        Me.AdxContextSep1.Caption = "AdxRibbonMenuSeparator1"
        Me.AdxContextSep1.Id = "adxRibbonMenuSeparator_61abd44cb27b432d8965fdd8942dcb14"
        Me.AdxContextSep1.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'dnForwardPopupContext
        '
        Me.dnForwardPopupContext.Caption = "Forward As PDF"
        Me.dnForwardPopupContext.Controls.Add(Me.cmdForwardContextPDF_Individual)
        Me.dnForwardPopupContext.Controls.Add(Me.cmdForwardContextPDF_MergedAttachments)
        Me.dnForwardPopupContext.Controls.Add(Me.cmdForwardContextPDF_MergedEmailAttachments)
        Me.dnForwardPopupContext.Id = "adxRibbonMenu_9c966c1f98104598b92f72c65e3899fd"
        Me.dnForwardPopupContext.Image = 5
        Me.dnForwardPopupContext.ImageList = Me.ilRibbons16
        Me.dnForwardPopupContext.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.dnForwardPopupContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardContextPDF_Individual
        '
        Me.cmdForwardContextPDF_Individual.Caption = "AdxRibbonButton1"
        Me.cmdForwardContextPDF_Individual.Id = "adxRibbonButton_cf934a4905104bc8a0d98727fd4ca9d6"
        Me.cmdForwardContextPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardContextPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardContextPDF_MergedAttachments
        '
        Me.cmdForwardContextPDF_MergedAttachments.Caption = "AdxRibbonButton2"
        Me.cmdForwardContextPDF_MergedAttachments.Id = "adxRibbonButton_b67f6679ad78466eb37d12ab4cd65c0b"
        Me.cmdForwardContextPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardContextPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdForwardContextPDF_MergedEmailAttachments
        '
        Me.cmdForwardContextPDF_MergedEmailAttachments.Caption = "AdxRibbonButton3"
        Me.cmdForwardContextPDF_MergedEmailAttachments.Id = "adxRibbonButton_699c0bfcad0b4be58b835617aad8734a"
        Me.cmdForwardContextPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardContextPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'AdxContextSep2
        '
        Me.AdxContextSep2.Caption = "AdxRibbonMenuSeparator3"
        Me.AdxContextSep2.Id = "adxRibbonMenuSeparator_5c1f4225259340d29369508fa0cc6ec3"
        Me.AdxContextSep2.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedPDFContext
        '
        Me.cmdEmbedPDFContext.Caption = "Embed PDF"
        Me.cmdEmbedPDFContext.Controls.Add(Me.cmdEmbedContextPDF_Individual)
        Me.cmdEmbedPDFContext.Controls.Add(Me.cmdEmbedContextPDF_MergedAttachments)
        Me.cmdEmbedPDFContext.Controls.Add(Me.cmdEmbedContextPDF_MergedEmailAttachments)
        Me.cmdEmbedPDFContext.Id = "adxRibbonMenu_69ddc8d894664ad9890d46b0ec8b8dc0"
        Me.cmdEmbedPDFContext.Image = 3
        Me.cmdEmbedPDFContext.ImageList = Me.ilRibbons16
        Me.cmdEmbedPDFContext.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedPDFContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextPDF_Individual
        '
        Me.cmdEmbedContextPDF_Individual.Caption = "AdxRibbonButton12"
        Me.cmdEmbedContextPDF_Individual.Id = "adxRibbonButton_66a6066264fd45f69a2259fc1ec2e551"
        Me.cmdEmbedContextPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextPDF_Individual.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextPDF_MergedAttachments
        '
        Me.cmdEmbedContextPDF_MergedAttachments.Caption = "AdxRibbonButton13"
        Me.cmdEmbedContextPDF_MergedAttachments.Id = "adxRibbonButton_174bb01b147640a1ad71e2a33bcb22f4"
        Me.cmdEmbedContextPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextPDF_MergedAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedContextPDF_MergedEmailAttachments
        '
        Me.cmdEmbedContextPDF_MergedEmailAttachments.Caption = "AdxRibbonButton14"
        Me.cmdEmbedContextPDF_MergedEmailAttachments.Id = "adxRibbonButton_089d801a1db148e38e4b953be8a714c7"
        Me.cmdEmbedContextPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedContextPDF_MergedEmailAttachments.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'cmdAddToExistingPDFContext
        '
        Me.cmdAddToExistingPDFContext.Caption = "Append to existing PDF"
        Me.cmdAddToExistingPDFContext.Id = "adxRibbonButton_165e5c2d990d46268b55eaacf33a782a"
        Me.cmdAddToExistingPDFContext.Image = 4
        Me.cmdAddToExistingPDFContext.ImageList = Me.ilRibbons16
        Me.cmdAddToExistingPDFContext.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdAddToExistingPDFContext.Ribbons = CType(16777216, AddinExpress.MSO.ADXRibbons)
        '
        'objInspectorAttachmentInsert
        '
        Me.objInspectorAttachmentInsert.Caption = "Email To PDF"
        Me.objInspectorAttachmentInsert.Controls.Add(Me.objInspectorAttachmentInsertGroup)
        Me.objInspectorAttachmentInsert.Id = "adxRibbonTab_9012a5f72ed34f23aced38bebf7eefa1"
        Me.objInspectorAttachmentInsert.IdMso = "TabInsert"
        Me.objInspectorAttachmentInsert.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'objInspectorAttachmentInsertGroup
        '
        Me.objInspectorAttachmentInsertGroup.Caption = "Email To PDF"
        Me.objInspectorAttachmentInsertGroup.Controls.Add(Me.cmdEmbedInsertAttachmentPDF)
        Me.objInspectorAttachmentInsertGroup.Id = "adxRibbonGroup_fe6e5ca45fed414aafe9f6a2039ade94"
        Me.objInspectorAttachmentInsertGroup.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.objInspectorAttachmentInsertGroup.InsertAfterIdMso = "GroupInclude"
        Me.objInspectorAttachmentInsertGroup.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInsertAttachmentPDF
        '
        Me.cmdEmbedInsertAttachmentPDF.Caption = "Embed PDF Versions"
        Me.cmdEmbedInsertAttachmentPDF.Controls.Add(Me.cmdEmbedInsertAttachmentPDFMenu)
        Me.cmdEmbedInsertAttachmentPDF.Id = "adxRibbonSplitButton_a784aea421ba41a5a209c6b7aa0f8729"
        Me.cmdEmbedInsertAttachmentPDF.Image = 3
        Me.cmdEmbedInsertAttachmentPDF.ImageList = Me.ilRibbons32
        Me.cmdEmbedInsertAttachmentPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInsertAttachmentPDF.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        Me.cmdEmbedInsertAttachmentPDF.Size = AddinExpress.MSO.ADXRibbonXControlSize.adxRibbonXControlSizeLarge
        '
        'cmdEmbedInsertAttachmentPDFMenu
        '
        Me.cmdEmbedInsertAttachmentPDFMenu.Caption = "AdxRibbonMenu2"
        Me.cmdEmbedInsertAttachmentPDFMenu.Controls.Add(Me.cmdEmbedInsertAttachmentPDF_Individual)
        Me.cmdEmbedInsertAttachmentPDFMenu.Controls.Add(Me.cmdEmbedInsertAttachmentPDF_MergedAttachments)
        Me.cmdEmbedInsertAttachmentPDFMenu.Controls.Add(Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments)
        Me.cmdEmbedInsertAttachmentPDFMenu.Id = "adxRibbonMenu_bee54535a3724797afd8f5a9553d7297"
        Me.cmdEmbedInsertAttachmentPDFMenu.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInsertAttachmentPDFMenu.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInsertAttachmentPDF_Individual
        '
        Me.cmdEmbedInsertAttachmentPDF_Individual.Caption = "AdxRibbonButton1"
        Me.cmdEmbedInsertAttachmentPDF_Individual.Id = "adxRibbonButton_7184e1c50778471098a03d912e478a5c"
        Me.cmdEmbedInsertAttachmentPDF_Individual.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInsertAttachmentPDF_Individual.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInsertAttachmentPDF_MergedAttachments
        '
        Me.cmdEmbedInsertAttachmentPDF_MergedAttachments.Caption = "AdxRibbonButton2"
        Me.cmdEmbedInsertAttachmentPDF_MergedAttachments.Id = "adxRibbonButton_051e2d1d5da74e61b5282788f97161d6"
        Me.cmdEmbedInsertAttachmentPDF_MergedAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInsertAttachmentPDF_MergedAttachments.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'cmdEmbedInsertAttachmentPDF_MergedEmailAttachments
        '
        Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.Caption = "AdxRibbonButton3"
        Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.Id = "adxRibbonButton_d9a856de446040beae5cc44f375e644a"
        Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments.Ribbons = CType(98451, AddinExpress.MSO.ADXRibbons)
        '
        'DEOAddinModule
        '
        Me.AddinName = "PeldeNor Email to PDF Add-in"
        Me.Description = "Save your Outlook emails, appointments and tasks to PDF, XPS, DOCX and other popu" &
    "lar documents"
        Me.SupportedApps = CType(4, AddinExpress.MSO.ADXOfficeHostApp)
    End Sub

End Class
