<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSettings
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.lblSaveFilesTo = New System.Windows.Forms.Label()
        Me.tbSaveFilesTo = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.pbSaveFilesTo = New System.Windows.Forms.Button()
        Me.gbEverNote = New System.Windows.Forms.GroupBox()
        Me.lblENScript = New System.Windows.Forms.Label()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.tbENScriptPath = New System.Windows.Forms.TextBox()
        Me.tbDatabasePath = New System.Windows.Forms.TextBox()
        Me.pbENScriptPath = New System.Windows.Forms.Button()
        Me.pbDatabasePath = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbEverNote.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(277, 133)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'lblSaveFilesTo
        '
        Me.lblSaveFilesTo.AutoSize = True
        Me.lblSaveFilesTo.Location = New System.Drawing.Point(13, 13)
        Me.lblSaveFilesTo.Name = "lblSaveFilesTo"
        Me.lblSaveFilesTo.Size = New System.Drawing.Size(72, 13)
        Me.lblSaveFilesTo.TabIndex = 1
        Me.lblSaveFilesTo.Text = "Save Files To"
        '
        'tbSaveFilesTo
        '
        Me.tbSaveFilesTo.Location = New System.Drawing.Point(92, 13)
        Me.tbSaveFilesTo.Name = "tbSaveFilesTo"
        Me.tbSaveFilesTo.Size = New System.Drawing.Size(290, 20)
        Me.tbSaveFilesTo.TabIndex = 2
        '
        'pbSaveFilesTo
        '
        Me.pbSaveFilesTo.Location = New System.Drawing.Point(388, 12)
        Me.pbSaveFilesTo.Name = "pbSaveFilesTo"
        Me.pbSaveFilesTo.Size = New System.Drawing.Size(32, 23)
        Me.pbSaveFilesTo.TabIndex = 3
        Me.pbSaveFilesTo.Text = "..."
        Me.pbSaveFilesTo.UseVisualStyleBackColor = True
        '
        'gbEverNote
        '
        Me.gbEverNote.Controls.Add(Me.pbDatabasePath)
        Me.gbEverNote.Controls.Add(Me.pbENScriptPath)
        Me.gbEverNote.Controls.Add(Me.tbDatabasePath)
        Me.gbEverNote.Controls.Add(Me.tbENScriptPath)
        Me.gbEverNote.Controls.Add(Me.lblDatabase)
        Me.gbEverNote.Controls.Add(Me.lblENScript)
        Me.gbEverNote.Location = New System.Drawing.Point(16, 42)
        Me.gbEverNote.Name = "gbEverNote"
        Me.gbEverNote.Size = New System.Drawing.Size(404, 82)
        Me.gbEverNote.TabIndex = 4
        Me.gbEverNote.TabStop = False
        Me.gbEverNote.Text = "EverNote"
        '
        'lblENScript
        '
        Me.lblENScript.AutoSize = True
        Me.lblENScript.Location = New System.Drawing.Point(8, 19)
        Me.lblENScript.Name = "lblENScript"
        Me.lblENScript.Size = New System.Drawing.Size(74, 13)
        Me.lblENScript.TabIndex = 0
        Me.lblENScript.Text = "ENScript Path"
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Location = New System.Drawing.Point(4, 53)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(78, 13)
        Me.lblDatabase.TabIndex = 1
        Me.lblDatabase.Text = "Database Path"
        '
        'tbENScriptPath
        '
        Me.tbENScriptPath.Location = New System.Drawing.Point(88, 16)
        Me.tbENScriptPath.Name = "tbENScriptPath"
        Me.tbENScriptPath.Size = New System.Drawing.Size(276, 20)
        Me.tbENScriptPath.TabIndex = 2
        '
        'tbDatabasePath
        '
        Me.tbDatabasePath.Location = New System.Drawing.Point(88, 50)
        Me.tbDatabasePath.Name = "tbDatabasePath"
        Me.tbDatabasePath.Size = New System.Drawing.Size(276, 20)
        Me.tbDatabasePath.TabIndex = 3
        '
        'pbENScriptPath
        '
        Me.pbENScriptPath.Location = New System.Drawing.Point(370, 16)
        Me.pbENScriptPath.Name = "pbENScriptPath"
        Me.pbENScriptPath.Size = New System.Drawing.Size(28, 23)
        Me.pbENScriptPath.TabIndex = 4
        Me.pbENScriptPath.Text = "..."
        Me.pbENScriptPath.UseVisualStyleBackColor = True
        '
        'pbDatabasePath
        '
        Me.pbDatabasePath.Location = New System.Drawing.Point(370, 48)
        Me.pbDatabasePath.Name = "pbDatabasePath"
        Me.pbDatabasePath.Size = New System.Drawing.Size(28, 23)
        Me.pbDatabasePath.TabIndex = 5
        Me.pbDatabasePath.Text = "..."
        Me.pbDatabasePath.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'dlgSettings
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(435, 174)
        Me.Controls.Add(Me.gbEverNote)
        Me.Controls.Add(Me.pbSaveFilesTo)
        Me.Controls.Add(Me.tbSaveFilesTo)
        Me.Controls.Add(Me.lblSaveFilesTo)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbEverNote.ResumeLayout(False)
        Me.gbEverNote.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblSaveFilesTo As System.Windows.Forms.Label
    Friend WithEvents tbSaveFilesTo As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pbSaveFilesTo As System.Windows.Forms.Button
    Friend WithEvents gbEverNote As System.Windows.Forms.GroupBox
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents lblENScript As System.Windows.Forms.Label
    Friend WithEvents pbDatabasePath As System.Windows.Forms.Button
    Friend WithEvents pbENScriptPath As System.Windows.Forms.Button
    Friend WithEvents tbDatabasePath As System.Windows.Forms.TextBox
    Friend WithEvents tbENScriptPath As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
