<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.picLiveFeed = New System.Windows.Forms.PictureBox
        Me.lblSource = New System.Windows.Forms.Label
        Me.picSnapshot = New System.Windows.Forms.PictureBox
        Me.pbCapture = New System.Windows.Forms.Button
        Me.cmbVideoSource = New System.Windows.Forms.ComboBox
        Me.gbLiveFeed = New System.Windows.Forms.GroupBox
        Me.gbCapture = New System.Windows.Forms.GroupBox
        Me.gbStoreCapturedImage = New System.Windows.Forms.GroupBox
        Me.pbStoreImage = New System.Windows.Forms.Button
        Me.cbEvernote = New System.Windows.Forms.CheckBox
        Me.cbSaveToFile = New System.Windows.Forms.CheckBox
        Me.tbSnapshot = New System.Windows.Forms.TextBox
        Me.gbEverNoteCapture = New System.Windows.Forms.GroupBox
        Me.tbTitle = New System.Windows.Forms.TextBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.tbTags = New System.Windows.Forms.TextBox
        Me.lblTags = New System.Windows.Forms.Label
        Me.tbNotebook = New System.Windows.Forms.TextBox
        Me.lblNotebook = New System.Windows.Forms.Label
        Me.menuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.picLiveFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSnapshot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbLiveFeed.SuspendLayout()
        Me.gbCapture.SuspendLayout()
        Me.gbStoreCapturedImage.SuspendLayout()
        Me.gbEverNoteCapture.SuspendLayout()
        Me.menuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'picLiveFeed
        '
        Me.picLiveFeed.BackColor = System.Drawing.SystemColors.Desktop
        Me.picLiveFeed.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLiveFeed.Location = New System.Drawing.Point(16, 46)
        Me.picLiveFeed.Name = "picLiveFeed"
        Me.picLiveFeed.Size = New System.Drawing.Size(320, 240)
        Me.picLiveFeed.TabIndex = 1
        Me.picLiveFeed.TabStop = False
        '
        'lblSource
        '
        Me.lblSource.AutoSize = True
        Me.lblSource.Location = New System.Drawing.Point(19, 22)
        Me.lblSource.Name = "lblSource"
        Me.lblSource.Size = New System.Drawing.Size(41, 13)
        Me.lblSource.TabIndex = 3
        Me.lblSource.Text = "Source"
        '
        'picSnapshot
        '
        Me.picSnapshot.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.picSnapshot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSnapshot.Location = New System.Drawing.Point(16, 46)
        Me.picSnapshot.Name = "picSnapshot"
        Me.picSnapshot.Size = New System.Drawing.Size(320, 240)
        Me.picSnapshot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSnapshot.TabIndex = 17
        Me.picSnapshot.TabStop = False
        '
        'pbCapture
        '
        Me.pbCapture.Location = New System.Drawing.Point(16, 292)
        Me.pbCapture.Name = "pbCapture"
        Me.pbCapture.Size = New System.Drawing.Size(91, 23)
        Me.pbCapture.TabIndex = 18
        Me.pbCapture.Text = "Capture Image"
        Me.pbCapture.UseVisualStyleBackColor = True
        '
        'cmbVideoSource
        '
        Me.cmbVideoSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbVideoSource.FormattingEnabled = True
        Me.cmbVideoSource.Location = New System.Drawing.Point(66, 19)
        Me.cmbVideoSource.Name = "cmbVideoSource"
        Me.cmbVideoSource.Size = New System.Drawing.Size(270, 21)
        Me.cmbVideoSource.TabIndex = 20
        '
        'gbLiveFeed
        '
        Me.gbLiveFeed.Controls.Add(Me.cmbVideoSource)
        Me.gbLiveFeed.Controls.Add(Me.lblSource)
        Me.gbLiveFeed.Controls.Add(Me.picLiveFeed)
        Me.gbLiveFeed.Location = New System.Drawing.Point(12, 27)
        Me.gbLiveFeed.Name = "gbLiveFeed"
        Me.gbLiveFeed.Size = New System.Drawing.Size(352, 302)
        Me.gbLiveFeed.TabIndex = 21
        Me.gbLiveFeed.TabStop = False
        Me.gbLiveFeed.Text = "Live Feed"
        '
        'gbCapture
        '
        Me.gbCapture.Controls.Add(Me.gbStoreCapturedImage)
        Me.gbCapture.Controls.Add(Me.tbSnapshot)
        Me.gbCapture.Controls.Add(Me.picSnapshot)
        Me.gbCapture.Controls.Add(Me.pbCapture)
        Me.gbCapture.Location = New System.Drawing.Point(370, 27)
        Me.gbCapture.Name = "gbCapture"
        Me.gbCapture.Size = New System.Drawing.Size(351, 417)
        Me.gbCapture.TabIndex = 22
        Me.gbCapture.TabStop = False
        Me.gbCapture.Text = "Capture"
        '
        'gbStoreCapturedImage
        '
        Me.gbStoreCapturedImage.Controls.Add(Me.pbStoreImage)
        Me.gbStoreCapturedImage.Controls.Add(Me.cbEvernote)
        Me.gbStoreCapturedImage.Controls.Add(Me.cbSaveToFile)
        Me.gbStoreCapturedImage.Location = New System.Drawing.Point(16, 328)
        Me.gbStoreCapturedImage.Name = "gbStoreCapturedImage"
        Me.gbStoreCapturedImage.Size = New System.Drawing.Size(320, 75)
        Me.gbStoreCapturedImage.TabIndex = 24
        Me.gbStoreCapturedImage.TabStop = False
        Me.gbStoreCapturedImage.Text = "Store Captured Image"
        '
        'pbStoreImage
        '
        Me.pbStoreImage.Location = New System.Drawing.Point(6, 19)
        Me.pbStoreImage.Name = "pbStoreImage"
        Me.pbStoreImage.Size = New System.Drawing.Size(91, 23)
        Me.pbStoreImage.TabIndex = 21
        Me.pbStoreImage.Text = "Store Image"
        Me.pbStoreImage.UseVisualStyleBackColor = True
        '
        'cbEvernote
        '
        Me.cbEvernote.AutoSize = True
        Me.cbEvernote.Location = New System.Drawing.Point(114, 47)
        Me.cbEvernote.Name = "cbEvernote"
        Me.cbEvernote.Size = New System.Drawing.Size(111, 17)
        Me.cbEvernote.TabIndex = 23
        Me.cbEvernote.Text = "Save to EverNote"
        Me.cbEvernote.UseVisualStyleBackColor = True
        '
        'cbSaveToFile
        '
        Me.cbSaveToFile.AutoSize = True
        Me.cbSaveToFile.Location = New System.Drawing.Point(114, 23)
        Me.cbSaveToFile.Name = "cbSaveToFile"
        Me.cbSaveToFile.Size = New System.Drawing.Size(82, 17)
        Me.cbSaveToFile.TabIndex = 22
        Me.cbSaveToFile.Text = "Save to File"
        Me.cbSaveToFile.UseVisualStyleBackColor = True
        '
        'tbSnapshot
        '
        Me.tbSnapshot.Location = New System.Drawing.Point(16, 19)
        Me.tbSnapshot.Name = "tbSnapshot"
        Me.tbSnapshot.ReadOnly = True
        Me.tbSnapshot.Size = New System.Drawing.Size(320, 20)
        Me.tbSnapshot.TabIndex = 20
        '
        'gbEverNoteCapture
        '
        Me.gbEverNoteCapture.Controls.Add(Me.tbTitle)
        Me.gbEverNoteCapture.Controls.Add(Me.lblTitle)
        Me.gbEverNoteCapture.Controls.Add(Me.tbTags)
        Me.gbEverNoteCapture.Controls.Add(Me.lblTags)
        Me.gbEverNoteCapture.Controls.Add(Me.tbNotebook)
        Me.gbEverNoteCapture.Controls.Add(Me.lblNotebook)
        Me.gbEverNoteCapture.Location = New System.Drawing.Point(12, 335)
        Me.gbEverNoteCapture.Name = "gbEverNoteCapture"
        Me.gbEverNoteCapture.Size = New System.Drawing.Size(348, 109)
        Me.gbEverNoteCapture.TabIndex = 23
        Me.gbEverNoteCapture.TabStop = False
        Me.gbEverNoteCapture.Text = "EverNote Capture"
        '
        'tbTitle
        '
        Me.tbTitle.Location = New System.Drawing.Point(75, 50)
        Me.tbTitle.Name = "tbTitle"
        Me.tbTitle.Size = New System.Drawing.Size(259, 20)
        Me.tbTitle.TabIndex = 5
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Location = New System.Drawing.Point(38, 53)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 13)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "Title"
        '
        'tbTags
        '
        Me.tbTags.Location = New System.Drawing.Point(75, 79)
        Me.tbTags.Name = "tbTags"
        Me.tbTags.Size = New System.Drawing.Size(259, 20)
        Me.tbTags.TabIndex = 3
        '
        'lblTags
        '
        Me.lblTags.AutoSize = True
        Me.lblTags.Location = New System.Drawing.Point(38, 82)
        Me.lblTags.Name = "lblTags"
        Me.lblTags.Size = New System.Drawing.Size(31, 13)
        Me.lblTags.TabIndex = 2
        Me.lblTags.Text = "Tags"
        '
        'tbNotebook
        '
        Me.tbNotebook.Location = New System.Drawing.Point(75, 20)
        Me.tbNotebook.Name = "tbNotebook"
        Me.tbNotebook.Size = New System.Drawing.Size(259, 20)
        Me.tbNotebook.TabIndex = 1
        '
        'lblNotebook
        '
        Me.lblNotebook.AutoSize = True
        Me.lblNotebook.Location = New System.Drawing.Point(15, 23)
        Me.lblNotebook.Name = "lblNotebook"
        Me.lblNotebook.Size = New System.Drawing.Size(54, 13)
        Me.lblNotebook.TabIndex = 0
        Me.lblNotebook.Text = "Notebook"
        '
        'menuMain
        '
        Me.menuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.menuMain.Location = New System.Drawing.Point(0, 0)
        Me.menuMain.Name = "menuMain"
        Me.menuMain.Size = New System.Drawing.Size(736, 24)
        Me.menuMain.TabIndex = 24
        Me.menuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SettingsToolStripMenuItem.Text = "&Settings"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(736, 456)
        Me.Controls.Add(Me.gbEverNoteCapture)
        Me.Controls.Add(Me.gbLiveFeed)
        Me.Controls.Add(Me.gbCapture)
        Me.Controls.Add(Me.menuMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "SnapIT"
        CType(Me.picLiveFeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSnapshot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbLiveFeed.ResumeLayout(False)
        Me.gbLiveFeed.PerformLayout()
        Me.gbCapture.ResumeLayout(False)
        Me.gbCapture.PerformLayout()
        Me.gbStoreCapturedImage.ResumeLayout(False)
        Me.gbStoreCapturedImage.PerformLayout()
        Me.gbEverNoteCapture.ResumeLayout(False)
        Me.gbEverNoteCapture.PerformLayout()
        Me.menuMain.ResumeLayout(False)
        Me.menuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picLiveFeed As System.Windows.Forms.PictureBox
    Friend WithEvents lblSource As System.Windows.Forms.Label
    Friend WithEvents picSnapshot As System.Windows.Forms.PictureBox
    Friend WithEvents pbCapture As System.Windows.Forms.Button
    Friend WithEvents cmbVideoSource As System.Windows.Forms.ComboBox
    Friend WithEvents gbLiveFeed As System.Windows.Forms.GroupBox
    Friend WithEvents gbCapture As System.Windows.Forms.GroupBox
    Friend WithEvents tbSnapshot As System.Windows.Forms.TextBox
    Friend WithEvents pbStoreImage As System.Windows.Forms.Button
    Friend WithEvents cbEvernote As System.Windows.Forms.CheckBox
    Friend WithEvents cbSaveToFile As System.Windows.Forms.CheckBox
    Friend WithEvents gbEverNoteCapture As System.Windows.Forms.GroupBox
    Friend WithEvents lblNotebook As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents tbTags As System.Windows.Forms.TextBox
    Friend WithEvents lblTags As System.Windows.Forms.Label
    Friend WithEvents tbNotebook As System.Windows.Forms.TextBox
    Friend WithEvents tbTitle As System.Windows.Forms.TextBox
    Friend WithEvents gbStoreCapturedImage As System.Windows.Forms.GroupBox
    Friend WithEvents menuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
