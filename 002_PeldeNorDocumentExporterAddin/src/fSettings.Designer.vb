<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fSettings))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpAttachments = New System.Windows.Forms.TabPage()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblOnlyTheseExtensions = New System.Windows.Forms.Label()
        Me.chkExportAttachmentsToPDF = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkEmailAtEnd = New System.Windows.Forms.CheckBox()
        Me.optPDFAllSingle = New System.Windows.Forms.RadioButton()
        Me.optPDFAttachmentsSingle = New System.Windows.Forms.RadioButton()
        Me.optPDFIndividual = New System.Windows.Forms.RadioButton()
        Me.chkOutputSubFolder = New System.Windows.Forms.CheckBox()
        Me.chkExcludeAttachmentPDFs = New System.Windows.Forms.CheckBox()
        Me.chkIgnoreStylesInAttachment = New System.Windows.Forms.CheckBox()
        Me.tpEmbed = New System.Windows.Forms.TabPage()
        Me.lblOnlyTheseExtensions2 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.gbEmbedPDFToEmail = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.optFlagMarked = New System.Windows.Forms.RadioButton()
        Me.optFlagCompleted = New System.Windows.Forms.RadioButton()
        Me.optFlagNone = New System.Windows.Forms.RadioButton()
        Me.lblFlagEmailItem = New System.Windows.Forms.Label()
        Me.lblPDFEmbedInfo = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblAppendTag3 = New System.Windows.Forms.Label()
        Me.tbTagMergedEmailAttachments = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.lblAppendTag2 = New System.Windows.Forms.Label()
        Me.tbTagMergeAttachments = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.optSuffixIndividual = New System.Windows.Forms.RadioButton()
        Me.lblAppendTag1 = New System.Windows.Forms.Label()
        Me.optPrefixIndividual = New System.Windows.Forms.RadioButton()
        Me.tbTagIndividual = New System.Windows.Forms.TextBox()
        Me.optStickyPDFAllSingle = New System.Windows.Forms.RadioButton()
        Me.optStickyPDFAttachmentsSingle = New System.Windows.Forms.RadioButton()
        Me.optStickyPDFIndividual = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.tpNaming = New System.Windows.Forms.TabPage()
        Me.cboDateFormat = New System.Windows.Forms.ComboBox()
        Me.lblDateFormatToUse = New System.Windows.Forms.Label()
        Me.cboAppointment3 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorAppointment2 = New System.Windows.Forms.ComboBox()
        Me.cboAppointment2 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorAppointment = New System.Windows.Forms.ComboBox()
        Me.cboAppointment1 = New System.Windows.Forms.ComboBox()
        Me.cboMail3 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorMail2 = New System.Windows.Forms.ComboBox()
        Me.cboMail2 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorMail = New System.Windows.Forms.ComboBox()
        Me.cboMail1 = New System.Windows.Forms.ComboBox()
        Me.lblTask3 = New System.Windows.Forms.Label()
        Me.lblSepTask2 = New System.Windows.Forms.Label()
        Me.cboTask3 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorTask2 = New System.Windows.Forms.ComboBox()
        Me.lblTask2 = New System.Windows.Forms.Label()
        Me.lblSepTask1 = New System.Windows.Forms.Label()
        Me.lblTask1 = New System.Windows.Forms.Label()
        Me.cboTask2 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorTask = New System.Windows.Forms.ComboBox()
        Me.cboTask1 = New System.Windows.Forms.ComboBox()
        Me.lblForOutlookTaskItem = New System.Windows.Forms.Label()
        Me.lblAppointment3 = New System.Windows.Forms.Label()
        Me.lblSepAppointment2 = New System.Windows.Forms.Label()
        Me.lblAppointment2 = New System.Windows.Forms.Label()
        Me.lblSepAppointment1 = New System.Windows.Forms.Label()
        Me.lblAppointment1 = New System.Windows.Forms.Label()
        Me.lblForOutlookAppointmentItem = New System.Windows.Forms.Label()
        Me.lblMail3 = New System.Windows.Forms.Label()
        Me.lblSepMail2 = New System.Windows.Forms.Label()
        Me.lblMail2 = New System.Windows.Forms.Label()
        Me.lblSepMail1 = New System.Windows.Forms.Label()
        Me.lblMail1 = New System.Windows.Forms.Label()
        Me.lblForOutlookMailItem = New System.Windows.Forms.Label()
        Me.tpAuto = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.optAutoMarked = New System.Windows.Forms.RadioButton()
        Me.optAutoCompleted = New System.Windows.Forms.RadioButton()
        Me.optAutoNone = New System.Windows.Forms.RadioButton()
        Me.lblAutoProcessedItems = New System.Windows.Forms.Label()
        Me.tpUI = New System.Windows.Forms.TabPage()
        Me.gbUIPlacementDesc = New System.Windows.Forms.GroupBox()
        Me.cboLangs = New System.Windows.Forms.ComboBox()
        Me.lblSelectLang = New System.Windows.Forms.Label()
        Me.lblDisableToolbarsIn = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chkTask = New System.Windows.Forms.CheckBox()
        Me.chkAppointment = New System.Windows.Forms.CheckBox()
        Me.chkDedicatedRibbonTabInspector = New System.Windows.Forms.CheckBox()
        Me.lblExplorerWindow = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.optExplorerRibbonLast = New System.Windows.Forms.RadioButton()
        Me.optExplorerRibbonFirst = New System.Windows.Forms.RadioButton()
        Me.lblnspectorWindow = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.optInspectorRibbonLast = New System.Windows.Forms.RadioButton()
        Me.optInspectorRibbonFirst = New System.Windows.Forms.RadioButton()
        Me.lblRibbonRestartRequired = New System.Windows.Forms.Label()
        Me.chkDedicatedRibbonTabExplorer = New System.Windows.Forms.CheckBox()
        Me.tpOthers = New System.Windows.Forms.TabPage()
        Me.gbAttachmentsOutput = New System.Windows.Forms.GroupBox()
        Me.chkExcludeAutoDocuments = New System.Windows.Forms.CheckBox()
        Me.chkExcludeHiddenAttachments = New System.Windows.Forms.CheckBox()
        Me.chkOverwriteFiles = New System.Windows.Forms.CheckBox()
        Me.chkExcludeInlineImages = New System.Windows.Forms.CheckBox()
        Me.chkOutputAttachments = New System.Windows.Forms.CheckBox()
        Me.gbPageSetup = New System.Windows.Forms.GroupBox()
        Me.lblOrientation = New System.Windows.Forms.Label()
        Me.optOrientationLandscape = New System.Windows.Forms.RadioButton()
        Me.optOrientationPortrait = New System.Windows.Forms.RadioButton()
        Me.cboPaperSize = New System.Windows.Forms.ComboBox()
        Me.lblPaperSize = New System.Windows.Forms.Label()
        Me.gbAppendExistingPDF = New System.Windows.Forms.GroupBox()
        Me.OptionAppendNewFile = New System.Windows.Forms.RadioButton()
        Me.OptionAppendExisting = New System.Windows.Forms.RadioButton()
        Me.gbPDFOptimization = New System.Windows.Forms.GroupBox()
        Me.lblSmallerSize = New System.Windows.Forms.Label()
        Me.lblLargerSize = New System.Windows.Forms.Label()
        Me.optionPDFOptimizationSize = New System.Windows.Forms.RadioButton()
        Me.optionPDFOptimizationQuality = New System.Windows.Forms.RadioButton()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.chkExcludeZIP = New System.Windows.Forms.CheckBox()
        Me.chkExcludeMSG = New System.Windows.Forms.CheckBox()
        Me.chkExcludeEML = New System.Windows.Forms.CheckBox()
        Me.chkExcludeEmlEmbed = New System.Windows.Forms.CheckBox()
        Me.chkExcludeMsgEmbed = New System.Windows.Forms.CheckBox()
        Me.chkExcludeZipEmbed = New System.Windows.Forms.CheckBox()
        Me.TabControl1.SuspendLayout()
        Me.tpAttachments.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tpEmbed.SuspendLayout()
        Me.gbEmbedPDFToEmail.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.tpNaming.SuspendLayout()
        Me.tpAuto.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.tpUI.SuspendLayout()
        Me.gbUIPlacementDesc.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tpOthers.SuspendLayout()
        Me.gbAttachmentsOutput.SuspendLayout()
        Me.gbPageSetup.SuspendLayout()
        Me.gbAppendExistingPDF.SuspendLayout()
        Me.gbPDFOptimization.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpAttachments)
        Me.TabControl1.Controls.Add(Me.tpEmbed)
        Me.TabControl1.Controls.Add(Me.tpNaming)
        Me.TabControl1.Controls.Add(Me.tpAuto)
        Me.TabControl1.Controls.Add(Me.tpUI)
        Me.TabControl1.Controls.Add(Me.tpOthers)
        Me.TabControl1.Location = New System.Drawing.Point(5, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(634, 425)
        Me.TabControl1.TabIndex = 0
        '
        'tpAttachments
        '
        Me.tpAttachments.Controls.Add(Me.Label25)
        Me.tpAttachments.Controls.Add(Me.lblOnlyTheseExtensions)
        Me.tpAttachments.Controls.Add(Me.chkExportAttachmentsToPDF)
        Me.tpAttachments.Controls.Add(Me.Label27)
        Me.tpAttachments.Controls.Add(Me.Label28)
        Me.tpAttachments.Controls.Add(Me.GroupBox5)
        Me.tpAttachments.Location = New System.Drawing.Point(4, 22)
        Me.tpAttachments.Name = "tpAttachments"
        Me.tpAttachments.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAttachments.Size = New System.Drawing.Size(626, 399)
        Me.tpAttachments.TabIndex = 0
        Me.tpAttachments.Text = "Attachments to PDF"
        Me.tpAttachments.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(9, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "*"
        '
        'lblOnlyTheseExtensions
        '
        Me.lblOnlyTheseExtensions.Location = New System.Drawing.Point(21, 289)
        Me.lblOnlyTheseExtensions.Name = "lblOnlyTheseExtensions"
        Me.lblOnlyTheseExtensions.Size = New System.Drawing.Size(587, 18)
        Me.lblOnlyTheseExtensions.TabIndex = 13
        Me.lblOnlyTheseExtensions.Text = "Only those attachments with the following extensions:"
        '
        'chkExportAttachmentsToPDF
        '
        Me.chkExportAttachmentsToPDF.AutoSize = True
        Me.chkExportAttachmentsToPDF.Location = New System.Drawing.Point(24, 9)
        Me.chkExportAttachmentsToPDF.Name = "chkExportAttachmentsToPDF"
        Me.chkExportAttachmentsToPDF.Size = New System.Drawing.Size(157, 17)
        Me.chkExportAttachmentsToPDF.TabIndex = 0
        Me.chkExportAttachmentsToPDF.Text = "Export attachments as PDF"
        Me.chkExportAttachmentsToPDF.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(3, 289)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 13)
        Me.Label27.TabIndex = 11
        Me.Label27.Text = "*"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(6, 307)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(602, 89)
        Me.Label28.TabIndex = 12
        Me.Label28.Text = resources.GetString("Label28.Text")
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkExcludeEML)
        Me.GroupBox5.Controls.Add(Me.chkExcludeMSG)
        Me.GroupBox5.Controls.Add(Me.chkExcludeZIP)
        Me.GroupBox5.Controls.Add(Me.Panel1)
        Me.GroupBox5.Controls.Add(Me.chkOutputSubFolder)
        Me.GroupBox5.Controls.Add(Me.chkExcludeAttachmentPDFs)
        Me.GroupBox5.Controls.Add(Me.chkIgnoreStylesInAttachment)
        Me.GroupBox5.Location = New System.Drawing.Point(9, 22)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(602, 257)
        Me.GroupBox5.TabIndex = 9
        Me.GroupBox5.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkEmailAtEnd)
        Me.Panel1.Controls.Add(Me.optPDFAllSingle)
        Me.Panel1.Controls.Add(Me.optPDFAttachmentsSingle)
        Me.Panel1.Controls.Add(Me.optPDFIndividual)
        Me.Panel1.Location = New System.Drawing.Point(16, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(580, 95)
        Me.Panel1.TabIndex = 1
        '
        'chkEmailAtEnd
        '
        Me.chkEmailAtEnd.AutoSize = True
        Me.chkEmailAtEnd.Location = New System.Drawing.Point(23, 72)
        Me.chkEmailAtEnd.Name = "chkEmailAtEnd"
        Me.chkEmailAtEnd.Size = New System.Drawing.Size(141, 17)
        Me.chkEmailAtEnd.TabIndex = 3
        Me.chkEmailAtEnd.Text = "Put the email at the end"
        Me.chkEmailAtEnd.UseVisualStyleBackColor = True
        '
        'optPDFAllSingle
        '
        Me.optPDFAllSingle.AutoSize = True
        Me.optPDFAllSingle.Location = New System.Drawing.Point(3, 49)
        Me.optPDFAllSingle.Name = "optPDFAllSingle"
        Me.optPDFAllSingle.Size = New System.Drawing.Size(219, 17)
        Me.optPDFAllSingle.TabIndex = 2
        Me.optPDFAllSingle.TabStop = True
        Me.optPDFAllSingle.Text = "Append all attachments to the email PDF"
        Me.optPDFAllSingle.UseVisualStyleBackColor = True
        '
        'optPDFAttachmentsSingle
        '
        Me.optPDFAttachmentsSingle.AutoSize = True
        Me.optPDFAttachmentsSingle.Location = New System.Drawing.Point(3, 26)
        Me.optPDFAttachmentsSingle.Name = "optPDFAttachmentsSingle"
        Me.optPDFAttachmentsSingle.Size = New System.Drawing.Size(205, 17)
        Me.optPDFAttachmentsSingle.TabIndex = 1
        Me.optPDFAttachmentsSingle.TabStop = True
        Me.optPDFAttachmentsSingle.Text = "Merge all attachments to a single PDF"
        Me.optPDFAttachmentsSingle.UseVisualStyleBackColor = True
        '
        'optPDFIndividual
        '
        Me.optPDFIndividual.AutoSize = True
        Me.optPDFIndividual.Location = New System.Drawing.Point(3, 3)
        Me.optPDFIndividual.Name = "optPDFIndividual"
        Me.optPDFIndividual.Size = New System.Drawing.Size(141, 17)
        Me.optPDFIndividual.TabIndex = 0
        Me.optPDFIndividual.TabStop = True
        Me.optPDFIndividual.Text = "Output to individual PDF"
        Me.optPDFIndividual.UseVisualStyleBackColor = True
        '
        'chkOutputSubFolder
        '
        Me.chkOutputSubFolder.AutoSize = True
        Me.chkOutputSubFolder.Location = New System.Drawing.Point(15, 111)
        Me.chkOutputSubFolder.Name = "chkOutputSubFolder"
        Me.chkOutputSubFolder.Size = New System.Drawing.Size(130, 17)
        Me.chkOutputSubFolder.TabIndex = 1
        Me.chkOutputSubFolder.Text = "Output to a subfolder"
        Me.chkOutputSubFolder.UseVisualStyleBackColor = True
        '
        'chkExcludeAttachmentPDFs
        '
        Me.chkExcludeAttachmentPDFs.AutoSize = True
        Me.chkExcludeAttachmentPDFs.Location = New System.Drawing.Point(15, 134)
        Me.chkExcludeAttachmentPDFs.Name = "chkExcludeAttachmentPDFs"
        Me.chkExcludeAttachmentPDFs.Size = New System.Drawing.Size(232, 17)
        Me.chkExcludeAttachmentPDFs.TabIndex = 2
        Me.chkExcludeAttachmentPDFs.Text = "Exclude attachment PDFs when forwarding"
        Me.chkExcludeAttachmentPDFs.UseVisualStyleBackColor = True
        '
        'chkIgnoreStylesInAttachment
        '
        Me.chkIgnoreStylesInAttachment.AutoSize = True
        Me.chkIgnoreStylesInAttachment.Location = New System.Drawing.Point(15, 157)
        Me.chkIgnoreStylesInAttachment.Name = "chkIgnoreStylesInAttachment"
        Me.chkIgnoreStylesInAttachment.Size = New System.Drawing.Size(193, 17)
        Me.chkIgnoreStylesInAttachment.TabIndex = 1
        Me.chkIgnoreStylesInAttachment.Text = "Ignore Styles in HTML attachments"
        Me.chkIgnoreStylesInAttachment.UseVisualStyleBackColor = True
        '
        'tpEmbed
        '
        Me.tpEmbed.Controls.Add(Me.lblOnlyTheseExtensions2)
        Me.tpEmbed.Controls.Add(Me.Label35)
        Me.tpEmbed.Controls.Add(Me.gbEmbedPDFToEmail)
        Me.tpEmbed.Controls.Add(Me.Label36)
        Me.tpEmbed.Location = New System.Drawing.Point(4, 22)
        Me.tpEmbed.Name = "tpEmbed"
        Me.tpEmbed.Padding = New System.Windows.Forms.Padding(3)
        Me.tpEmbed.Size = New System.Drawing.Size(626, 399)
        Me.tpEmbed.TabIndex = 6
        Me.tpEmbed.Text = "Embeded PDF"
        Me.tpEmbed.UseVisualStyleBackColor = True
        '
        'lblOnlyTheseExtensions2
        '
        Me.lblOnlyTheseExtensions2.Location = New System.Drawing.Point(18, 320)
        Me.lblOnlyTheseExtensions2.Name = "lblOnlyTheseExtensions2"
        Me.lblOnlyTheseExtensions2.Size = New System.Drawing.Size(587, 18)
        Me.lblOnlyTheseExtensions2.TabIndex = 16
        Me.lblOnlyTheseExtensions2.Text = "Only those attachments with the following extensions:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Red
        Me.Label35.Location = New System.Drawing.Point(3, 320)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(14, 13)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "*"
        '
        'gbEmbedPDFToEmail
        '
        Me.gbEmbedPDFToEmail.Controls.Add(Me.chkExcludeEmlEmbed)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.chkExcludeMsgEmbed)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.chkExcludeZipEmbed)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.Label26)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.Panel3)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.lblFlagEmailItem)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.lblPDFEmbedInfo)
        Me.gbEmbedPDFToEmail.Controls.Add(Me.Panel2)
        Me.gbEmbedPDFToEmail.Location = New System.Drawing.Point(6, 3)
        Me.gbEmbedPDFToEmail.Name = "gbEmbedPDFToEmail"
        Me.gbEmbedPDFToEmail.Size = New System.Drawing.Size(614, 314)
        Me.gbEmbedPDFToEmail.TabIndex = 7
        Me.gbEmbedPDFToEmail.TabStop = False
        Me.gbEmbedPDFToEmail.Text = "Embed PDF version of attachments to Email"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(7, 17)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(14, 13)
        Me.Label26.TabIndex = 10
        Me.Label26.Text = "*"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.optFlagMarked)
        Me.Panel3.Controls.Add(Me.optFlagCompleted)
        Me.Panel3.Controls.Add(Me.optFlagNone)
        Me.Panel3.Location = New System.Drawing.Point(9, 288)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(577, 23)
        Me.Panel3.TabIndex = 11
        '
        'optFlagMarked
        '
        Me.optFlagMarked.AutoSize = True
        Me.optFlagMarked.Location = New System.Drawing.Point(409, 3)
        Me.optFlagMarked.Name = "optFlagMarked"
        Me.optFlagMarked.Size = New System.Drawing.Size(60, 17)
        Me.optFlagMarked.TabIndex = 2
        Me.optFlagMarked.TabStop = True
        Me.optFlagMarked.Text = "Marked"
        Me.optFlagMarked.UseVisualStyleBackColor = True
        '
        'optFlagCompleted
        '
        Me.optFlagCompleted.AutoSize = True
        Me.optFlagCompleted.Location = New System.Drawing.Point(202, 3)
        Me.optFlagCompleted.Name = "optFlagCompleted"
        Me.optFlagCompleted.Size = New System.Drawing.Size(76, 17)
        Me.optFlagCompleted.TabIndex = 1
        Me.optFlagCompleted.TabStop = True
        Me.optFlagCompleted.Text = "Completed"
        Me.optFlagCompleted.UseVisualStyleBackColor = True
        '
        'optFlagNone
        '
        Me.optFlagNone.AutoSize = True
        Me.optFlagNone.Location = New System.Drawing.Point(3, 3)
        Me.optFlagNone.Name = "optFlagNone"
        Me.optFlagNone.Size = New System.Drawing.Size(50, 17)
        Me.optFlagNone.TabIndex = 0
        Me.optFlagNone.TabStop = True
        Me.optFlagNone.Text = "None"
        Me.optFlagNone.UseVisualStyleBackColor = True
        '
        'lblFlagEmailItem
        '
        Me.lblFlagEmailItem.AutoSize = True
        Me.lblFlagEmailItem.Location = New System.Drawing.Point(6, 272)
        Me.lblFlagEmailItem.Name = "lblFlagEmailItem"
        Me.lblFlagEmailItem.Size = New System.Drawing.Size(96, 13)
        Me.lblFlagEmailItem.TabIndex = 8
        Me.lblFlagEmailItem.Text = "Flag the email item"
        '
        'lblPDFEmbedInfo
        '
        Me.lblPDFEmbedInfo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPDFEmbedInfo.Location = New System.Drawing.Point(19, 17)
        Me.lblPDFEmbedInfo.Name = "lblPDFEmbedInfo"
        Me.lblPDFEmbedInfo.Size = New System.Drawing.Size(574, 32)
        Me.lblPDFEmbedInfo.TabIndex = 6
        Me.lblPDFEmbedInfo.Text = "How do you like the PDF versions of the attachments to be embedded to the origina" & _
    "l email?"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Panel10)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Controls.Add(Me.Panel8)
        Me.Panel2.Controls.Add(Me.optStickyPDFAllSingle)
        Me.Panel2.Controls.Add(Me.optStickyPDFAttachmentsSingle)
        Me.Panel2.Controls.Add(Me.optStickyPDFIndividual)
        Me.Panel2.Location = New System.Drawing.Point(16, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(577, 148)
        Me.Panel2.TabIndex = 7
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblAppendTag3)
        Me.Panel10.Controls.Add(Me.tbTagMergedEmailAttachments)
        Me.Panel10.Location = New System.Drawing.Point(25, 116)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(550, 30)
        Me.Panel10.TabIndex = 14
        '
        'lblAppendTag3
        '
        Me.lblAppendTag3.Location = New System.Drawing.Point(7, 6)
        Me.lblAppendTag3.Name = "lblAppendTag3"
        Me.lblAppendTag3.Size = New System.Drawing.Size(95, 13)
        Me.lblAppendTag3.TabIndex = 13
        Me.lblAppendTag3.Text = "Name"
        Me.lblAppendTag3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTagMergedEmailAttachments
        '
        Me.tbTagMergedEmailAttachments.Location = New System.Drawing.Point(108, 3)
        Me.tbTagMergedEmailAttachments.Name = "tbTagMergedEmailAttachments"
        Me.tbTagMergedEmailAttachments.Size = New System.Drawing.Size(248, 21)
        Me.tbTagMergedEmailAttachments.TabIndex = 2
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lblAppendTag2)
        Me.Panel9.Controls.Add(Me.tbTagMergeAttachments)
        Me.Panel9.Location = New System.Drawing.Point(24, 68)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(550, 30)
        Me.Panel9.TabIndex = 13
        '
        'lblAppendTag2
        '
        Me.lblAppendTag2.Location = New System.Drawing.Point(7, 6)
        Me.lblAppendTag2.Name = "lblAppendTag2"
        Me.lblAppendTag2.Size = New System.Drawing.Size(95, 13)
        Me.lblAppendTag2.TabIndex = 13
        Me.lblAppendTag2.Text = "Name"
        Me.lblAppendTag2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbTagMergeAttachments
        '
        Me.tbTagMergeAttachments.Location = New System.Drawing.Point(108, 3)
        Me.tbTagMergeAttachments.Name = "tbTagMergeAttachments"
        Me.tbTagMergeAttachments.Size = New System.Drawing.Size(248, 21)
        Me.tbTagMergeAttachments.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.optSuffixIndividual)
        Me.Panel8.Controls.Add(Me.lblAppendTag1)
        Me.Panel8.Controls.Add(Me.optPrefixIndividual)
        Me.Panel8.Controls.Add(Me.tbTagIndividual)
        Me.Panel8.Location = New System.Drawing.Point(24, 19)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(550, 30)
        Me.Panel8.TabIndex = 12
        '
        'optSuffixIndividual
        '
        Me.optSuffixIndividual.AutoSize = True
        Me.optSuffixIndividual.Location = New System.Drawing.Point(469, 7)
        Me.optSuffixIndividual.Name = "optSuffixIndividual"
        Me.optSuffixIndividual.Size = New System.Drawing.Size(53, 17)
        Me.optSuffixIndividual.TabIndex = 1
        Me.optSuffixIndividual.TabStop = True
        Me.optSuffixIndividual.Text = "Suffix"
        Me.optSuffixIndividual.UseVisualStyleBackColor = True
        '
        'lblAppendTag1
        '
        Me.lblAppendTag1.Location = New System.Drawing.Point(7, 6)
        Me.lblAppendTag1.Name = "lblAppendTag1"
        Me.lblAppendTag1.Size = New System.Drawing.Size(96, 13)
        Me.lblAppendTag1.TabIndex = 13
        Me.lblAppendTag1.Text = "Append Tag"
        Me.lblAppendTag1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'optPrefixIndividual
        '
        Me.optPrefixIndividual.AutoSize = True
        Me.optPrefixIndividual.Location = New System.Drawing.Point(372, 7)
        Me.optPrefixIndividual.Name = "optPrefixIndividual"
        Me.optPrefixIndividual.Size = New System.Drawing.Size(53, 17)
        Me.optPrefixIndividual.TabIndex = 0
        Me.optPrefixIndividual.TabStop = True
        Me.optPrefixIndividual.Text = "Prefix"
        Me.optPrefixIndividual.UseVisualStyleBackColor = True
        '
        'tbTagIndividual
        '
        Me.tbTagIndividual.Location = New System.Drawing.Point(108, 3)
        Me.tbTagIndividual.Name = "tbTagIndividual"
        Me.tbTagIndividual.Size = New System.Drawing.Size(248, 21)
        Me.tbTagIndividual.TabIndex = 2
        '
        'optStickyPDFAllSingle
        '
        Me.optStickyPDFAllSingle.AutoSize = True
        Me.optStickyPDFAllSingle.Location = New System.Drawing.Point(3, 98)
        Me.optStickyPDFAllSingle.Name = "optStickyPDFAllSingle"
        Me.optStickyPDFAllSingle.Size = New System.Drawing.Size(274, 17)
        Me.optStickyPDFAllSingle.TabIndex = 2
        Me.optStickyPDFAllSingle.TabStop = True
        Me.optStickyPDFAllSingle.Text = "Merge attachments && email to a single PDF && embed"
        Me.optStickyPDFAllSingle.UseVisualStyleBackColor = True
        '
        'optStickyPDFAttachmentsSingle
        '
        Me.optStickyPDFAttachmentsSingle.AutoSize = True
        Me.optStickyPDFAttachmentsSingle.Location = New System.Drawing.Point(3, 49)
        Me.optStickyPDFAttachmentsSingle.Name = "optStickyPDFAttachmentsSingle"
        Me.optStickyPDFAttachmentsSingle.Size = New System.Drawing.Size(250, 17)
        Me.optStickyPDFAttachmentsSingle.TabIndex = 1
        Me.optStickyPDFAttachmentsSingle.TabStop = True
        Me.optStickyPDFAttachmentsSingle.Text = "Merge all attachments to a single PDF && embed"
        Me.optStickyPDFAttachmentsSingle.UseVisualStyleBackColor = True
        '
        'optStickyPDFIndividual
        '
        Me.optStickyPDFIndividual.AutoSize = True
        Me.optStickyPDFIndividual.Location = New System.Drawing.Point(3, 3)
        Me.optStickyPDFIndividual.Name = "optStickyPDFIndividual"
        Me.optStickyPDFIndividual.Size = New System.Drawing.Size(274, 17)
        Me.optStickyPDFIndividual.TabIndex = 0
        Me.optStickyPDFIndividual.TabStop = True
        Me.optStickyPDFIndividual.Text = "Convert each attachment to separate PDF && embed"
        Me.optStickyPDFIndividual.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(18, 338)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(602, 58)
        Me.Label36.TabIndex = 15
        Me.Label36.Text = resources.GetString("Label36.Text")
        '
        'tpNaming
        '
        Me.tpNaming.Controls.Add(Me.cboDateFormat)
        Me.tpNaming.Controls.Add(Me.lblDateFormatToUse)
        Me.tpNaming.Controls.Add(Me.cboAppointment3)
        Me.tpNaming.Controls.Add(Me.cboSeparatorAppointment2)
        Me.tpNaming.Controls.Add(Me.cboAppointment2)
        Me.tpNaming.Controls.Add(Me.cboSeparatorAppointment)
        Me.tpNaming.Controls.Add(Me.cboAppointment1)
        Me.tpNaming.Controls.Add(Me.cboMail3)
        Me.tpNaming.Controls.Add(Me.cboSeparatorMail2)
        Me.tpNaming.Controls.Add(Me.cboMail2)
        Me.tpNaming.Controls.Add(Me.cboSeparatorMail)
        Me.tpNaming.Controls.Add(Me.cboMail1)
        Me.tpNaming.Controls.Add(Me.lblTask3)
        Me.tpNaming.Controls.Add(Me.lblSepTask2)
        Me.tpNaming.Controls.Add(Me.cboTask3)
        Me.tpNaming.Controls.Add(Me.cboSeparatorTask2)
        Me.tpNaming.Controls.Add(Me.lblTask2)
        Me.tpNaming.Controls.Add(Me.lblSepTask1)
        Me.tpNaming.Controls.Add(Me.lblTask1)
        Me.tpNaming.Controls.Add(Me.cboTask2)
        Me.tpNaming.Controls.Add(Me.cboSeparatorTask)
        Me.tpNaming.Controls.Add(Me.cboTask1)
        Me.tpNaming.Controls.Add(Me.lblForOutlookTaskItem)
        Me.tpNaming.Controls.Add(Me.lblAppointment3)
        Me.tpNaming.Controls.Add(Me.lblSepAppointment2)
        Me.tpNaming.Controls.Add(Me.lblAppointment2)
        Me.tpNaming.Controls.Add(Me.lblSepAppointment1)
        Me.tpNaming.Controls.Add(Me.lblAppointment1)
        Me.tpNaming.Controls.Add(Me.lblForOutlookAppointmentItem)
        Me.tpNaming.Controls.Add(Me.lblMail3)
        Me.tpNaming.Controls.Add(Me.lblSepMail2)
        Me.tpNaming.Controls.Add(Me.lblMail2)
        Me.tpNaming.Controls.Add(Me.lblSepMail1)
        Me.tpNaming.Controls.Add(Me.lblMail1)
        Me.tpNaming.Controls.Add(Me.lblForOutlookMailItem)
        Me.tpNaming.Location = New System.Drawing.Point(4, 22)
        Me.tpNaming.Name = "tpNaming"
        Me.tpNaming.Size = New System.Drawing.Size(626, 399)
        Me.tpNaming.TabIndex = 2
        Me.tpNaming.Text = "File Naming"
        Me.tpNaming.UseVisualStyleBackColor = True
        '
        'cboDateFormat
        '
        Me.cboDateFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDateFormat.FormattingEnabled = True
        Me.cboDateFormat.Location = New System.Drawing.Point(194, 309)
        Me.cboDateFormat.Name = "cboDateFormat"
        Me.cboDateFormat.Size = New System.Drawing.Size(287, 21)
        Me.cboDateFormat.TabIndex = 15
        '
        'lblDateFormatToUse
        '
        Me.lblDateFormatToUse.AutoSize = True
        Me.lblDateFormatToUse.Location = New System.Drawing.Point(11, 312)
        Me.lblDateFormatToUse.Name = "lblDateFormatToUse"
        Me.lblDateFormatToUse.Size = New System.Drawing.Size(167, 13)
        Me.lblDateFormatToUse.TabIndex = 47
        Me.lblDateFormatToUse.Text = "Date Format to use on output file"
        '
        'cboAppointment3
        '
        Me.cboAppointment3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppointment3.FormattingEnabled = True
        Me.cboAppointment3.Location = New System.Drawing.Point(487, 137)
        Me.cboAppointment3.Name = "cboAppointment3"
        Me.cboAppointment3.Size = New System.Drawing.Size(127, 21)
        Me.cboAppointment3.TabIndex = 9
        '
        'cboSeparatorAppointment2
        '
        Me.cboSeparatorAppointment2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorAppointment2.FormattingEnabled = True
        Me.cboSeparatorAppointment2.Location = New System.Drawing.Point(381, 137)
        Me.cboSeparatorAppointment2.Name = "cboSeparatorAppointment2"
        Me.cboSeparatorAppointment2.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorAppointment2.TabIndex = 8
        '
        'cboAppointment2
        '
        Me.cboAppointment2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppointment2.FormattingEnabled = True
        Me.cboAppointment2.Location = New System.Drawing.Point(249, 137)
        Me.cboAppointment2.Name = "cboAppointment2"
        Me.cboAppointment2.Size = New System.Drawing.Size(126, 21)
        Me.cboAppointment2.TabIndex = 7
        '
        'cboSeparatorAppointment
        '
        Me.cboSeparatorAppointment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorAppointment.FormattingEnabled = True
        Me.cboSeparatorAppointment.Location = New System.Drawing.Point(146, 137)
        Me.cboSeparatorAppointment.Name = "cboSeparatorAppointment"
        Me.cboSeparatorAppointment.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorAppointment.TabIndex = 6
        '
        'cboAppointment1
        '
        Me.cboAppointment1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAppointment1.FormattingEnabled = True
        Me.cboAppointment1.Location = New System.Drawing.Point(14, 137)
        Me.cboAppointment1.Name = "cboAppointment1"
        Me.cboAppointment1.Size = New System.Drawing.Size(126, 21)
        Me.cboAppointment1.TabIndex = 5
        '
        'cboMail3
        '
        Me.cboMail3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail3.FormattingEnabled = True
        Me.cboMail3.Location = New System.Drawing.Point(487, 56)
        Me.cboMail3.Name = "cboMail3"
        Me.cboMail3.Size = New System.Drawing.Size(126, 21)
        Me.cboMail3.TabIndex = 4
        '
        'cboSeparatorMail2
        '
        Me.cboSeparatorMail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorMail2.FormattingEnabled = True
        Me.cboSeparatorMail2.Location = New System.Drawing.Point(381, 56)
        Me.cboSeparatorMail2.Name = "cboSeparatorMail2"
        Me.cboSeparatorMail2.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorMail2.TabIndex = 3
        '
        'cboMail2
        '
        Me.cboMail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail2.FormattingEnabled = True
        Me.cboMail2.Location = New System.Drawing.Point(249, 56)
        Me.cboMail2.Name = "cboMail2"
        Me.cboMail2.Size = New System.Drawing.Size(126, 21)
        Me.cboMail2.TabIndex = 2
        '
        'cboSeparatorMail
        '
        Me.cboSeparatorMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorMail.FormattingEnabled = True
        Me.cboSeparatorMail.Location = New System.Drawing.Point(146, 56)
        Me.cboSeparatorMail.Name = "cboSeparatorMail"
        Me.cboSeparatorMail.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorMail.TabIndex = 1
        '
        'cboMail1
        '
        Me.cboMail1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail1.FormattingEnabled = True
        Me.cboMail1.Location = New System.Drawing.Point(14, 56)
        Me.cboMail1.Name = "cboMail1"
        Me.cboMail1.Size = New System.Drawing.Size(126, 21)
        Me.cboMail1.TabIndex = 0
        '
        'lblTask3
        '
        Me.lblTask3.AutoSize = True
        Me.lblTask3.Location = New System.Drawing.Point(484, 200)
        Me.lblTask3.Name = "lblTask3"
        Me.lblTask3.Size = New System.Drawing.Size(107, 13)
        Me.lblTask3.TabIndex = 46
        Me.lblTask3.Text = "3rd part of the name"
        '
        'lblSepTask2
        '
        Me.lblSepTask2.AutoSize = True
        Me.lblSepTask2.Location = New System.Drawing.Point(378, 200)
        Me.lblSepTask2.Name = "lblSepTask2"
        Me.lblSepTask2.Size = New System.Drawing.Size(55, 13)
        Me.lblSepTask2.TabIndex = 45
        Me.lblSepTask2.Text = "Separator"
        '
        'cboTask3
        '
        Me.cboTask3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTask3.FormattingEnabled = True
        Me.cboTask3.Location = New System.Drawing.Point(487, 220)
        Me.cboTask3.Name = "cboTask3"
        Me.cboTask3.Size = New System.Drawing.Size(127, 21)
        Me.cboTask3.TabIndex = 14
        '
        'cboSeparatorTask2
        '
        Me.cboSeparatorTask2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorTask2.FormattingEnabled = True
        Me.cboSeparatorTask2.Location = New System.Drawing.Point(381, 220)
        Me.cboSeparatorTask2.Name = "cboSeparatorTask2"
        Me.cboSeparatorTask2.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorTask2.TabIndex = 13
        '
        'lblTask2
        '
        Me.lblTask2.AutoSize = True
        Me.lblTask2.Location = New System.Drawing.Point(246, 200)
        Me.lblTask2.Name = "lblTask2"
        Me.lblTask2.Size = New System.Drawing.Size(109, 13)
        Me.lblTask2.TabIndex = 42
        Me.lblTask2.Text = "2nd part of the name"
        '
        'lblSepTask1
        '
        Me.lblSepTask1.AutoSize = True
        Me.lblSepTask1.Location = New System.Drawing.Point(143, 200)
        Me.lblSepTask1.Name = "lblSepTask1"
        Me.lblSepTask1.Size = New System.Drawing.Size(55, 13)
        Me.lblSepTask1.TabIndex = 41
        Me.lblSepTask1.Text = "Separator"
        '
        'lblTask1
        '
        Me.lblTask1.AutoSize = True
        Me.lblTask1.Location = New System.Drawing.Point(11, 200)
        Me.lblTask1.Name = "lblTask1"
        Me.lblTask1.Size = New System.Drawing.Size(106, 13)
        Me.lblTask1.TabIndex = 40
        Me.lblTask1.Text = "1st part of the name"
        '
        'cboTask2
        '
        Me.cboTask2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTask2.FormattingEnabled = True
        Me.cboTask2.Location = New System.Drawing.Point(249, 220)
        Me.cboTask2.Name = "cboTask2"
        Me.cboTask2.Size = New System.Drawing.Size(126, 21)
        Me.cboTask2.TabIndex = 12
        '
        'cboSeparatorTask
        '
        Me.cboSeparatorTask.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorTask.FormattingEnabled = True
        Me.cboSeparatorTask.Location = New System.Drawing.Point(146, 220)
        Me.cboSeparatorTask.Name = "cboSeparatorTask"
        Me.cboSeparatorTask.Size = New System.Drawing.Size(100, 21)
        Me.cboSeparatorTask.TabIndex = 11
        '
        'cboTask1
        '
        Me.cboTask1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTask1.FormattingEnabled = True
        Me.cboTask1.Location = New System.Drawing.Point(14, 220)
        Me.cboTask1.Name = "cboTask1"
        Me.cboTask1.Size = New System.Drawing.Size(126, 21)
        Me.cboTask1.TabIndex = 10
        '
        'lblForOutlookTaskItem
        '
        Me.lblForOutlookTaskItem.AutoSize = True
        Me.lblForOutlookTaskItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForOutlookTaskItem.Location = New System.Drawing.Point(11, 182)
        Me.lblForOutlookTaskItem.Name = "lblForOutlookTaskItem"
        Me.lblForOutlookTaskItem.Size = New System.Drawing.Size(133, 13)
        Me.lblForOutlookTaskItem.TabIndex = 36
        Me.lblForOutlookTaskItem.Text = "For Outlook Task Item"
        '
        'lblAppointment3
        '
        Me.lblAppointment3.AutoSize = True
        Me.lblAppointment3.Location = New System.Drawing.Point(484, 115)
        Me.lblAppointment3.Name = "lblAppointment3"
        Me.lblAppointment3.Size = New System.Drawing.Size(107, 13)
        Me.lblAppointment3.TabIndex = 35
        Me.lblAppointment3.Text = "3rd part of the name"
        '
        'lblSepAppointment2
        '
        Me.lblSepAppointment2.AutoSize = True
        Me.lblSepAppointment2.Location = New System.Drawing.Point(378, 115)
        Me.lblSepAppointment2.Name = "lblSepAppointment2"
        Me.lblSepAppointment2.Size = New System.Drawing.Size(55, 13)
        Me.lblSepAppointment2.TabIndex = 34
        Me.lblSepAppointment2.Text = "Separator"
        '
        'lblAppointment2
        '
        Me.lblAppointment2.AutoSize = True
        Me.lblAppointment2.Location = New System.Drawing.Point(246, 115)
        Me.lblAppointment2.Name = "lblAppointment2"
        Me.lblAppointment2.Size = New System.Drawing.Size(109, 13)
        Me.lblAppointment2.TabIndex = 31
        Me.lblAppointment2.Text = "2nd part of the name"
        '
        'lblSepAppointment1
        '
        Me.lblSepAppointment1.AutoSize = True
        Me.lblSepAppointment1.Location = New System.Drawing.Point(143, 115)
        Me.lblSepAppointment1.Name = "lblSepAppointment1"
        Me.lblSepAppointment1.Size = New System.Drawing.Size(55, 13)
        Me.lblSepAppointment1.TabIndex = 30
        Me.lblSepAppointment1.Text = "Separator"
        '
        'lblAppointment1
        '
        Me.lblAppointment1.AutoSize = True
        Me.lblAppointment1.Location = New System.Drawing.Point(11, 115)
        Me.lblAppointment1.Name = "lblAppointment1"
        Me.lblAppointment1.Size = New System.Drawing.Size(106, 13)
        Me.lblAppointment1.TabIndex = 29
        Me.lblAppointment1.Text = "1st part of the name"
        '
        'lblForOutlookAppointmentItem
        '
        Me.lblForOutlookAppointmentItem.AutoSize = True
        Me.lblForOutlookAppointmentItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForOutlookAppointmentItem.Location = New System.Drawing.Point(11, 97)
        Me.lblForOutlookAppointmentItem.Name = "lblForOutlookAppointmentItem"
        Me.lblForOutlookAppointmentItem.Size = New System.Drawing.Size(180, 13)
        Me.lblForOutlookAppointmentItem.TabIndex = 25
        Me.lblForOutlookAppointmentItem.Text = "For Outlook Appointment Item"
        '
        'lblMail3
        '
        Me.lblMail3.AutoSize = True
        Me.lblMail3.Location = New System.Drawing.Point(484, 34)
        Me.lblMail3.Name = "lblMail3"
        Me.lblMail3.Size = New System.Drawing.Size(107, 13)
        Me.lblMail3.TabIndex = 24
        Me.lblMail3.Text = "3rd part of the name"
        '
        'lblSepMail2
        '
        Me.lblSepMail2.AutoSize = True
        Me.lblSepMail2.Location = New System.Drawing.Point(378, 34)
        Me.lblSepMail2.Name = "lblSepMail2"
        Me.lblSepMail2.Size = New System.Drawing.Size(55, 13)
        Me.lblSepMail2.TabIndex = 23
        Me.lblSepMail2.Text = "Separator"
        '
        'lblMail2
        '
        Me.lblMail2.AutoSize = True
        Me.lblMail2.Location = New System.Drawing.Point(246, 34)
        Me.lblMail2.Name = "lblMail2"
        Me.lblMail2.Size = New System.Drawing.Size(109, 13)
        Me.lblMail2.TabIndex = 6
        Me.lblMail2.Text = "2nd part of the name"
        '
        'lblSepMail1
        '
        Me.lblSepMail1.AutoSize = True
        Me.lblSepMail1.Location = New System.Drawing.Point(143, 34)
        Me.lblSepMail1.Name = "lblSepMail1"
        Me.lblSepMail1.Size = New System.Drawing.Size(55, 13)
        Me.lblSepMail1.TabIndex = 5
        Me.lblSepMail1.Text = "Separator"
        '
        'lblMail1
        '
        Me.lblMail1.AutoSize = True
        Me.lblMail1.Location = New System.Drawing.Point(11, 34)
        Me.lblMail1.Name = "lblMail1"
        Me.lblMail1.Size = New System.Drawing.Size(106, 13)
        Me.lblMail1.TabIndex = 4
        Me.lblMail1.Text = "1st part of the name"
        '
        'lblForOutlookMailItem
        '
        Me.lblForOutlookMailItem.AutoSize = True
        Me.lblForOutlookMailItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblForOutlookMailItem.Location = New System.Drawing.Point(11, 16)
        Me.lblForOutlookMailItem.Name = "lblForOutlookMailItem"
        Me.lblForOutlookMailItem.Size = New System.Drawing.Size(129, 13)
        Me.lblForOutlookMailItem.TabIndex = 0
        Me.lblForOutlookMailItem.Text = "For Outlook Mail Item"
        '
        'tpAuto
        '
        Me.tpAuto.Controls.Add(Me.Panel6)
        Me.tpAuto.Controls.Add(Me.lblAutoProcessedItems)
        Me.tpAuto.Location = New System.Drawing.Point(4, 22)
        Me.tpAuto.Name = "tpAuto"
        Me.tpAuto.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAuto.Size = New System.Drawing.Size(626, 399)
        Me.tpAuto.TabIndex = 4
        Me.tpAuto.Text = "Automation"
        Me.tpAuto.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.optAutoMarked)
        Me.Panel6.Controls.Add(Me.optAutoCompleted)
        Me.Panel6.Controls.Add(Me.optAutoNone)
        Me.Panel6.Location = New System.Drawing.Point(35, 30)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(573, 137)
        Me.Panel6.TabIndex = 13
        '
        'optAutoMarked
        '
        Me.optAutoMarked.AutoSize = True
        Me.optAutoMarked.Location = New System.Drawing.Point(3, 49)
        Me.optAutoMarked.Name = "optAutoMarked"
        Me.optAutoMarked.Size = New System.Drawing.Size(60, 17)
        Me.optAutoMarked.TabIndex = 2
        Me.optAutoMarked.TabStop = True
        Me.optAutoMarked.Text = "Marked"
        Me.optAutoMarked.UseVisualStyleBackColor = True
        '
        'optAutoCompleted
        '
        Me.optAutoCompleted.AutoSize = True
        Me.optAutoCompleted.Location = New System.Drawing.Point(3, 26)
        Me.optAutoCompleted.Name = "optAutoCompleted"
        Me.optAutoCompleted.Size = New System.Drawing.Size(76, 17)
        Me.optAutoCompleted.TabIndex = 1
        Me.optAutoCompleted.TabStop = True
        Me.optAutoCompleted.Text = "Completed"
        Me.optAutoCompleted.UseVisualStyleBackColor = True
        '
        'optAutoNone
        '
        Me.optAutoNone.AutoSize = True
        Me.optAutoNone.Location = New System.Drawing.Point(3, 3)
        Me.optAutoNone.Name = "optAutoNone"
        Me.optAutoNone.Size = New System.Drawing.Size(50, 17)
        Me.optAutoNone.TabIndex = 0
        Me.optAutoNone.TabStop = True
        Me.optAutoNone.Text = "None"
        Me.optAutoNone.UseVisualStyleBackColor = True
        '
        'lblAutoProcessedItems
        '
        Me.lblAutoProcessedItems.AutoSize = True
        Me.lblAutoProcessedItems.Location = New System.Drawing.Point(6, 14)
        Me.lblAutoProcessedItems.Name = "lblAutoProcessedItems"
        Me.lblAutoProcessedItems.Size = New System.Drawing.Size(206, 13)
        Me.lblAutoProcessedItems.TabIndex = 12
        Me.lblAutoProcessedItems.Text = "Flag the auto-processed Outlook items as"
        '
        'tpUI
        '
        Me.tpUI.Controls.Add(Me.gbUIPlacementDesc)
        Me.tpUI.Location = New System.Drawing.Point(4, 22)
        Me.tpUI.Name = "tpUI"
        Me.tpUI.Padding = New System.Windows.Forms.Padding(3)
        Me.tpUI.Size = New System.Drawing.Size(626, 399)
        Me.tpUI.TabIndex = 5
        Me.tpUI.Text = "User Interface"
        Me.tpUI.UseVisualStyleBackColor = True
        '
        'gbUIPlacementDesc
        '
        Me.gbUIPlacementDesc.Controls.Add(Me.cboLangs)
        Me.gbUIPlacementDesc.Controls.Add(Me.lblSelectLang)
        Me.gbUIPlacementDesc.Controls.Add(Me.lblDisableToolbarsIn)
        Me.gbUIPlacementDesc.Controls.Add(Me.Panel7)
        Me.gbUIPlacementDesc.Controls.Add(Me.chkDedicatedRibbonTabInspector)
        Me.gbUIPlacementDesc.Controls.Add(Me.lblExplorerWindow)
        Me.gbUIPlacementDesc.Controls.Add(Me.Panel5)
        Me.gbUIPlacementDesc.Controls.Add(Me.lblnspectorWindow)
        Me.gbUIPlacementDesc.Controls.Add(Me.Panel4)
        Me.gbUIPlacementDesc.Controls.Add(Me.lblRibbonRestartRequired)
        Me.gbUIPlacementDesc.Controls.Add(Me.chkDedicatedRibbonTabExplorer)
        Me.gbUIPlacementDesc.Location = New System.Drawing.Point(6, 6)
        Me.gbUIPlacementDesc.Name = "gbUIPlacementDesc"
        Me.gbUIPlacementDesc.Size = New System.Drawing.Size(614, 394)
        Me.gbUIPlacementDesc.TabIndex = 10
        Me.gbUIPlacementDesc.TabStop = False
        Me.gbUIPlacementDesc.Text = "Ribbon placement for Email to PDF for Outlook"
        '
        'cboLangs
        '
        Me.cboLangs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLangs.FormattingEnabled = True
        Me.cboLangs.Location = New System.Drawing.Point(19, 266)
        Me.cboLangs.Name = "cboLangs"
        Me.cboLangs.Size = New System.Drawing.Size(239, 21)
        Me.cboLangs.TabIndex = 4
        '
        'lblSelectLang
        '
        Me.lblSelectLang.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectLang.Location = New System.Drawing.Point(16, 245)
        Me.lblSelectLang.Name = "lblSelectLang"
        Me.lblSelectLang.Size = New System.Drawing.Size(582, 18)
        Me.lblSelectLang.TabIndex = 36
        Me.lblSelectLang.Text = "Select a Language"
        Me.lblSelectLang.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDisableToolbarsIn
        '
        Me.lblDisableToolbarsIn.AutoSize = True
        Me.lblDisableToolbarsIn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisableToolbarsIn.Location = New System.Drawing.Point(20, 175)
        Me.lblDisableToolbarsIn.Name = "lblDisableToolbarsIn"
        Me.lblDisableToolbarsIn.Size = New System.Drawing.Size(114, 13)
        Me.lblDisableToolbarsIn.TabIndex = 19
        Me.lblDisableToolbarsIn.Text = "Disable toolbars in "
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.chkTask)
        Me.Panel7.Controls.Add(Me.chkAppointment)
        Me.Panel7.Location = New System.Drawing.Point(20, 191)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(578, 24)
        Me.Panel7.TabIndex = 3
        '
        'chkTask
        '
        Me.chkTask.AutoSize = True
        Me.chkTask.Location = New System.Drawing.Point(202, 4)
        Me.chkTask.Name = "chkTask"
        Me.chkTask.Size = New System.Drawing.Size(48, 17)
        Me.chkTask.TabIndex = 1
        Me.chkTask.Text = "Task"
        Me.chkTask.UseVisualStyleBackColor = True
        '
        'chkAppointment
        '
        Me.chkAppointment.AutoSize = True
        Me.chkAppointment.Location = New System.Drawing.Point(11, 4)
        Me.chkAppointment.Name = "chkAppointment"
        Me.chkAppointment.Size = New System.Drawing.Size(87, 17)
        Me.chkAppointment.TabIndex = 0
        Me.chkAppointment.Text = "Appointment"
        Me.chkAppointment.UseVisualStyleBackColor = True
        '
        'chkDedicatedRibbonTabInspector
        '
        Me.chkDedicatedRibbonTabInspector.AutoSize = True
        Me.chkDedicatedRibbonTabInspector.Location = New System.Drawing.Point(25, 138)
        Me.chkDedicatedRibbonTabInspector.Name = "chkDedicatedRibbonTabInspector"
        Me.chkDedicatedRibbonTabInspector.Size = New System.Drawing.Size(225, 17)
        Me.chkDedicatedRibbonTabInspector.TabIndex = 17
        Me.chkDedicatedRibbonTabInspector.Text = "Use a dedicated tab on Inspector window"
        Me.chkDedicatedRibbonTabInspector.UseVisualStyleBackColor = True
        '
        'lblExplorerWindow
        '
        Me.lblExplorerWindow.AutoSize = True
        Me.lblExplorerWindow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExplorerWindow.Location = New System.Drawing.Point(20, 17)
        Me.lblExplorerWindow.Name = "lblExplorerWindow"
        Me.lblExplorerWindow.Size = New System.Drawing.Size(114, 13)
        Me.lblExplorerWindow.TabIndex = 11
        Me.lblExplorerWindow.Text = "In Explorer window"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.optExplorerRibbonLast)
        Me.Panel5.Controls.Add(Me.optExplorerRibbonFirst)
        Me.Panel5.Location = New System.Drawing.Point(20, 30)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(578, 24)
        Me.Panel5.TabIndex = 1
        '
        'optExplorerRibbonLast
        '
        Me.optExplorerRibbonLast.AutoSize = True
        Me.optExplorerRibbonLast.Location = New System.Drawing.Point(202, 3)
        Me.optExplorerRibbonLast.Name = "optExplorerRibbonLast"
        Me.optExplorerRibbonLast.Size = New System.Drawing.Size(97, 17)
        Me.optExplorerRibbonLast.TabIndex = 1
        Me.optExplorerRibbonLast.TabStop = True
        Me.optExplorerRibbonLast.Text = "Last Placement"
        Me.optExplorerRibbonLast.UseVisualStyleBackColor = True
        '
        'optExplorerRibbonFirst
        '
        Me.optExplorerRibbonFirst.AutoSize = True
        Me.optExplorerRibbonFirst.Location = New System.Drawing.Point(11, 3)
        Me.optExplorerRibbonFirst.Name = "optExplorerRibbonFirst"
        Me.optExplorerRibbonFirst.Size = New System.Drawing.Size(98, 17)
        Me.optExplorerRibbonFirst.TabIndex = 0
        Me.optExplorerRibbonFirst.TabStop = True
        Me.optExplorerRibbonFirst.Text = "First Placement"
        Me.optExplorerRibbonFirst.UseVisualStyleBackColor = True
        '
        'lblnspectorWindow
        '
        Me.lblnspectorWindow.AutoSize = True
        Me.lblnspectorWindow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnspectorWindow.Location = New System.Drawing.Point(22, 88)
        Me.lblnspectorWindow.Name = "lblnspectorWindow"
        Me.lblnspectorWindow.Size = New System.Drawing.Size(124, 13)
        Me.lblnspectorWindow.TabIndex = 9
        Me.lblnspectorWindow.Text = "In Inspector Window"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.optInspectorRibbonLast)
        Me.Panel4.Controls.Add(Me.optInspectorRibbonFirst)
        Me.Panel4.Location = New System.Drawing.Point(22, 107)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(576, 25)
        Me.Panel4.TabIndex = 2
        '
        'optInspectorRibbonLast
        '
        Me.optInspectorRibbonLast.AutoSize = True
        Me.optInspectorRibbonLast.Location = New System.Drawing.Point(200, 3)
        Me.optInspectorRibbonLast.Name = "optInspectorRibbonLast"
        Me.optInspectorRibbonLast.Size = New System.Drawing.Size(97, 17)
        Me.optInspectorRibbonLast.TabIndex = 1
        Me.optInspectorRibbonLast.TabStop = True
        Me.optInspectorRibbonLast.Text = "Last Placement"
        Me.optInspectorRibbonLast.UseVisualStyleBackColor = True
        '
        'optInspectorRibbonFirst
        '
        Me.optInspectorRibbonFirst.AutoSize = True
        Me.optInspectorRibbonFirst.Location = New System.Drawing.Point(11, 3)
        Me.optInspectorRibbonFirst.Name = "optInspectorRibbonFirst"
        Me.optInspectorRibbonFirst.Size = New System.Drawing.Size(98, 17)
        Me.optInspectorRibbonFirst.TabIndex = 0
        Me.optInspectorRibbonFirst.TabStop = True
        Me.optInspectorRibbonFirst.Text = "First Placement"
        Me.optInspectorRibbonFirst.UseVisualStyleBackColor = True
        '
        'lblRibbonRestartRequired
        '
        Me.lblRibbonRestartRequired.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRibbonRestartRequired.Location = New System.Drawing.Point(16, 298)
        Me.lblRibbonRestartRequired.Name = "lblRibbonRestartRequired"
        Me.lblRibbonRestartRequired.Size = New System.Drawing.Size(582, 63)
        Me.lblRibbonRestartRequired.TabIndex = 5
        Me.lblRibbonRestartRequired.Text = "Please note that changes in these ribbon settings would be applied only after Out" & _
    "look restart"
        Me.lblRibbonRestartRequired.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDedicatedRibbonTabExplorer
        '
        Me.chkDedicatedRibbonTabExplorer.AutoSize = True
        Me.chkDedicatedRibbonTabExplorer.Location = New System.Drawing.Point(25, 60)
        Me.chkDedicatedRibbonTabExplorer.Name = "chkDedicatedRibbonTabExplorer"
        Me.chkDedicatedRibbonTabExplorer.Size = New System.Drawing.Size(219, 17)
        Me.chkDedicatedRibbonTabExplorer.TabIndex = 13
        Me.chkDedicatedRibbonTabExplorer.Text = "Use a dedicated tab on Explorer window"
        Me.chkDedicatedRibbonTabExplorer.UseVisualStyleBackColor = True
        '
        'tpOthers
        '
        Me.tpOthers.Controls.Add(Me.gbAttachmentsOutput)
        Me.tpOthers.Controls.Add(Me.gbPageSetup)
        Me.tpOthers.Controls.Add(Me.gbAppendExistingPDF)
        Me.tpOthers.Controls.Add(Me.gbPDFOptimization)
        Me.tpOthers.Location = New System.Drawing.Point(4, 22)
        Me.tpOthers.Name = "tpOthers"
        Me.tpOthers.Size = New System.Drawing.Size(626, 399)
        Me.tpOthers.TabIndex = 3
        Me.tpOthers.Text = "Others"
        Me.tpOthers.UseVisualStyleBackColor = True
        '
        'gbAttachmentsOutput
        '
        Me.gbAttachmentsOutput.Controls.Add(Me.chkExcludeAutoDocuments)
        Me.gbAttachmentsOutput.Controls.Add(Me.chkExcludeHiddenAttachments)
        Me.gbAttachmentsOutput.Controls.Add(Me.chkOverwriteFiles)
        Me.gbAttachmentsOutput.Controls.Add(Me.chkExcludeInlineImages)
        Me.gbAttachmentsOutput.Controls.Add(Me.chkOutputAttachments)
        Me.gbAttachmentsOutput.Location = New System.Drawing.Point(11, 121)
        Me.gbAttachmentsOutput.Name = "gbAttachmentsOutput"
        Me.gbAttachmentsOutput.Size = New System.Drawing.Size(602, 112)
        Me.gbAttachmentsOutput.TabIndex = 2
        Me.gbAttachmentsOutput.TabStop = False
        Me.gbAttachmentsOutput.Text = "Raw Attachments Output"
        '
        'chkExcludeAutoDocuments
        '
        Me.chkExcludeAutoDocuments.AutoSize = True
        Me.chkExcludeAutoDocuments.Location = New System.Drawing.Point(31, 87)
        Me.chkExcludeAutoDocuments.Name = "chkExcludeAutoDocuments"
        Me.chkExcludeAutoDocuments.Size = New System.Drawing.Size(233, 17)
        Me.chkExcludeAutoDocuments.TabIndex = 4
        Me.chkExcludeAutoDocuments.Text = "Exclude attachments output on automation"
        Me.chkExcludeAutoDocuments.UseVisualStyleBackColor = True
        '
        'chkExcludeHiddenAttachments
        '
        Me.chkExcludeHiddenAttachments.AutoSize = True
        Me.chkExcludeHiddenAttachments.Location = New System.Drawing.Point(31, 52)
        Me.chkExcludeHiddenAttachments.Name = "chkExcludeHiddenAttachments"
        Me.chkExcludeHiddenAttachments.Size = New System.Drawing.Size(161, 17)
        Me.chkExcludeHiddenAttachments.TabIndex = 2
        Me.chkExcludeHiddenAttachments.Text = "Exclude hidden attachments"
        Me.chkExcludeHiddenAttachments.UseVisualStyleBackColor = True
        '
        'chkOverwriteFiles
        '
        Me.chkOverwriteFiles.AutoSize = True
        Me.chkOverwriteFiles.Location = New System.Drawing.Point(31, 70)
        Me.chkOverwriteFiles.Name = "chkOverwriteFiles"
        Me.chkOverwriteFiles.Size = New System.Drawing.Size(232, 17)
        Me.chkOverwriteFiles.TabIndex = 3
        Me.chkOverwriteFiles.Text = "Overwrite existing attachment files (if any)"
        Me.chkOverwriteFiles.UseVisualStyleBackColor = True
        '
        'chkExcludeInlineImages
        '
        Me.chkExcludeInlineImages.AutoSize = True
        Me.chkExcludeInlineImages.Location = New System.Drawing.Point(31, 35)
        Me.chkExcludeInlineImages.Name = "chkExcludeInlineImages"
        Me.chkExcludeInlineImages.Size = New System.Drawing.Size(126, 17)
        Me.chkExcludeInlineImages.TabIndex = 1
        Me.chkExcludeInlineImages.Text = "Exclude inline images"
        Me.chkExcludeInlineImages.UseVisualStyleBackColor = True
        '
        'chkOutputAttachments
        '
        Me.chkOutputAttachments.AutoSize = True
        Me.chkOutputAttachments.Location = New System.Drawing.Point(11, 16)
        Me.chkOutputAttachments.Name = "chkOutputAttachments"
        Me.chkOutputAttachments.Size = New System.Drawing.Size(193, 17)
        Me.chkOutputAttachments.TabIndex = 0
        Me.chkOutputAttachments.Text = "Output attachments to a subfolder"
        Me.chkOutputAttachments.UseVisualStyleBackColor = True
        '
        'gbPageSetup
        '
        Me.gbPageSetup.Controls.Add(Me.lblOrientation)
        Me.gbPageSetup.Controls.Add(Me.optOrientationLandscape)
        Me.gbPageSetup.Controls.Add(Me.optOrientationPortrait)
        Me.gbPageSetup.Controls.Add(Me.cboPaperSize)
        Me.gbPageSetup.Controls.Add(Me.lblPaperSize)
        Me.gbPageSetup.Location = New System.Drawing.Point(11, 239)
        Me.gbPageSetup.Name = "gbPageSetup"
        Me.gbPageSetup.Size = New System.Drawing.Size(602, 157)
        Me.gbPageSetup.TabIndex = 3
        Me.gbPageSetup.TabStop = False
        Me.gbPageSetup.Text = "Page Setup"
        '
        'lblOrientation
        '
        Me.lblOrientation.AutoSize = True
        Me.lblOrientation.Location = New System.Drawing.Point(9, 82)
        Me.lblOrientation.Name = "lblOrientation"
        Me.lblOrientation.Size = New System.Drawing.Size(61, 13)
        Me.lblOrientation.TabIndex = 8
        Me.lblOrientation.Text = "Orientation"
        '
        'optOrientationLandscape
        '
        Me.optOrientationLandscape.AutoSize = True
        Me.optOrientationLandscape.Location = New System.Drawing.Point(29, 123)
        Me.optOrientationLandscape.Name = "optOrientationLandscape"
        Me.optOrientationLandscape.Size = New System.Drawing.Size(76, 17)
        Me.optOrientationLandscape.TabIndex = 9
        Me.optOrientationLandscape.TabStop = True
        Me.optOrientationLandscape.Text = "Landscape"
        Me.optOrientationLandscape.UseVisualStyleBackColor = True
        '
        'optOrientationPortrait
        '
        Me.optOrientationPortrait.AutoSize = True
        Me.optOrientationPortrait.Location = New System.Drawing.Point(29, 100)
        Me.optOrientationPortrait.Name = "optOrientationPortrait"
        Me.optOrientationPortrait.Size = New System.Drawing.Size(61, 17)
        Me.optOrientationPortrait.TabIndex = 8
        Me.optOrientationPortrait.TabStop = True
        Me.optOrientationPortrait.Text = "Portrait"
        Me.optOrientationPortrait.UseVisualStyleBackColor = True
        '
        'cboPaperSize
        '
        Me.cboPaperSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaperSize.FormattingEnabled = True
        Me.cboPaperSize.Location = New System.Drawing.Point(10, 44)
        Me.cboPaperSize.Name = "cboPaperSize"
        Me.cboPaperSize.Size = New System.Drawing.Size(253, 21)
        Me.cboPaperSize.TabIndex = 7
        '
        'lblPaperSize
        '
        Me.lblPaperSize.AutoSize = True
        Me.lblPaperSize.Location = New System.Drawing.Point(11, 28)
        Me.lblPaperSize.Name = "lblPaperSize"
        Me.lblPaperSize.Size = New System.Drawing.Size(57, 13)
        Me.lblPaperSize.TabIndex = 4
        Me.lblPaperSize.Text = "Paper Size"
        '
        'gbAppendExistingPDF
        '
        Me.gbAppendExistingPDF.Controls.Add(Me.OptionAppendNewFile)
        Me.gbAppendExistingPDF.Controls.Add(Me.OptionAppendExisting)
        Me.gbAppendExistingPDF.Location = New System.Drawing.Point(11, 69)
        Me.gbAppendExistingPDF.Name = "gbAppendExistingPDF"
        Me.gbAppendExistingPDF.Size = New System.Drawing.Size(602, 46)
        Me.gbAppendExistingPDF.TabIndex = 1
        Me.gbAppendExistingPDF.TabStop = False
        Me.gbAppendExistingPDF.Text = "When appending to existing PDF"
        '
        'OptionAppendNewFile
        '
        Me.OptionAppendNewFile.AutoSize = True
        Me.OptionAppendNewFile.Location = New System.Drawing.Point(265, 20)
        Me.OptionAppendNewFile.Name = "OptionAppendNewFile"
        Me.OptionAppendNewFile.Size = New System.Drawing.Size(108, 17)
        Me.OptionAppendNewFile.TabIndex = 1
        Me.OptionAppendNewFile.TabStop = True
        Me.OptionAppendNewFile.Text = "Output a new file"
        Me.OptionAppendNewFile.UseVisualStyleBackColor = True
        '
        'OptionAppendExisting
        '
        Me.OptionAppendExisting.AutoSize = True
        Me.OptionAppendExisting.Location = New System.Drawing.Point(14, 20)
        Me.OptionAppendExisting.Name = "OptionAppendExisting"
        Me.OptionAppendExisting.Size = New System.Drawing.Size(153, 17)
        Me.OptionAppendExisting.TabIndex = 0
        Me.OptionAppendExisting.TabStop = True
        Me.OptionAppendExisting.Text = "Output to the existing PDF"
        Me.OptionAppendExisting.UseVisualStyleBackColor = True
        '
        'gbPDFOptimization
        '
        Me.gbPDFOptimization.Controls.Add(Me.lblSmallerSize)
        Me.gbPDFOptimization.Controls.Add(Me.lblLargerSize)
        Me.gbPDFOptimization.Controls.Add(Me.optionPDFOptimizationSize)
        Me.gbPDFOptimization.Controls.Add(Me.optionPDFOptimizationQuality)
        Me.gbPDFOptimization.Location = New System.Drawing.Point(11, 3)
        Me.gbPDFOptimization.Name = "gbPDFOptimization"
        Me.gbPDFOptimization.Size = New System.Drawing.Size(602, 60)
        Me.gbPDFOptimization.TabIndex = 0
        Me.gbPDFOptimization.TabStop = False
        Me.gbPDFOptimization.Text = "PDF Optimization"
        '
        'lblSmallerSize
        '
        Me.lblSmallerSize.AutoSize = True
        Me.lblSmallerSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSmallerSize.Location = New System.Drawing.Point(281, 39)
        Me.lblSmallerSize.Name = "lblSmallerSize"
        Me.lblSmallerSize.Size = New System.Drawing.Size(80, 13)
        Me.lblSmallerSize.TabIndex = 3
        Me.lblSmallerSize.Text = "Smaller file Size"
        '
        'lblLargerSize
        '
        Me.lblLargerSize.AutoSize = True
        Me.lblLargerSize.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLargerSize.Location = New System.Drawing.Point(33, 39)
        Me.lblLargerSize.Name = "lblLargerSize"
        Me.lblLargerSize.Size = New System.Drawing.Size(72, 13)
        Me.lblLargerSize.TabIndex = 2
        Me.lblLargerSize.Text = "Large file size"
        '
        'optionPDFOptimizationSize
        '
        Me.optionPDFOptimizationSize.AutoSize = True
        Me.optionPDFOptimizationSize.Location = New System.Drawing.Point(260, 20)
        Me.optionPDFOptimizationSize.Name = "optionPDFOptimizationSize"
        Me.optionPDFOptimizationSize.Size = New System.Drawing.Size(133, 17)
        Me.optionPDFOptimizationSize.TabIndex = 1
        Me.optionPDFOptimizationSize.TabStop = True
        Me.optionPDFOptimizationSize.Text = "Optimize for Publishing"
        Me.optionPDFOptimizationSize.UseVisualStyleBackColor = True
        '
        'optionPDFOptimizationQuality
        '
        Me.optionPDFOptimizationQuality.AutoSize = True
        Me.optionPDFOptimizationQuality.Location = New System.Drawing.Point(14, 19)
        Me.optionPDFOptimizationQuality.Name = "optionPDFOptimizationQuality"
        Me.optionPDFOptimizationQuality.Size = New System.Drawing.Size(120, 17)
        Me.optionPDFOptimizationQuality.TabIndex = 0
        Me.optionPDFOptimizationQuality.TabStop = True
        Me.optionPDFOptimizationQuality.Text = "Optimize for Quality"
        Me.optionPDFOptimizationQuality.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.Location = New System.Drawing.Point(365, 454)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(132, 32)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(503, 454)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(132, 32)
        Me.cmdExit.TabIndex = 2
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'chkExcludeZIP
        '
        Me.chkExcludeZIP.AutoSize = True
        Me.chkExcludeZIP.Location = New System.Drawing.Point(15, 180)
        Me.chkExcludeZIP.Name = "chkExcludeZIP"
        Me.chkExcludeZIP.Size = New System.Drawing.Size(161, 17)
        Me.chkExcludeZIP.TabIndex = 3
        Me.chkExcludeZIP.Text = "Exclude Compressed Zip File"
        Me.chkExcludeZIP.UseVisualStyleBackColor = True
        '
        'chkExcludeMSG
        '
        Me.chkExcludeMSG.AutoSize = True
        Me.chkExcludeMSG.Location = New System.Drawing.Point(15, 203)
        Me.chkExcludeMSG.Name = "chkExcludeMSG"
        Me.chkExcludeMSG.Size = New System.Drawing.Size(133, 17)
        Me.chkExcludeMSG.TabIndex = 4
        Me.chkExcludeMSG.Text = "Exclude Email MSG File"
        Me.chkExcludeMSG.UseVisualStyleBackColor = True
        '
        'chkExcludeEML
        '
        Me.chkExcludeEML.AutoSize = True
        Me.chkExcludeEML.Location = New System.Drawing.Point(15, 226)
        Me.chkExcludeEML.Name = "chkExcludeEML"
        Me.chkExcludeEML.Size = New System.Drawing.Size(131, 17)
        Me.chkExcludeEML.TabIndex = 5
        Me.chkExcludeEML.Text = "Exclude Email EML File"
        Me.chkExcludeEML.UseVisualStyleBackColor = True
        '
        'chkExcludeEmlEmbed
        '
        Me.chkExcludeEmlEmbed.AutoSize = True
        Me.chkExcludeEmlEmbed.Location = New System.Drawing.Point(16, 248)
        Me.chkExcludeEmlEmbed.Name = "chkExcludeEmlEmbed"
        Me.chkExcludeEmlEmbed.Size = New System.Drawing.Size(131, 17)
        Me.chkExcludeEmlEmbed.TabIndex = 14
        Me.chkExcludeEmlEmbed.Text = "Exclude Email EML File"
        Me.chkExcludeEmlEmbed.UseVisualStyleBackColor = True
        '
        'chkExcludeMsgEmbed
        '
        Me.chkExcludeMsgEmbed.AutoSize = True
        Me.chkExcludeMsgEmbed.Location = New System.Drawing.Point(16, 225)
        Me.chkExcludeMsgEmbed.Name = "chkExcludeMsgEmbed"
        Me.chkExcludeMsgEmbed.Size = New System.Drawing.Size(133, 17)
        Me.chkExcludeMsgEmbed.TabIndex = 13
        Me.chkExcludeMsgEmbed.Text = "Exclude Email MSG File"
        Me.chkExcludeMsgEmbed.UseVisualStyleBackColor = True
        '
        'chkExcludeZipEmbed
        '
        Me.chkExcludeZipEmbed.AutoSize = True
        Me.chkExcludeZipEmbed.Location = New System.Drawing.Point(16, 202)
        Me.chkExcludeZipEmbed.Name = "chkExcludeZipEmbed"
        Me.chkExcludeZipEmbed.Size = New System.Drawing.Size(161, 17)
        Me.chkExcludeZipEmbed.TabIndex = 12
        Me.chkExcludeZipEmbed.Text = "Exclude Compressed Zip File"
        Me.chkExcludeZipEmbed.UseVisualStyleBackColor = True
        '
        'fSettings
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 511)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "fSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Output Settings"
        Me.TabControl1.ResumeLayout(False)
        Me.tpAttachments.ResumeLayout(False)
        Me.tpAttachments.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tpEmbed.ResumeLayout(False)
        Me.tpEmbed.PerformLayout()
        Me.gbEmbedPDFToEmail.ResumeLayout(False)
        Me.gbEmbedPDFToEmail.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.tpNaming.ResumeLayout(False)
        Me.tpNaming.PerformLayout()
        Me.tpAuto.ResumeLayout(False)
        Me.tpAuto.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.tpUI.ResumeLayout(False)
        Me.gbUIPlacementDesc.ResumeLayout(False)
        Me.gbUIPlacementDesc.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.tpOthers.ResumeLayout(False)
        Me.gbAttachmentsOutput.ResumeLayout(False)
        Me.gbAttachmentsOutput.PerformLayout()
        Me.gbPageSetup.ResumeLayout(False)
        Me.gbPageSetup.PerformLayout()
        Me.gbAppendExistingPDF.ResumeLayout(False)
        Me.gbAppendExistingPDF.PerformLayout()
        Me.gbPDFOptimization.ResumeLayout(False)
        Me.gbPDFOptimization.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpAttachments As System.Windows.Forms.TabPage
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optStickyPDFAllSingle As System.Windows.Forms.RadioButton
    Friend WithEvents optStickyPDFAttachmentsSingle As System.Windows.Forms.RadioButton
    Friend WithEvents optStickyPDFIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents lblPDFEmbedInfo As System.Windows.Forms.Label
    Friend WithEvents chkIgnoreStylesInAttachment As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeAttachmentPDFs As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optPDFAllSingle As System.Windows.Forms.RadioButton
    Friend WithEvents optPDFAttachmentsSingle As System.Windows.Forms.RadioButton
    Friend WithEvents optPDFIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents chkOutputSubFolder As System.Windows.Forms.CheckBox
    Friend WithEvents chkExportAttachmentsToPDF As System.Windows.Forms.CheckBox
    Friend WithEvents tpNaming As System.Windows.Forms.TabPage
    Friend WithEvents tpOthers As System.Windows.Forms.TabPage
    Friend WithEvents lblMail2 As System.Windows.Forms.Label
    Friend WithEvents lblSepMail1 As System.Windows.Forms.Label
    Friend WithEvents lblMail1 As System.Windows.Forms.Label
    Friend WithEvents cboMail2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorMail As System.Windows.Forms.ComboBox
    Friend WithEvents cboMail1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblForOutlookMailItem As System.Windows.Forms.Label
    Friend WithEvents gbPageSetup As System.Windows.Forms.GroupBox
    Friend WithEvents lblOrientation As System.Windows.Forms.Label
    Friend WithEvents optOrientationLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents optOrientationPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents cboPaperSize As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaperSize As System.Windows.Forms.Label
    Friend WithEvents gbAppendExistingPDF As System.Windows.Forms.GroupBox
    Friend WithEvents OptionAppendNewFile As System.Windows.Forms.RadioButton
    Friend WithEvents OptionAppendExisting As System.Windows.Forms.RadioButton
    Friend WithEvents gbPDFOptimization As System.Windows.Forms.GroupBox
    Friend WithEvents lblSmallerSize As System.Windows.Forms.Label
    Friend WithEvents lblLargerSize As System.Windows.Forms.Label
    Friend WithEvents optionPDFOptimizationSize As System.Windows.Forms.RadioButton
    Friend WithEvents optionPDFOptimizationQuality As System.Windows.Forms.RadioButton
    Friend WithEvents gbAttachmentsOutput As System.Windows.Forms.GroupBox
    Friend WithEvents chkExcludeAutoDocuments As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeHiddenAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwriteFiles As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeInlineImages As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutputAttachments As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents gbEmbedPDFToEmail As System.Windows.Forms.GroupBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents optFlagMarked As System.Windows.Forms.RadioButton
    Friend WithEvents optFlagCompleted As System.Windows.Forms.RadioButton
    Friend WithEvents optFlagNone As System.Windows.Forms.RadioButton
    Friend WithEvents lblFlagEmailItem As System.Windows.Forms.Label
    Friend WithEvents lblTask3 As System.Windows.Forms.Label
    Friend WithEvents lblSepTask2 As System.Windows.Forms.Label
    Friend WithEvents cboTask3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorTask2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblTask2 As System.Windows.Forms.Label
    Friend WithEvents lblSepTask1 As System.Windows.Forms.Label
    Friend WithEvents lblTask1 As System.Windows.Forms.Label
    Friend WithEvents cboTask2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorTask As System.Windows.Forms.ComboBox
    Friend WithEvents cboTask1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblForOutlookTaskItem As System.Windows.Forms.Label
    Friend WithEvents lblAppointment3 As System.Windows.Forms.Label
    Friend WithEvents lblSepAppointment2 As System.Windows.Forms.Label
    Friend WithEvents cboAppointment3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorAppointment2 As System.Windows.Forms.ComboBox
    Friend WithEvents lblAppointment2 As System.Windows.Forms.Label
    Friend WithEvents lblSepAppointment1 As System.Windows.Forms.Label
    Friend WithEvents lblAppointment1 As System.Windows.Forms.Label
    Friend WithEvents cboAppointment2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorAppointment As System.Windows.Forms.ComboBox
    Friend WithEvents cboAppointment1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblForOutlookAppointmentItem As System.Windows.Forms.Label
    Friend WithEvents lblMail3 As System.Windows.Forms.Label
    Friend WithEvents lblSepMail2 As System.Windows.Forms.Label
    Friend WithEvents cboMail3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorMail2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblRibbonRestartRequired As System.Windows.Forms.Label
    Friend WithEvents chkDedicatedRibbonTabExplorer As System.Windows.Forms.CheckBox
    Friend WithEvents optExplorerRibbonLast As System.Windows.Forms.RadioButton
    Friend WithEvents optExplorerRibbonFirst As System.Windows.Forms.RadioButton
    Friend WithEvents gbUIPlacementDesc As System.Windows.Forms.GroupBox
    Friend WithEvents optInspectorRibbonLast As System.Windows.Forms.RadioButton
    Friend WithEvents optInspectorRibbonFirst As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lblnspectorWindow As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents chkDedicatedRibbonTabInspector As System.Windows.Forms.CheckBox
    Friend WithEvents lblExplorerWindow As System.Windows.Forms.Label
    Friend WithEvents tpAuto As System.Windows.Forms.TabPage
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents optAutoMarked As System.Windows.Forms.RadioButton
    Friend WithEvents optAutoCompleted As System.Windows.Forms.RadioButton
    Friend WithEvents optAutoNone As System.Windows.Forms.RadioButton
    Friend WithEvents lblAutoProcessedItems As System.Windows.Forms.Label
    Friend WithEvents chkEmailAtEnd As System.Windows.Forms.CheckBox
    Friend WithEvents lblDisableToolbarsIn As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents chkTask As System.Windows.Forms.CheckBox
    Friend WithEvents chkAppointment As System.Windows.Forms.CheckBox
    Friend WithEvents cboDateFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblDateFormatToUse As System.Windows.Forms.Label
    Friend WithEvents tpUI As System.Windows.Forms.TabPage
    Friend WithEvents lblOnlyTheseExtensions As System.Windows.Forms.Label
    Friend WithEvents tpEmbed As System.Windows.Forms.TabPage
    Friend WithEvents lblOnlyTheseExtensions2 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cboLangs As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectLang As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents optSuffixIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents tbTagIndividual As System.Windows.Forms.TextBox
    Friend WithEvents lblAppendTag1 As System.Windows.Forms.Label
    Friend WithEvents optPrefixIndividual As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents lblAppendTag3 As System.Windows.Forms.Label
    Friend WithEvents tbTagMergedEmailAttachments As System.Windows.Forms.TextBox
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents lblAppendTag2 As System.Windows.Forms.Label
    Friend WithEvents tbTagMergeAttachments As System.Windows.Forms.TextBox
    Friend WithEvents chkExcludeEML As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMSG As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeZIP As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeEmlEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeMsgEmbed As System.Windows.Forms.CheckBox
    Friend WithEvents chkExcludeZipEmbed As System.Windows.Forms.CheckBox
End Class
