<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAuto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAuto))
        Me.FrameNewFolder = New System.Windows.Forms.GroupBox()
        Me.cmdPickFolder = New System.Windows.Forms.Button()
        Me.frameNew = New System.Windows.Forms.GroupBox()
        Me.cmdAddFolder = New System.Windows.Forms.Button()
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.FramePDFAppend = New System.Windows.Forms.GroupBox()
        Me.chkUseFolderName = New System.Windows.Forms.CheckBox()
        Me.txtPDFFileName = New System.Windows.Forms.TextBox()
        Me.lblSpecifyNameforSinglePDF = New System.Windows.Forms.Label()
        Me.chkSinglePDFFile = New System.Windows.Forms.CheckBox()
        Me.lblDocumentName = New System.Windows.Forms.Label()
        Me.cboMail1 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorMail = New System.Windows.Forms.ComboBox()
        Me.cboMail2 = New System.Windows.Forms.ComboBox()
        Me.lbl1stPart = New System.Windows.Forms.Label()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.lbl2ndPart = New System.Windows.Forms.Label()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.cmdBrowseFolder = New System.Windows.Forms.Button()
        Me.txtDestinationFolder = New System.Windows.Forms.TextBox()
        Me.lblDestinationFolder = New System.Windows.Forms.Label()
        Me.cmbFormat = New System.Windows.Forms.ComboBox()
        Me.lblDocumentFormat = New System.Windows.Forms.Label()
        Me.txtSelectedFolder = New System.Windows.Forms.TextBox()
        Me.lblSelectedFolderMailbox = New System.Windows.Forms.Label()
        Me.frameFolders = New System.Windows.Forms.GroupBox()
        Me.cmdRemoveFolder = New System.Windows.Forms.Button()
        Me.lvFolders = New System.Windows.Forms.ListBox()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.FrameNewFolder.SuspendLayout()
        Me.frameNew.SuspendLayout()
        Me.FramePDFAppend.SuspendLayout()
        Me.frameFolders.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameNewFolder
        '
        Me.FrameNewFolder.Controls.Add(Me.cmdPickFolder)
        Me.FrameNewFolder.Location = New System.Drawing.Point(3, 6)
        Me.FrameNewFolder.Name = "FrameNewFolder"
        Me.FrameNewFolder.Size = New System.Drawing.Size(595, 65)
        Me.FrameNewFolder.TabIndex = 0
        Me.FrameNewFolder.TabStop = False
        Me.FrameNewFolder.Text = "Specify a new Mailbox/Folder to monitor for Automatic Export"
        '
        'cmdPickFolder
        '
        Me.cmdPickFolder.Image = My.Resources.Resources.ExchangeFolder
        Me.cmdPickFolder.Location = New System.Drawing.Point(15, 20)
        Me.cmdPickFolder.Name = "cmdPickFolder"
        Me.cmdPickFolder.Size = New System.Drawing.Size(182, 32)
        Me.cmdPickFolder.TabIndex = 0
        Me.cmdPickFolder.Text = "Select Folder ..."
        Me.cmdPickFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPickFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPickFolder.UseVisualStyleBackColor = True
        '
        'frameNew
        '
        Me.frameNew.Controls.Add(Me.cmdAddFolder)
        Me.frameNew.Controls.Add(Me.lblConfirm)
        Me.frameNew.Controls.Add(Me.FramePDFAppend)
        Me.frameNew.Controls.Add(Me.lblDocumentName)
        Me.frameNew.Controls.Add(Me.cboMail1)
        Me.frameNew.Controls.Add(Me.cboSeparatorMail)
        Me.frameNew.Controls.Add(Me.cboMail2)
        Me.frameNew.Controls.Add(Me.lbl1stPart)
        Me.frameNew.Controls.Add(Me.lblSeparator)
        Me.frameNew.Controls.Add(Me.lbl2ndPart)
        Me.frameNew.Controls.Add(Me.chkOverwrite)
        Me.frameNew.Controls.Add(Me.cmdBrowseFolder)
        Me.frameNew.Controls.Add(Me.txtDestinationFolder)
        Me.frameNew.Controls.Add(Me.lblDestinationFolder)
        Me.frameNew.Controls.Add(Me.cmbFormat)
        Me.frameNew.Controls.Add(Me.lblDocumentFormat)
        Me.frameNew.Controls.Add(Me.txtSelectedFolder)
        Me.frameNew.Controls.Add(Me.lblSelectedFolderMailbox)
        Me.frameNew.Location = New System.Drawing.Point(3, 72)
        Me.frameNew.Name = "frameNew"
        Me.frameNew.Size = New System.Drawing.Size(595, 287)
        Me.frameNew.TabIndex = 1
        Me.frameNew.TabStop = False
        Me.frameNew.Text = "Export Settings"
        '
        'cmdAddFolder
        '
        Me.cmdAddFolder.Location = New System.Drawing.Point(402, 251)
        Me.cmdAddFolder.Name = "cmdAddFolder"
        Me.cmdAddFolder.Size = New System.Drawing.Size(186, 28)
        Me.cmdAddFolder.TabIndex = 10
        Me.cmdAddFolder.Text = "Confirm && Add Folder >>"
        Me.cmdAddFolder.UseVisualStyleBackColor = True
        '
        'lblConfirm
        '
        Me.lblConfirm.Location = New System.Drawing.Point(7, 256)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(389, 19)
        Me.lblConfirm.TabIndex = 46
        Me.lblConfirm.Text = "Click 'Confirm' to add this folder/mailbox"
        Me.lblConfirm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FramePDFAppend
        '
        Me.FramePDFAppend.Controls.Add(Me.chkUseFolderName)
        Me.FramePDFAppend.Controls.Add(Me.txtPDFFileName)
        Me.FramePDFAppend.Controls.Add(Me.lblSpecifyNameforSinglePDF)
        Me.FramePDFAppend.Controls.Add(Me.chkSinglePDFFile)
        Me.FramePDFAppend.Location = New System.Drawing.Point(194, 162)
        Me.FramePDFAppend.Name = "FramePDFAppend"
        Me.FramePDFAppend.Size = New System.Drawing.Size(394, 83)
        Me.FramePDFAppend.TabIndex = 9
        Me.FramePDFAppend.TabStop = False
        '
        'chkUseFolderName
        '
        Me.chkUseFolderName.AutoSize = True
        Me.chkUseFolderName.Location = New System.Drawing.Point(6, 60)
        Me.chkUseFolderName.Name = "chkUseFolderName"
        Me.chkUseFolderName.Size = New System.Drawing.Size(107, 17)
        Me.chkUseFolderName.TabIndex = 2
        Me.chkUseFolderName.Text = "Use Folder Name"
        Me.chkUseFolderName.UseVisualStyleBackColor = True
        '
        'txtPDFFileName
        '
        Me.txtPDFFileName.Location = New System.Drawing.Point(6, 33)
        Me.txtPDFFileName.Name = "txtPDFFileName"
        Me.txtPDFFileName.Size = New System.Drawing.Size(382, 21)
        Me.txtPDFFileName.TabIndex = 1
        '
        'lblSpecifyNameforSinglePDF
        '
        Me.lblSpecifyNameforSinglePDF.AutoSize = True
        Me.lblSpecifyNameforSinglePDF.Location = New System.Drawing.Point(7, 17)
        Me.lblSpecifyNameforSinglePDF.Name = "lblSpecifyNameforSinglePDF"
        Me.lblSpecifyNameforSinglePDF.Size = New System.Drawing.Size(168, 13)
        Me.lblSpecifyNameforSinglePDF.TabIndex = 43
        Me.lblSpecifyNameforSinglePDF.Text = "Specify a name for the single PDF"
        '
        'chkSinglePDFFile
        '
        Me.chkSinglePDFFile.AutoSize = True
        Me.chkSinglePDFFile.Location = New System.Drawing.Point(6, 0)
        Me.chkSinglePDFFile.Name = "chkSinglePDFFile"
        Me.chkSinglePDFFile.Size = New System.Drawing.Size(144, 17)
        Me.chkSinglePDFFile.TabIndex = 8
        Me.chkSinglePDFFile.Text = "Maintain a single PDF file"
        Me.chkSinglePDFFile.UseVisualStyleBackColor = True
        '
        'lblDocumentName
        '
        Me.lblDocumentName.Location = New System.Drawing.Point(7, 140)
        Me.lblDocumentName.Name = "lblDocumentName"
        Me.lblDocumentName.Size = New System.Drawing.Size(181, 13)
        Me.lblDocumentName.TabIndex = 41
        Me.lblDocumentName.Text = "Document Name"
        Me.lblDocumentName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboMail1
        '
        Me.cboMail1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail1.FormattingEnabled = True
        Me.cboMail1.Location = New System.Drawing.Point(194, 138)
        Me.cboMail1.Name = "cboMail1"
        Me.cboMail1.Size = New System.Drawing.Size(147, 21)
        Me.cboMail1.TabIndex = 5
        '
        'cboSeparatorMail
        '
        Me.cboSeparatorMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorMail.FormattingEnabled = True
        Me.cboSeparatorMail.Location = New System.Drawing.Point(347, 138)
        Me.cboSeparatorMail.Name = "cboSeparatorMail"
        Me.cboSeparatorMail.Size = New System.Drawing.Size(90, 21)
        Me.cboSeparatorMail.TabIndex = 6
        '
        'cboMail2
        '
        Me.cboMail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail2.FormattingEnabled = True
        Me.cboMail2.Location = New System.Drawing.Point(443, 137)
        Me.cboMail2.Name = "cboMail2"
        Me.cboMail2.Size = New System.Drawing.Size(146, 21)
        Me.cboMail2.TabIndex = 7
        '
        'lbl1stPart
        '
        Me.lbl1stPart.AutoSize = True
        Me.lbl1stPart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1stPart.Location = New System.Drawing.Point(191, 122)
        Me.lbl1stPart.Name = "lbl1stPart"
        Me.lbl1stPart.Size = New System.Drawing.Size(106, 13)
        Me.lbl1stPart.TabIndex = 38
        Me.lbl1stPart.Text = "1st part of the name"
        '
        'lblSeparator
        '
        Me.lblSeparator.AutoSize = True
        Me.lblSeparator.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparator.Location = New System.Drawing.Point(357, 121)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(55, 13)
        Me.lblSeparator.TabIndex = 39
        Me.lblSeparator.Text = "Separator"
        '
        'lbl2ndPart
        '
        Me.lbl2ndPart.AutoSize = True
        Me.lbl2ndPart.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2ndPart.Location = New System.Drawing.Point(447, 121)
        Me.lbl2ndPart.Name = "lbl2ndPart"
        Me.lbl2ndPart.Size = New System.Drawing.Size(109, 13)
        Me.lbl2ndPart.TabIndex = 40
        Me.lbl2ndPart.Text = "2nd part of the name"
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(194, 101)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(202, 17)
        Me.chkOverwrite.TabIndex = 4
        Me.chkOverwrite.Text = "Overwrite existing document (if any)"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Image = My.Resources.Resources.OpenFolder
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(555, 75)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(34, 25)
        Me.cmdBrowseFolder.TabIndex = 3
        Me.cmdBrowseFolder.UseVisualStyleBackColor = True
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.Location = New System.Drawing.Point(194, 75)
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.Size = New System.Drawing.Size(355, 21)
        Me.txtDestinationFolder.TabIndex = 2
        '
        'lblDestinationFolder
        '
        Me.lblDestinationFolder.Location = New System.Drawing.Point(12, 75)
        Me.lblDestinationFolder.Name = "lblDestinationFolder"
        Me.lblDestinationFolder.Size = New System.Drawing.Size(176, 13)
        Me.lblDestinationFolder.TabIndex = 4
        Me.lblDestinationFolder.Text = "Destination Folder"
        Me.lblDestinationFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFormat
        '
        Me.cmbFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormat.FormattingEnabled = True
        Me.cmbFormat.Location = New System.Drawing.Point(194, 48)
        Me.cmbFormat.Name = "cmbFormat"
        Me.cmbFormat.Size = New System.Drawing.Size(395, 21)
        Me.cmbFormat.TabIndex = 1
        '
        'lblDocumentFormat
        '
        Me.lblDocumentFormat.Location = New System.Drawing.Point(12, 51)
        Me.lblDocumentFormat.Name = "lblDocumentFormat"
        Me.lblDocumentFormat.Size = New System.Drawing.Size(176, 13)
        Me.lblDocumentFormat.TabIndex = 2
        Me.lblDocumentFormat.Text = "Document format"
        Me.lblDocumentFormat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSelectedFolder
        '
        Me.txtSelectedFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSelectedFolder.Location = New System.Drawing.Point(194, 20)
        Me.txtSelectedFolder.Name = "txtSelectedFolder"
        Me.txtSelectedFolder.Size = New System.Drawing.Size(394, 21)
        Me.txtSelectedFolder.TabIndex = 0
        '
        'lblSelectedFolderMailbox
        '
        Me.lblSelectedFolderMailbox.Location = New System.Drawing.Point(9, 23)
        Me.lblSelectedFolderMailbox.Name = "lblSelectedFolderMailbox"
        Me.lblSelectedFolderMailbox.Size = New System.Drawing.Size(179, 18)
        Me.lblSelectedFolderMailbox.TabIndex = 0
        Me.lblSelectedFolderMailbox.Text = "Selected folder/mailbox"
        Me.lblSelectedFolderMailbox.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frameFolders
        '
        Me.frameFolders.Controls.Add(Me.cmdRemoveFolder)
        Me.frameFolders.Controls.Add(Me.lvFolders)
        Me.frameFolders.Location = New System.Drawing.Point(4, 359)
        Me.frameFolders.Name = "frameFolders"
        Me.frameFolders.Size = New System.Drawing.Size(594, 192)
        Me.frameFolders.TabIndex = 2
        Me.frameFolders.TabStop = False
        Me.frameFolders.Text = "Monitored folders && Mailboxes (Click to display the corresponding settings)"
        '
        'cmdRemoveFolder
        '
        Me.cmdRemoveFolder.Image = My.Resources.Resources.folder_delete
        Me.cmdRemoveFolder.Location = New System.Drawing.Point(553, 20)
        Me.cmdRemoveFolder.Name = "cmdRemoveFolder"
        Me.cmdRemoveFolder.Size = New System.Drawing.Size(34, 28)
        Me.cmdRemoveFolder.TabIndex = 1
        Me.cmdRemoveFolder.UseVisualStyleBackColor = True
        '
        'lvFolders
        '
        Me.lvFolders.FormattingEnabled = True
        Me.lvFolders.Location = New System.Drawing.Point(6, 20)
        Me.lvFolders.Name = "lvFolders"
        Me.lvFolders.Size = New System.Drawing.Size(541, 160)
        Me.lvFolders.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.Location = New System.Drawing.Point(604, 9)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(134, 28)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(604, 43)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(134, 28)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "E&xit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(607, 83)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(131, 270)
        Me.lblWarning.TabIndex = 44
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fAuto
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(750, 555)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.frameFolders)
        Me.Controls.Add(Me.frameNew)
        Me.Controls.Add(Me.FrameNewFolder)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automatic Export"
        Me.FrameNewFolder.ResumeLayout(False)
        Me.frameNew.ResumeLayout(False)
        Me.frameNew.PerformLayout()
        Me.FramePDFAppend.ResumeLayout(False)
        Me.FramePDFAppend.PerformLayout()
        Me.frameFolders.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameNewFolder As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPickFolder As System.Windows.Forms.Button
    Friend WithEvents frameNew As System.Windows.Forms.GroupBox
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents cmdBrowseFolder As System.Windows.Forms.Button
    Friend WithEvents txtDestinationFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblDestinationFolder As System.Windows.Forms.Label
    Friend WithEvents cmbFormat As System.Windows.Forms.ComboBox
    Friend WithEvents lblDocumentFormat As System.Windows.Forms.Label
    Friend WithEvents txtSelectedFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectedFolderMailbox As System.Windows.Forms.Label
    Friend WithEvents frameFolders As System.Windows.Forms.GroupBox
    Friend WithEvents cboMail1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorMail As System.Windows.Forms.ComboBox
    Friend WithEvents cboMail2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl1stPart As System.Windows.Forms.Label
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents lbl2ndPart As System.Windows.Forms.Label
    Friend WithEvents cmdAddFolder As System.Windows.Forms.Button
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents FramePDFAppend As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseFolderName As System.Windows.Forms.CheckBox
    Friend WithEvents txtPDFFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblSpecifyNameforSinglePDF As System.Windows.Forms.Label
    Friend WithEvents chkSinglePDFFile As System.Windows.Forms.CheckBox
    Friend WithEvents lblDocumentName As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveFolder As System.Windows.Forms.Button
    Friend WithEvents lvFolders As System.Windows.Forms.ListBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lblWarning As System.Windows.Forms.Label
End Class
