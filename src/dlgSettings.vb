' Lets the user view and edit three stored paths: a folder to save files to, a script executable
' and a database file, all held in the shared INI object. On load, each text box is filled from
' its key in the "Settings" or "EverNote" section, with an empty string as the fallback. The
' browse buttons change only the text boxes, and nothing is stored until OK writes all three boxes
' back under the same section and key names. Cancel closes without writing.
Option Strict On
Option Explicit On
Option Infer Off

Public Class dlgSettings

#Region "Event handlers for saving and loading settings"

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        ' Each box's text is written as it stands, even when empty, so the stored values always
        ' match what the user last saw.
        modShared.clsSnapITINI.WriteString("Settings", "SaveTo", tbSaveFilesTo.Text)

        modShared.clsSnapITINI.WriteString("EverNote", "ENScriptPath", tbENScriptPath.Text)
        modShared.clsSnapITINI.WriteString("EverNote", "DatabasePath", tbDatabasePath.Text)

        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tbSaveFilesTo.Text = modShared.clsSnapITINI.GetString("Settings", "SaveTo", "")

        tbENScriptPath.Text = modShared.clsSnapITINI.GetString("EverNote", "ENScriptPath", "")
        tbDatabasePath.Text = modShared.clsSnapITINI.GetString("EverNote", "DatabasePath", "")
    End Sub

#End Region

#Region "File Path buttons"

    Private Sub pbSaveFilesTo_Click(sender As System.Object, e As System.EventArgs) Handles pbSaveFilesTo.Click
        ' The chosen folder replaces the box text only when the browser returns OK, so cancelling
        ' keeps the previous text.
        Dim fbdSelect As New FolderBrowserDialog()
        fbdSelect.Description = "Select the folder"
        fbdSelect.ShowNewFolderButton = True
        Dim fbdResult As DialogResult = fbdSelect.ShowDialog()
        If fbdResult = Windows.Forms.DialogResult.OK Then
            tbSaveFilesTo.Text = fbdSelect.SelectedPath
        End If
    End Sub

    Private Sub pbENScriptPath_Click(sender As System.Object, e As System.EventArgs) Handles pbENScriptPath.Click
        Dim ofdENScriptPath As New OpenFileDialog()
        ofdENScriptPath.Title = "Select the ENScript.exe file"
        ofdENScriptPath.Filter = "Application (*.exe)|*.exe"
        ' The picker starts from the stored INI value, not the text box, so a path typed or picked
        ' since loading is not used as the starting file.
        ofdENScriptPath.FileName = modShared.clsSnapITINI.GetString("EverNote", "ENScriptPath", "")

        Dim ofdENScriptPathResult As DialogResult = ofdENScriptPath.ShowDialog()
        If ofdENScriptPathResult = Windows.Forms.DialogResult.OK Then
            tbENScriptPath.Text = ofdENScriptPath.FileName
        End If

    End Sub

    Private Sub pbDatabasePath_Click(sender As System.Object, e As System.EventArgs) Handles pbDatabasePath.Click

        Dim ofdDatabasePath As New OpenFileDialog()
        ofdDatabasePath.Title = "Select the EverNote database file"
        ofdDatabasePath.Filter = "Evernote Database (*.exb)|*.exb"
        ' As with the script picker, the starting file comes from the stored value rather than the
        ' current box text.
        ofdDatabasePath.FileName = modShared.clsSnapITINI.GetString("EverNote", "DatabasePath", "")

        Dim ofdDatabasePathResult As DialogResult = ofdDatabasePath.ShowDialog()
        If ofdDatabasePathResult = Windows.Forms.DialogResult.OK Then
            tbDatabasePath.Text = ofdDatabasePath.FileName
        End If

    End Sub

#End Region


End Class
