<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAutoStickyPDF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAutoStickyPDF))
        Me.FrameNewFolder = New System.Windows.Forms.GroupBox()
        Me.cmdPickFolder = New System.Windows.Forms.Button()
        Me.frameFolders = New System.Windows.Forms.GroupBox()
        Me.cmdRemoveFolder = New System.Windows.Forms.Button()
        Me.lvFolders = New System.Windows.Forms.ListBox()
        Me.frameNew = New System.Windows.Forms.GroupBox()
        Me.cmdAddFolder = New System.Windows.Forms.Button()
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.txtSelectedFolder = New System.Windows.Forms.TextBox()
        Me.lblSelectedFolderMailbox = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.FrameNewFolder.SuspendLayout()
        Me.frameFolders.SuspendLayout()
        Me.frameNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'FrameNewFolder
        '
        Me.FrameNewFolder.Controls.Add(Me.cmdPickFolder)
        Me.FrameNewFolder.Location = New System.Drawing.Point(2, 2)
        Me.FrameNewFolder.Name = "FrameNewFolder"
        Me.FrameNewFolder.Size = New System.Drawing.Size(543, 65)
        Me.FrameNewFolder.TabIndex = 0
        Me.FrameNewFolder.TabStop = False
        Me.FrameNewFolder.Text = "Specify a new Mailbox/Folder to monitor for automatic Export"
        '
        'cmdPickFolder
        '
        Me.cmdPickFolder.Image = My.Resources.Resources.ExchangeFolder
        Me.cmdPickFolder.Location = New System.Drawing.Point(13, 20)
        Me.cmdPickFolder.Name = "cmdPickFolder"
        Me.cmdPickFolder.Size = New System.Drawing.Size(188, 32)
        Me.cmdPickFolder.TabIndex = 0
        Me.cmdPickFolder.Text = "Select Folder ..."
        Me.cmdPickFolder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPickFolder.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdPickFolder.UseVisualStyleBackColor = True
        '
        'frameFolders
        '
        Me.frameFolders.Controls.Add(Me.cmdRemoveFolder)
        Me.frameFolders.Controls.Add(Me.lvFolders)
        Me.frameFolders.Location = New System.Drawing.Point(6, 175)
        Me.frameFolders.Name = "frameFolders"
        Me.frameFolders.Size = New System.Drawing.Size(542, 201)
        Me.frameFolders.TabIndex = 2
        Me.frameFolders.TabStop = False
        Me.frameFolders.Text = "Monitored folders && Mailboxes (Click to display the corresponding settings)"
        '
        'cmdRemoveFolder
        '
        Me.cmdRemoveFolder.Image = My.Resources.Resources.folder_delete
        Me.cmdRemoveFolder.Location = New System.Drawing.Point(502, 20)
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
        Me.lvFolders.Size = New System.Drawing.Size(490, 173)
        Me.lvFolders.TabIndex = 0
        '
        'frameNew
        '
        Me.frameNew.Controls.Add(Me.cmdAddFolder)
        Me.frameNew.Controls.Add(Me.lblConfirm)
        Me.frameNew.Controls.Add(Me.txtSelectedFolder)
        Me.frameNew.Controls.Add(Me.lblSelectedFolderMailbox)
        Me.frameNew.Location = New System.Drawing.Point(3, 73)
        Me.frameNew.Name = "frameNew"
        Me.frameNew.Size = New System.Drawing.Size(543, 96)
        Me.frameNew.TabIndex = 1
        Me.frameNew.TabStop = False
        Me.frameNew.Text = "Export Settings"
        '
        'cmdAddFolder
        '
        Me.cmdAddFolder.Location = New System.Drawing.Point(347, 60)
        Me.cmdAddFolder.Name = "cmdAddFolder"
        Me.cmdAddFolder.Size = New System.Drawing.Size(182, 28)
        Me.cmdAddFolder.TabIndex = 1
        Me.cmdAddFolder.Text = "Confirm && Add Folder >>"
        Me.cmdAddFolder.UseVisualStyleBackColor = True
        '
        'lblConfirm
        '
        Me.lblConfirm.Location = New System.Drawing.Point(12, 68)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(329, 19)
        Me.lblConfirm.TabIndex = 46
        Me.lblConfirm.Text = "Click 'Confirm' to add this folder/mailbox"
        Me.lblConfirm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSelectedFolder
        '
        Me.txtSelectedFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtSelectedFolder.Location = New System.Drawing.Point(12, 33)
        Me.txtSelectedFolder.Name = "txtSelectedFolder"
        Me.txtSelectedFolder.Size = New System.Drawing.Size(517, 21)
        Me.txtSelectedFolder.TabIndex = 0
        '
        'lblSelectedFolderMailbox
        '
        Me.lblSelectedFolderMailbox.AutoSize = True
        Me.lblSelectedFolderMailbox.Location = New System.Drawing.Point(9, 17)
        Me.lblSelectedFolderMailbox.Name = "lblSelectedFolderMailbox"
        Me.lblSelectedFolderMailbox.Size = New System.Drawing.Size(119, 13)
        Me.lblSelectedFolderMailbox.TabIndex = 0
        Me.lblSelectedFolderMailbox.Text = "Selected folder/mailbox"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(551, 44)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(139, 28)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "E&xit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdSave.Location = New System.Drawing.Point(551, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(139, 28)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "&Save"
        Me.cmdSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.lblWarning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblWarning.Location = New System.Drawing.Point(554, 82)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(136, 287)
        Me.lblWarning.TabIndex = 45
        Me.lblWarning.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'fAutoStickyPDF
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(699, 378)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.frameNew)
        Me.Controls.Add(Me.frameFolders)
        Me.Controls.Add(Me.FrameNewFolder)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fAutoStickyPDF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automatic Embedding of PDF"
        Me.FrameNewFolder.ResumeLayout(False)
        Me.frameFolders.ResumeLayout(False)
        Me.frameNew.ResumeLayout(False)
        Me.frameNew.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FrameNewFolder As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPickFolder As System.Windows.Forms.Button
    Friend WithEvents frameFolders As System.Windows.Forms.GroupBox
    Friend WithEvents cmdRemoveFolder As System.Windows.Forms.Button
    Friend WithEvents lvFolders As System.Windows.Forms.ListBox
    Friend WithEvents frameNew As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddFolder As System.Windows.Forms.Button
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents txtSelectedFolder As System.Windows.Forms.TextBox
    Friend WithEvents lblSelectedFolderMailbox As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents lblWarning As System.Windows.Forms.Label
End Class
