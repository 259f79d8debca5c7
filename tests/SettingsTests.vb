''' <summary>
''' Checks the INI rules directly through clsSnapITINI, and the Settings dialog through the main
''' window. The first test starts from a hand-written file and compares the exact lines after the
''' writes. It pins down case-insensitive lookup, insertion at the end of an existing section,
''' appending a new section, and Boolean fallback on values that are unparsable or missing. The
''' dialog tests edit fields inside the modal loop through WhenShown, press OK or Cancel, and then
''' check the file and whether the main window's store boxes are enabled.
''' </summary>
Public Class SettingsTests
    Inherits MainWindowTest

    <Fact>
    Public Sub IniFileRules()
        File.WriteAllLines(IniPath, {"[Settings]", "SaveToFile=maybe", "[EverNote]", "Notebook=Old", "ENScriptPath=/x"})
        Assert.Equal("/x", SnapIT.modShared.clsSnapITINI.GetString("Evernote", "enscriptpath", ""))
        Assert.Equal("none", SnapIT.modShared.clsSnapITINI.GetString("Evernote", "DatabasePath", "none"))
        ' "maybe" doesn't parse, so the default True comes back; the next line gets its default
        ' because the key is missing.
        Assert.True(SnapIT.modShared.clsSnapITINI.GetBoolean("Settings", "SaveToFile", True))
        Assert.True(SnapIT.modShared.clsSnapITINI.GetBoolean("Settings", "SendToEverNote", True))

        SnapIT.modShared.clsSnapITINI.WriteString("evernote", "NOTEBOOK", "New")
        SnapIT.modShared.clsSnapITINI.WriteString("EverNote", "DatabasePath", "/db")
        SnapIT.modShared.clsSnapITINI.WriteBoolean("Other", "Flag", False)
        ' Notebook was replaced in place as NOTEBOOK. DatabasePath went after ENScriptPath, the
        ' section's last key, and [Other] was appended at the end.
        Assert.Equal({"[Settings]", "SaveToFile=maybe", "[EverNote]", "NOTEBOOK=New", "ENScriptPath=/x", "DatabasePath=/db", "[Other]", "Flag=False"},
                     File.ReadAllLines(IniPath))
        Assert.False(SnapIT.modShared.clsSnapITINI.GetBoolean("Other", "Flag", True))
    End Sub

    <Fact>
    Public Sub SettingsLoadsTheSavedValuesAndOkSavesAndRechecksAvailability()
        Start("[Evernote]", "ENScriptPath=/bin/ENScript", "DatabasePath=/notes.exb")
        ' Only EverNote paths are set and there is no SaveTo folder, so saving to a file starts
        ' disabled.
        Assert.False(frm.cbSaveToFile.Enabled)
        Dim dlg As SnapIT.dlgSettings = SnapIT.My.MyProject.Forms.dlgSettings
        Dim strLoaded As String = Nothing
        WhenShown(dlg, Sub()
            strLoaded = dlg.tbSaveFilesTo.Text & "|" & dlg.tbENScriptPath.Text & "|" & dlg.tbDatabasePath.Text
            dlg.tbSaveFilesTo.Text = Folder
            dlg.tbDatabasePath.Text = "/db.exb"
            dlg.OK_Button.PerformClick()
        End Sub)
        frm.SettingsToolStripMenuItem.PerformClick()

        ' The file had no SaveTo key, so the folder box loaded empty.
        Assert.Equal("|/bin/ENScript|/notes.exb", strLoaded)
        Assert.Equal(Folder, SnapIT.modShared.clsSnapITINI.GetString("Settings", "SaveTo", ""))
        ' The lookup matches the file's [Evernote] header despite the different case.
        Assert.Equal("/bin/ENScript", SnapIT.modShared.clsSnapITINI.GetString("EverNote", "ENScriptPath", ""))
        Assert.Equal("/db.exb", SnapIT.modShared.clsSnapITINI.GetString("EverNote", "DatabasePath", ""))
        Assert.True(frm.cbSaveToFile.Enabled)
        Assert.True(frm.cbEvernote.Enabled)
    End Sub

    <Fact>
    Public Sub SettingsCancelWritesNothing()
        Start()
        Dim dlg As SnapIT.dlgSettings = SnapIT.My.MyProject.Forms.dlgSettings
        WhenShown(dlg, Sub()
            dlg.tbSaveFilesTo.Text = Folder
            dlg.Cancel_Button.PerformClick()
        End Sub)
        frm.SettingsToolStripMenuItem.PerformClick()
        ' After Cancel, no settings file may have been created at all.
        Assert.False(File.Exists(IniPath))
        Assert.False(frm.cbSaveToFile.Enabled)
    End Sub
End Class
