Partial Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region " Add-in Express automatic code "

    ' Required by Add-in Express - do not modify
    ' the methods within this region

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DEOAddinModule))
        Me.objExplorerToolbar = New AddinExpress.MSO.ADXOlExplorerCommandBar(Me.components)
        Me.cmdTitle = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdExportPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.cmdPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.ilRibbons16 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmdXPS = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdDOC = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdDOCX = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMHT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdHTML = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdRTF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdODT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllXPS = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllDoc = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllDOCX = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllMHT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllHTML = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllRTF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllODT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.cmdForwardPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardXPS = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardDOC = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardDOCX = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardMHT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardRTF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdForwardODT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardXPS = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardDOC = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardDOCX = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardMHT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardRTF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdMergeAllForwardODT = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdAppendPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.cmdAddToExistingPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdStickyPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdAutomationPoup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.cmdAutomationExport = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdAutomationStickyPDF = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdOutputSettings = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdHelpPopup = New AddinExpress.MSO.ADXCommandBarPopup(Me.components)
        Me.cmdHelpTopics = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdRegister = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdPurchaseNow = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdVideoTour = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdProductPage = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.cmdAbout = New AddinExpress.MSO.ADXCommandBarButton(Me.components)
        Me.ilRibbons32 = New System.Windows.Forms.ImageList(Me.components)
        Me.objExplorerRibbonTab = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerRibbonTabGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.dnExportPopup = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnExportPopupMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_multiMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonXPS_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOCX_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOC_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMHT_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonRTF_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonODT_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepExport1 = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdExportRibbonMergeAllPDF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllXPS = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDOCX = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDoc = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllMHT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllRTF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllODT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.dnForwardPopup = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnForwardPopupMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_multiMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonXPS_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOCX_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOC_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMHT_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonRTF_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonODT_multi = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepForward1 = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdForwardRibbonMergeAllPDF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllXPS = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDOCX = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDoc = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllMHT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllRTF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllODT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep1 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdAddToExistingPDFRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedPDF = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedPDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdStickyPDFRibbon_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep2 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnAutomationPopup = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdAutomationExportRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAutomationStickyPDFRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdSettings = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep3 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnHelpPopup = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdHelpPDF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRegisterRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdPurchaseNowRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdVideoTourRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdProductPageRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAboutRibbon = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerRibbonTab_T = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerRibbonTabGroup_T = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.dnExportPopup_T = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnExportPopupMenu_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_multiMenu_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_Individual_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedEmailAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonXPS_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOCX_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOC_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMHT_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonRTF_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonODT_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepExport1_T = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdExportRibbonMergeAllPDF_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllXPS_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDOCX_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDoc_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllMHT_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllRTF_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllODT_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.dnForwardPopup_T = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnForwardPopupMenu_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_multiMenu_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_Individual_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonXPS_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOCX_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOC_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMHT_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonRTF_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonODT_multi_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepForward1_T = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdForwardRibbonMergeAllPDF_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllXPS_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDOCX_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDoc_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllMHT_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllRTF_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllODT_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep1_T = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdAddToExistingPDFRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedPDF_T = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedPDFMenu_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdStickyPDFRibbon_Individual_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep2_T = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnAutomationPopup_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdAutomationExportRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAutomationStickyPDFRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdSettings_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep3_T = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnHelpPopup_T = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdHelpPDF_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRegisterRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdPurchaseNowRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdVideoTourRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdProductPageRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAboutRibbon_T = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerRibbonTab_A = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerRibbonTabGroup_A = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.dnExportPopup_A = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnExportPopupMenu_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_multiMenu_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDF_Individual_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDF_MergedEmailAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonXPS_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOCX_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOC_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMHT_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonRTF_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonODT_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepExport1_A = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdExportRibbonMergeAllPDF_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllXPS_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDOCX_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllDoc_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllMHT_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllRTF_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMergeAllODT_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.dnForwardPopup_A = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnForwardPopupMenu_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_multiMenu_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDF_Individual_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDF_MergedEmailAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonXPS_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOCX_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOC_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMHT_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonRTF_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonODT_multi_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.sepForward1_A = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdForwardRibbonMergeAllPDF_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllXPS_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDOCX_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllDoc_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllMHT_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllRTF_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMergeAllODT_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep1_A = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdAddToExistingPDFRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedPDF_A = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedPDFMenu_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdStickyPDFRibbon_Individual_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbon_MergedEmailAttachments_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep2_A = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnAutomationPopup_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdAutomationExportRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAutomationStickyPDFRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdSettings_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonMailSep3_A = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnHelpPopup_A = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdHelpPDF_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRegisterRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdPurchaseNowRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdVideoTourRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdProductPageRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAboutRibbon_A = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.adxOutlookEvents = New AddinExpress.MSO.ADXOutlookAppEvents(Me.components)
        Me.DEORibbonInspectorTab = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.DEORibbonInspectorTabGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.cmdExportPopupInspector = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu4 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportInspectorPDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportInspectorPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorXPS = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorDOCX = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorDOC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorMHT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorRTF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportInspectorODT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdPopupForwardInspector = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu5 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardInspectorPDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardInspectorPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorXPS = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorDOCX = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorDOC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorMHT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorRTF = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardInspectorODT = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonInspectorSep1 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdAddToExistingPDFRibbonI = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbonMenuI = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu6 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedInspectorPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedInspectorPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedInspectorPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRibbonInspectorSep1 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdRegisterRibbonInspector = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerRibbonTabAppointmentContextual = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerRibbonTabAppointmentContextualGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.dnExportPopup_AC = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu10 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDFAC = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportRibbonPDFAC_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDFAC_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonPDFAC_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonXPS_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOCX_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonDOC_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonMHT_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonRTF_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportRibbonODT_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.dnForwardPopup_AC = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu11 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDFAC = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardRibbonPDFAC_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDFAC_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonPDFAC_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonXPS_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOCX_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonDOC_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonMHT_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonRTF_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardRibbonODT_multi_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRibbonInspectorSep_AC1 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.cmdAddToExistingPDFRibbon_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedPDF_AC = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu15 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdStickyPDFRibbonAC_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbonAC_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdStickyPDFRibbonAC_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdRegisterRibbonInspector_AC = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objInspectorCompose = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objInspectorComposeGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.cmdEmbedComposePDF1 = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedComposePDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedComposePDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedComposePDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedComposePDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerContextual = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerContextualGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.cmdEmbedContextualPDF1 = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedContextualPDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedContextualPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedContextualPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedContextualPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerAttachmentsContext = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objExplorerAttachmentsGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.dnExportPopupAttachments1 = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.AdxRibbonMenu1 = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportAttachmentsPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportAttachmentsPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportAttachmentsPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxRibbonAttachmentsSep1 = New AddinExpress.MSO.ADXRibbonSeparator(Me.components)
        Me.dnEmbedPDFAttachments1 = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.dnEmbedPDFAttachmentsMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedAttachmentsPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedAttachmentsPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedAttachmentsPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objExplorerContext = New AddinExpress.MSO.ADXRibbonContextMenu(Me.components)
        Me.AdxContextSep0 = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.dnExportPopupContext = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdExportContextPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportContextPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdExportContextPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxContextSep1 = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.dnForwardPopupContext = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdForwardContextPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardContextPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdForwardContextPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.AdxContextSep2 = New AddinExpress.MSO.ADXRibbonMenuSeparator(Me.components)
        Me.cmdEmbedPDFContext = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedContextPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedContextPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedContextPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdAddToExistingPDFContext = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.objInspectorAttachmentInsert = New AddinExpress.MSO.ADXRibbonTab(Me.components)
        Me.objInspectorAttachmentInsertGroup = New AddinExpress.MSO.ADXRibbonGroup(Me.components)
        Me.cmdEmbedInsertAttachmentPDF = New AddinExpress.MSO.ADXRibbonSplitButton(Me.components)
        Me.cmdEmbedInsertAttachmentPDFMenu = New AddinExpress.MSO.ADXRibbonMenu(Me.components)
        Me.cmdEmbedInsertAttachmentPDF_Individual = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedInsertAttachmentPDF_MergedAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        Me.cmdEmbedInsertAttachmentPDF_MergedEmailAttachments = New AddinExpress.MSO.ADXRibbonButton(Me.components)
        '
        'objExplorerToolbar
        '
        Me.objExplorerToolbar.CommandBarName = "objExplorerToolbar"
        Me.objExplorerToolbar.CommandBarTag = "5a24a27f-48ed-44aa-9348-62f6e085a4c6"
        Me.objExplorerToolbar.Controls.Add(Me.cmdTitle)
        Me.objExplorerToolbar.Controls.Add(Me.cmdExportPopup)
        Me.objExplorerToolbar.Controls.Add(Me.cmdForwardPopup)
        Me.objExplorerToolbar.Controls.Add(Me.cmdAppendPopup)
        Me.objExplorerToolbar.Controls.Add(Me.cmdAutomationPoup)
        Me.objExplorerToolbar.Controls.Add(Me.cmdOutputSettings)
        Me.objExplorerToolbar.Controls.Add(Me.cmdHelpPopup)
        Me.objExplorerToolbar.ItemTypes = AddinExpress.MSO.ADXOlExplorerItemTypes.olMailItem Or AddinExpress.MSO.ADXOlExplorerItemTypes.olPostItem
        Me.objExplorerToolbar.Temporary = True
        Me.objExplorerToolbar.UpdateCounter = 26
        '
        'cmdTitle
        '
        Me.cmdTitle.ControlTag = "750eb837-92f2-4a32-a6ff-ca4732bcac64"
        Me.cmdTitle.Enabled = False
        Me.cmdTitle.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdTitle.Temporary = True
        Me.cmdTitle.UpdateCounter = 3
        '
        'cmdExportPopup
        '
        Me.cmdExportPopup.BeginGroup = True
        Me.cmdExportPopup.Caption = "Export to File..."
        Me.cmdExportPopup.Controls.Add(Me.cmdPDF)
        Me.cmdExportPopup.Controls.Add(Me.cmdXPS)
        Me.cmdExportPopup.Controls.Add(Me.cmdDOC)
        Me.cmdExportPopup.Controls.Add(Me.cmdDOCX)
        Me.cmdExportPopup.Controls.Add(Me.cmdMHT)
        Me.cmdExportPopup.Controls.Add(Me.cmdHTML)
        Me.cmdExportPopup.Controls.Add(Me.cmdRTF)
        Me.cmdExportPopup.Controls.Add(Me.cmdODT)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllPDF)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllXPS)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllDoc)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllDOCX)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllMHT)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllHTML)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllRTF)
        Me.cmdExportPopup.Controls.Add(Me.cmdMergeAllODT)
        Me.cmdExportPopup.ControlTag = "df0fd17a-47e6-4718-a0ca-e28fe3162906"
        Me.cmdExportPopup.Temporary = True
        Me.cmdExportPopup.UpdateCounter = 3
        '
        'cmdPDF
        '
        Me.cmdPDF.Caption = "As Adobe Portable document (*.pdf)"
        Me.cmdPDF.ControlTag = "5d9a8fb8-8184-440b-9a5b-c2ba015e3959"
        Me.cmdPDF.Image = 0
        Me.cmdPDF.ImageList = Me.ilRibbons16
        Me.cmdPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdPDF.Temporary = True
        Me.cmdPDF.UpdateCounter = 9
        '
        'ilRibbons16
        '
        Me.ilRibbons16.ImageStream = CType(resources.GetObject("ilRibbons16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilRibbons16.TransparentColor = System.Drawing.Color.Transparent
        Me.ilRibbons16.Images.SetKeyName(0, "SinglePDF")
        Me.ilRibbons16.Images.SetKeyName(1, "MultiplePDFs")
        Me.ilRibbons16.Images.SetKeyName(2, "PDFSaveToFile")
        Me.ilRibbons16.Images.SetKeyName(3, "PDFInsert")
        Me.ilRibbons16.Images.SetKeyName(4, "AppendToPDF")
        Me.ilRibbons16.Images.SetKeyName(5, "ForwardPDF")
        '
        'cmdXPS
        '
        Me.cmdXPS.Caption = "As Paper Specification document (*.xps)"
        Me.cmdXPS.ControlTag = "8369136f-ae13-42a7-a3ca-fca60c9fb27c"
        Me.cmdXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdXPS.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdXPS.Temporary = True
        Me.cmdXPS.UpdateCounter = 6
        '
        'cmdDOC
        '
        Me.cmdDOC.Caption = "As Word document (*.doc)"
        Me.cmdDOC.ControlTag = "6901706d-a95e-46bb-84ca-9d90a991ecc8"
        Me.cmdDOC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdDOC.Temporary = True
        Me.cmdDOC.UpdateCounter = 7
        '
        'cmdDOCX
        '
        Me.cmdDOCX.Caption = "As Word 2007 Document (*.docx)"
        Me.cmdDOCX.ControlTag = "15dfaa3a-164c-425f-8ad0-db514b5dbf40"
        Me.cmdDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdDOCX.Temporary = True
        Me.cmdDOCX.UpdateCounter = 6
        '
        'cmdMHT
        '
        Me.cmdMHT.Caption = "As Web-archive document (*.mht)"
        Me.cmdMHT.ControlTag = "5babd411-39ca-4b04-b4d4-cbfe81ccc683"
        Me.cmdMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMHT.Temporary = True
        Me.cmdMHT.UpdateCounter = 7
        '
        'cmdHTML
        '
        Me.cmdHTML.Caption = "As Filtered web-page (*.htm)"
        Me.cmdHTML.ControlTag = "3b1eda62-ff88-4f5d-b61e-501ef41e2a58"
        Me.cmdHTML.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdHTML.Temporary = True
        Me.cmdHTML.UpdateCounter = 5
        '
        'cmdRTF
        '
        Me.cmdRTF.Caption = "As Rich Text (*.rtf)"
        Me.cmdRTF.ControlTag = "483bdd0a-a523-40ec-80c5-eadffd0826b2"
        Me.cmdRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdRTF.Temporary = True
        Me.cmdRTF.UpdateCounter = 4
        '
        'cmdODT
        '
        Me.cmdODT.Caption = "As Open Document (*.odt)"
        Me.cmdODT.ControlTag = "f2e47dc5-2cfa-4e0e-a6d2-117f57a236dc"
        Me.cmdODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdODT.Temporary = True
        Me.cmdODT.UpdateCounter = 4
        '
        'cmdMergeAllPDF
        '
        Me.cmdMergeAllPDF.BeginGroup = True
        Me.cmdMergeAllPDF.Caption = "Merge all items to a single Adobe Portable document (*.pdf)"
        Me.cmdMergeAllPDF.ControlTag = "55483909-577a-4b6b-9f27-d7f6b869767c"
        Me.cmdMergeAllPDF.Image = 0
        Me.cmdMergeAllPDF.ImageList = Me.ilRibbons16
        Me.cmdMergeAllPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllPDF.Temporary = True
        Me.cmdMergeAllPDF.UpdateCounter = 12
        '
        'cmdMergeAllXPS
        '
        Me.cmdMergeAllXPS.Caption = "Merge all items to a single Paper Specification document (*.xps)"
        Me.cmdMergeAllXPS.ControlTag = "02d5c577-f1df-451f-8038-97d00a90bf06"
        Me.cmdMergeAllXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllXPS.Temporary = True
        Me.cmdMergeAllXPS.UpdateCounter = 4
        '
        'cmdMergeAllDoc
        '
        Me.cmdMergeAllDoc.Caption = "Merge all items to a single Word document (*.doc)"
        Me.cmdMergeAllDoc.ControlTag = "2c0ffbe8-ab36-4377-92c9-7f38f25bda32"
        Me.cmdMergeAllDoc.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllDoc.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllDoc.Temporary = True
        Me.cmdMergeAllDoc.UpdateCounter = 5
        '
        'cmdMergeAllDOCX
        '
        Me.cmdMergeAllDOCX.Caption = "Merge all items to a Word 2007 Document (*.docx)"
        Me.cmdMergeAllDOCX.ControlTag = "6a89036b-de7a-46ae-9db4-c3f69bbd7944"
        Me.cmdMergeAllDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllDOCX.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllDOCX.Temporary = True
        Me.cmdMergeAllDOCX.UpdateCounter = 6
        '
        'cmdMergeAllMHT
        '
        Me.cmdMergeAllMHT.Caption = "Merge all items to a single web-archive document (*.mht)"
        Me.cmdMergeAllMHT.ControlTag = "2a2ed2aa-18f3-4854-8b38-b39920b58098"
        Me.cmdMergeAllMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllMHT.Temporary = True
        Me.cmdMergeAllMHT.UpdateCounter = 4
        '
        'cmdMergeAllHTML
        '
        Me.cmdMergeAllHTML.Caption = "Merge all items to a single filtered web-page (*.htm)"
        Me.cmdMergeAllHTML.ControlTag = "6dd06151-834d-4772-bfef-31c3f9e47e37"
        Me.cmdMergeAllHTML.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllHTML.Temporary = True
        Me.cmdMergeAllHTML.UpdateCounter = 4
        '
        'cmdMergeAllRTF
        '
        Me.cmdMergeAllRTF.Caption = "Merge all items to a Rich Text (*.rtf)"
        Me.cmdMergeAllRTF.ControlTag = "1300095c-e40f-40e0-9ae9-a1321996945f"
        Me.cmdMergeAllRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllRTF.Temporary = True
        Me.cmdMergeAllRTF.UpdateCounter = 5
        '
        'cmdMergeAllODT
        '
        Me.cmdMergeAllODT.Caption = "Merge all items to an Open Document (*.odt)"
        Me.cmdMergeAllODT.ControlTag = "2c391141-9a22-4cdc-8cf4-6f1ed505d14e"
        Me.cmdMergeAllODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllODT.Temporary = True
        Me.cmdMergeAllODT.UpdateCounter = 5
        '
        'cmdForwardPopup
        '
        Me.cmdForwardPopup.BeginGroup = True
        Me.cmdForwardPopup.Caption = "Attach and Forward..."
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardPDF)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardXPS)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardDOC)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardDOCX)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardMHT)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardRTF)
        Me.cmdForwardPopup.Controls.Add(Me.cmdForwardODT)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardPDF)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardXPS)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardDOC)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardDOCX)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardMHT)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardRTF)
        Me.cmdForwardPopup.Controls.Add(Me.cmdMergeAllForwardODT)
        Me.cmdForwardPopup.ControlTag = "d1da8af6-791c-479f-bf1d-f641885e1c2c"
        Me.cmdForwardPopup.Temporary = True
        Me.cmdForwardPopup.UpdateCounter = 7
        '
        'cmdForwardPDF
        '
        Me.cmdForwardPDF.Caption = "As Adobe Portable document (*.pdf)"
        Me.cmdForwardPDF.ControlTag = "9a92e015-3a8f-48e0-ac27-3b0d9760e451"
        Me.cmdForwardPDF.Image = 0
        Me.cmdForwardPDF.ImageList = Me.ilRibbons16
        Me.cmdForwardPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdForwardPDF.Temporary = True
        Me.cmdForwardPDF.UpdateCounter = 9
        '
        'cmdForwardXPS
        '
        Me.cmdForwardXPS.Caption = "As Paper Specification document (*.xps)"
        Me.cmdForwardXPS.ControlTag = "cc611ffd-fcf5-4798-9693-007527f07a06"
        Me.cmdForwardXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardXPS.Temporary = True
        Me.cmdForwardXPS.UpdateCounter = 4
        '
        'cmdForwardDOC
        '
        Me.cmdForwardDOC.Caption = "As Word document (*.doc)"
        Me.cmdForwardDOC.ControlTag = "5e0ad193-5f01-49c5-b0ae-c0d377a6f632"
        Me.cmdForwardDOC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardDOC.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdForwardDOC.Temporary = True
        Me.cmdForwardDOC.UpdateCounter = 5
        '
        'cmdForwardDOCX
        '
        Me.cmdForwardDOCX.Caption = "As Word 2007 Document (*.docx)"
        Me.cmdForwardDOCX.ControlTag = "632575c3-15e4-48c7-a94c-1d0959c7f339"
        Me.cmdForwardDOCX.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardDOCX.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdForwardDOCX.Temporary = True
        Me.cmdForwardDOCX.UpdateCounter = 5
        '
        'cmdForwardMHT
        '
        Me.cmdForwardMHT.Caption = "As web-archive document (*.mht)"
        Me.cmdForwardMHT.ControlTag = "13c720e2-fd65-4f0d-be30-255794d54a84"
        Me.cmdForwardMHT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardMHT.Temporary = True
        Me.cmdForwardMHT.UpdateCounter = 4
        '
        'cmdForwardRTF
        '
        Me.cmdForwardRTF.Caption = "As Rich Text (*.rtf)"
        Me.cmdForwardRTF.ControlTag = "fcd5a56a-11cc-4716-99a4-a838f1d3a349"
        Me.cmdForwardRTF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardRTF.Temporary = True
        Me.cmdForwardRTF.UpdateCounter = 4
        '
        'cmdForwardODT
        '
        Me.cmdForwardODT.Caption = "As Open Document (*.odt)"
        Me.cmdForwardODT.ControlTag = "e07a087f-3d92-4902-8fa1-069a3a154c1c"
        Me.cmdForwardODT.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdForwardODT.Temporary = True
        Me.cmdForwardODT.UpdateCounter = 4
        '
        'cmdMergeAllForwardPDF
        '
        Me.cmdMergeAllForwardPDF.BeginGroup = True
        Me.cmdMergeAllForwardPDF.Caption = "Merge all items to a single Adobe Portable document (*.pdf)"
        Me.cmdMergeAllForwardPDF.ControlTag = "0fe2a4d9-cb5d-4420-8c1d-90e610591ca8"
        Me.cmdMergeAllForwardPDF.Image = 0
        Me.cmdMergeAllForwardPDF.ImageList = Me.ilRibbons16
        Me.cmdMergeAllForwardPDF.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardPDF.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllForwardPDF.Temporary = True
        Me.cmdMergeAllForwardPDF.UpdateCounter = 8
        '
        'cmdMergeAllForwardXPS
        '
        Me.cmdMergeAllForwardXPS.Caption = "Merge all items to a single Paper Specification document (*.xps)"
        Me.cmdMergeAllForwardXPS.ControlTag = "571536cf-80af-4a5f-89da-de05cc033b70"
        Me.cmdMergeAllForwardXPS.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardXPS.Temporary = True
        Me.cmdMergeAllForwardXPS.UpdateCounter = 4
        '
        'cmdMergeAllForwardDOC
        '
        Me.cmdMergeAllForwardDOC.Caption = "Merge all items to a single Word document (*.doc)"
        Me.cmdMergeAllForwardDOC.ControlTag = "feb05eea-9216-4ece-bd1f-dbdbd894a4be"
        Me.cmdMergeAllForwardDOC.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.cmdMergeAllForwardDOC.Style = AddinExpress.MSO.ADXMsoButtonStyle.msoButtonIconAndCaption
        Me.cmdMergeAllForwardDOC.Temporary = True

        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
#End Region

End Class
