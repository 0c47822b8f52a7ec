<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fBatchExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fBatchExport))
        Me.lblSpecifyFolder = New System.Windows.Forms.Label()
        Me.txtDestinationFolder = New System.Windows.Forms.TextBox()
        Me.cmdBrowse = New System.Windows.Forms.Button()
        Me.lblNamingScheme = New System.Windows.Forms.Label()
        Me.txtGenericName = New System.Windows.Forms.TextBox()
        Me.optNamingGeneric = New System.Windows.Forms.RadioButton()
        Me.optNamingMetadata = New System.Windows.Forms.RadioButton()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.lblSep2 = New System.Windows.Forms.Label()
        Me.cboMail3 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorMail2 = New System.Windows.Forms.ComboBox()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblSep1 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.cboMail2 = New System.Windows.Forms.ComboBox()
        Me.cboSeparatorMail = New System.Windows.Forms.ComboBox()
        Me.cboMail1 = New System.Windows.Forms.ComboBox()
        Me.lblWarning = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.ProgressBar()
        Me.chkOverwrite = New System.Windows.Forms.CheckBox()
        Me.lblGeneric = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.FBD = New System.Windows.Forms.FolderBrowserDialog()
        Me.picCommon = New System.Windows.Forms.Panel()
        Me.picDestination = New System.Windows.Forms.Panel()
        Me.picCommon.SuspendLayout()
        Me.picDestination.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblSpecifyFolder
        '
        Me.lblSpecifyFolder.AutoSize = True
        Me.lblSpecifyFolder.Location = New System.Drawing.Point(7, 7)
        Me.lblSpecifyFolder.Name = "lblSpecifyFolder"
        Me.lblSpecifyFolder.Size = New System.Drawing.Size(274, 13)
        Me.lblSpecifyFolder.TabIndex = 0
        Me.lblSpecifyFolder.Text = "Specify the destination folder to save all the documents"
        '
        'txtDestinationFolder
        '
        Me.txtDestinationFolder.Location = New System.Drawing.Point(10, 23)
        Me.txtDestinationFolder.Name = "txtDestinationFolder"
        Me.txtDestinationFolder.Size = New System.Drawing.Size(447, 21)
        Me.txtDestinationFolder.TabIndex = 0
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Location = New System.Drawing.Point(463, 23)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(35, 22)
        Me.cmdBrowse.TabIndex = 1
        Me.cmdBrowse.Text = "..."
        Me.cmdBrowse.UseVisualStyleBackColor = True
        '
        'lblNamingScheme
        '
        Me.lblNamingScheme.AutoSize = True
        Me.lblNamingScheme.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNamingScheme.Location = New System.Drawing.Point(7, 5)
        Me.lblNamingScheme.Name = "lblNamingScheme"
        Me.lblNamingScheme.Size = New System.Drawing.Size(200, 13)
        Me.lblNamingScheme.TabIndex = 3
        Me.lblNamingScheme.Text = "Specify document naming scheme"
        '
        'txtGenericName
        '
        Me.txtGenericName.Location = New System.Drawing.Point(35, 44)
        Me.txtGenericName.Name = "txtGenericName"
        Me.txtGenericName.Size = New System.Drawing.Size(250, 21)
        Me.txtGenericName.TabIndex = 1
        '
        'optNamingGeneric
        '
        Me.optNamingGeneric.AutoSize = True
        Me.optNamingGeneric.Location = New System.Drawing.Point(16, 21)
        Me.optNamingGeneric.Name = "optNamingGeneric"
        Me.optNamingGeneric.Size = New System.Drawing.Size(121, 17)
        Me.optNamingGeneric.TabIndex = 0
        Me.optNamingGeneric.TabStop = True
        Me.optNamingGeneric.Text = "Use a Generic Name"
        Me.optNamingGeneric.UseVisualStyleBackColor = True
        '
        'optNamingMetadata
        '
        Me.optNamingMetadata.AutoSize = True
        Me.optNamingMetadata.Location = New System.Drawing.Point(16, 86)
        Me.optNamingMetadata.Name = "optNamingMetadata"
        Me.optNamingMetadata.Size = New System.Drawing.Size(157, 17)
        Me.optNamingMetadata.TabIndex = 2
        Me.optNamingMetadata.TabStop = True
        Me.optNamingMetadata.Text = "Use Outlook Item Metadata"
        Me.optNamingMetadata.UseVisualStyleBackColor = True
        '
        'lbl3
        '
        Me.lbl3.AutoSize = True
        Me.lbl3.Location = New System.Drawing.Point(554, 106)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(107, 13)
        Me.lbl3.TabIndex = 34
        Me.lbl3.Text = "3rd part of the name"
        '
        'lblSep2
        '
        Me.lblSep2.AutoSize = True
        Me.lblSep2.Location = New System.Drawing.Point(447, 106)
        Me.lblSep2.Name = "lblSep2"
        Me.lblSep2.Size = New System.Drawing.Size(55, 13)
        Me.lblSep2.TabIndex = 33
        Me.lblSep2.Text = "Separator"
        '
        'cboMail3
        '
        Me.cboMail3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail3.FormattingEnabled = True
        Me.cboMail3.Location = New System.Drawing.Point(557, 122)
        Me.cboMail3.Name = "cboMail3"
        Me.cboMail3.Size = New System.Drawing.Size(133, 21)
        Me.cboMail3.TabIndex = 7
        '
        'cboSeparatorMail2
        '
        Me.cboSeparatorMail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorMail2.FormattingEnabled = True
        Me.cboSeparatorMail2.Location = New System.Drawing.Point(450, 122)
        Me.cboSeparatorMail2.Name = "cboSeparatorMail2"
        Me.cboSeparatorMail2.Size = New System.Drawing.Size(102, 21)
        Me.cboSeparatorMail2.TabIndex = 6
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Location = New System.Drawing.Point(299, 106)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(109, 13)
        Me.lbl2.TabIndex = 30
        Me.lbl2.Text = "2nd part of the name"
        '
        'lblSep1
        '
        Me.lblSep1.AutoSize = True
        Me.lblSep1.Location = New System.Drawing.Point(188, 106)
        Me.lblSep1.Name = "lblSep1"
        Me.lblSep1.Size = New System.Drawing.Size(55, 13)
        Me.lblSep1.TabIndex = 29
        Me.lblSep1.Text = "Separator"
        '
        'lbl1
        '
        Me.lbl1.AutoSize = True
        Me.lbl1.Location = New System.Drawing.Point(33, 106)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(106, 13)
        Me.lbl1.TabIndex = 28
        Me.lbl1.Text = "1st part of the name"
        '
        'cboMail2
        '
        Me.cboMail2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail2.FormattingEnabled = True
        Me.cboMail2.Location = New System.Drawing.Point(299, 122)
        Me.cboMail2.Name = "cboMail2"
        Me.cboMail2.Size = New System.Drawing.Size(145, 21)
        Me.cboMail2.TabIndex = 5
        '
        'cboSeparatorMail
        '
        Me.cboSeparatorMail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSeparatorMail.FormattingEnabled = True
        Me.cboSeparatorMail.Location = New System.Drawing.Point(191, 122)
        Me.cboSeparatorMail.Name = "cboSeparatorMail"
        Me.cboSeparatorMail.Size = New System.Drawing.Size(102, 21)
        Me.cboSeparatorMail.TabIndex = 4
        '
        'cboMail1
        '
        Me.cboMail1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMail1.FormattingEnabled = True
        Me.cboMail1.Location = New System.Drawing.Point(36, 122)
        Me.cboMail1.Name = "cboMail1"
        Me.cboMail1.Size = New System.Drawing.Size(149, 21)
        Me.cboMail1.TabIndex = 3
        '
        'lblWarning
        '
        Me.lblWarning.ForeColor = System.Drawing.Color.Red
        Me.lblWarning.Location = New System.Drawing.Point(35, 164)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(378, 18)
        Me.lblWarning.TabIndex = 35
        Me.lblWarning.Visible = False
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(38, 182)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(375, 19)
        Me.pb.TabIndex = 36
        Me.pb.Visible = False
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(504, 27)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(136, 17)
        Me.chkOverwrite.TabIndex = 2
        Me.chkOverwrite.Text = "Overwrite existing files"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'lblGeneric
        '
        Me.lblGeneric.AutoSize = True
        Me.lblGeneric.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGeneric.Location = New System.Drawing.Point(299, 46)
        Me.lblGeneric.Name = "lblGeneric"
        Me.lblGeneric.Size = New System.Drawing.Size(158, 13)
        Me.lblGeneric.TabIndex = 38
        Me.lblGeneric.Text = "Generic1.pdf, Generic2.pdf....."
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(557, 182)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(133, 28)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "E&xit"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdProcess
        '
        Me.cmdProcess.Image = CType(resources.GetObject("cmdProcess.Image"), System.Drawing.Image)
        Me.cmdProcess.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdProcess.Location = New System.Drawing.Point(419, 182)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.Size = New System.Drawing.Size(133, 28)
        Me.cmdProcess.TabIndex = 8
        Me.cmdProcess.Text = "Process"
        Me.cmdProcess.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdProcess.UseVisualStyleBackColor = True
        '
        'picCommon
        '
        Me.picCommon.Controls.Add(Me.cboMail3)
        Me.picCommon.Controls.Add(Me.cboSeparatorMail2)
        Me.picCommon.Controls.Add(Me.cboMail2)
        Me.picCommon.Controls.Add(Me.cboSeparatorMail)
        Me.picCommon.Controls.Add(Me.cboMail1)
        Me.picCommon.Controls.Add(Me.cmdCancel)
        Me.picCommon.Controls.Add(Me.lblNamingScheme)
        Me.picCommon.Controls.Add(Me.cmdProcess)
        Me.picCommon.Controls.Add(Me.txtGenericName)
        Me.picCommon.Controls.Add(Me.lblGeneric)
        Me.picCommon.Controls.Add(Me.optNamingGeneric)
        Me.picCommon.Controls.Add(Me.optNamingMetadata)
        Me.picCommon.Controls.Add(Me.pb)
        Me.picCommon.Controls.Add(Me.lblWarning)
        Me.picCommon.Controls.Add(Me.lbl3)
        Me.picCommon.Controls.Add(Me.lblSep2)
        Me.picCommon.Controls.Add(Me.lbl1)
        Me.picCommon.Controls.Add(Me.lblSep1)
        Me.picCommon.Controls.Add(Me.lbl2)
        Me.picCommon.Location = New System.Drawing.Point(-1, 63)
        Me.picCommon.Name = "picCommon"
        Me.picCommon.Size = New System.Drawing.Size(700, 222)
        Me.picCommon.TabIndex = 1
        '
        'picDestination
        '
        Me.picDestination.Controls.Add(Me.txtDestinationFolder)
        Me.picDestination.Controls.Add(Me.chkOverwrite)
        Me.picDestination.Controls.Add(Me.lblSpecifyFolder)
        Me.picDestination.Controls.Add(Me.cmdBrowse)
        Me.picDestination.Location = New System.Drawing.Point(-1, 0)
        Me.picDestination.Name = "picDestination"
        Me.picDestination.Size = New System.Drawing.Size(700, 57)
        Me.picDestination.TabIndex = 0
        '
        'fBatchExport
        '
        Me.AcceptButton = Me.cmdProcess
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 287)
        Me.Controls.Add(Me.picDestination)
        Me.Controls.Add(Me.picCommon)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fBatchExport"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Batch Export"
        Me.picCommon.ResumeLayout(False)
        Me.picCommon.PerformLayout()
        Me.picDestination.ResumeLayout(False)
        Me.picDestination.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblSpecifyFolder As System.Windows.Forms.Label
    Friend WithEvents txtDestinationFolder As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.Button
    Friend WithEvents lblNamingScheme As System.Windows.Forms.Label
    Friend WithEvents txtGenericName As System.Windows.Forms.TextBox
    Friend WithEvents optNamingGeneric As System.Windows.Forms.RadioButton
    Friend WithEvents optNamingMetadata As System.Windows.Forms.RadioButton
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lblSep2 As System.Windows.Forms.Label
    Friend WithEvents cboMail3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorMail2 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblSep1 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents cboMail2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboSeparatorMail As System.Windows.Forms.ComboBox
    Friend WithEvents cboMail1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents pb As System.Windows.Forms.ProgressBar
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents lblGeneric As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdProcess As System.Windows.Forms.Button
    Friend WithEvents FBD As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents picCommon As System.Windows.Forms.Panel
    Friend WithEvents picDestination As System.Windows.Forms.Panel

End Class
