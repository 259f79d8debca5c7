<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SettingsTests
    Public Shared ReadOnly IniPath As String = Path.Combine(Path.GetDirectoryName(GetType(SnapIT.frmMain).Assembly.Location), "SnapIT.ini")

    Public Sub New()
        File.Delete(IniPath)
    End Sub

    <Fact>
    Public Sub IniFileRules()
        File.WriteAllLines(IniPath, {"[Settings]", "SaveToFile=maybe", "[EverNote]", "Notebook=Old", "ENScriptPath=/x"})
        Assert.Equal("/x", SnapIT.modShared.clsSnapITINI.GetString("Evernote", "enscriptpath", ""))
        Assert.Equal("none", SnapIT.modShared.clsSnapITINI.GetString("Evernote", "DatabasePath", "none"))
        Assert.True(SnapIT.modShared.clsSnapITINI.GetBoolean("Settings", "SaveToFile", True))
        Assert.True(SnapIT.modShared.clsSnapITINI.GetBoolean("Settings", "SendToEverNote", True))

        SnapIT.modShared.clsSnapITINI.WriteString("evernote", "NOTEBOOK", "New")
        SnapIT.modShared.clsSnapITINI.WriteString("EverNote", "DatabasePath", "/db")
        SnapIT.modShared.clsSnapITINI.WriteBoolean("Other", "Flag", False)
        Assert.Equal({"[Settings]", "SaveToFile=maybe", "[EverNote]", "NOTEBOOK=New", "ENScriptPath=/x", "DatabasePath=/db", "[Other]", "Flag=False"},
                     File.ReadAllLines(IniPath))
        Assert.False(SnapIT.modShared.clsSnapITINI.GetBoolean("Other", "Flag", True))
    End Sub

    <Fact>
    Public Sub SettingsDialogLoadsAndOkSaves()
        File.WriteAllLines(IniPath, {"[Settings]", "SaveTo=/pictures", "[Evernote]", "ENScriptPath=/bin/ENScript", "DatabasePath=/notes.exb"})
        Dim dlg As New SnapIT.dlgSettings
        Dim strLoaded As String = Nothing
        AddHandler dlg.Shown, Sub()
                                  strLoaded = dlg.tbSaveFilesTo.Text & "|" & dlg.tbENScriptPath.Text & "|" & dlg.tbDatabasePath.Text
                                  dlg.tbSaveFilesTo.Text = "/snaps"
                                  dlg.tbENScriptPath.Text = "/stubs/ENScript"
                                  dlg.tbDatabasePath.Text = "/db.exb"
                                  dlg.OK_Button.PerformClick()
                              End Sub
        Assert.Equal(DialogResult.OK, dlg.ShowDialog())
        Assert.Equal("/pictures|/bin/ENScript|/notes.exb", strLoaded)
        Assert.Equal("/snaps", SnapIT.modShared.clsSnapITINI.GetString("Settings", "SaveTo", ""))
        Assert.Equal("/stubs/ENScript", SnapIT.modShared.clsSnapITINI.GetString("EverNote", "ENScriptPath", ""))
        Assert.Equal("/db.exb", SnapIT.modShared.clsSnapITINI.GetString("EverNote", "DatabasePath", ""))
    End Sub

    <Fact>
    Public Sub SettingsDialogCancelWritesNothing()
        Dim dlg As New SnapIT.dlgSettings
        AddHandler dlg.Shown, Sub()
                                  dlg.tbSaveFilesTo.Text = "/snaps"
                                  dlg.Cancel_Button.PerformClick()
                              End Sub
        Assert.Equal(DialogResult.Cancel, dlg.ShowDialog())
        Assert.False(File.Exists(IniPath))
    End Sub

    <Fact>
    Public Sub AboutDialogOpensAndClosesWithOk()
        Dim dlg As New SnapIT.dlgAbout
        Dim bShown As Boolean = False
        AddHandler dlg.Shown, Sub()
                                  bShown = True
                                  dlg.OK_Button.PerformClick()
                              End Sub
        Assert.Equal(DialogResult.OK, dlg.ShowDialog())
        Assert.True(bShown)
    End Sub
End Class
