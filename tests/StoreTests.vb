''' <summary>
''' Checks storing a captured snapshot as a JPEG in the SaveTo folder and as a note through the
''' ENScript program in the stubs folder. The tests compare the lines of the database file against
''' the expected note fields, and count the JPEGs left in the folder. StartWithEverNote writes
''' settings with both targets configured before the window opens. Other tests cover which store
''' options the settings enable, and that the checked boxes persist across restarts.
''' </summary>
Public Class StoreTests
    Inherits MainWindowTest

    ' CodeBase is the build folder, also where the test runner runs a shadow copy.
    Private Shared ReadOnly ENScriptPath As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(StoreTests).Assembly.CodeBase).LocalPath), "..", "..", "..", "..", "stubs", "ENScript"))
    Private Shared ReadOnly DatabasePath As String = Path.Combine(Folder, "notes.exb")

    Private Sub StartWithEverNote()
        Start("[Settings]", "SaveTo=" & Folder, "[EverNote]", "ENScriptPath=" & ENScriptPath, "DatabasePath=" & DatabasePath)
    End Sub

    Private Function Jpegs() As String()
        Return Directory.GetFiles(Folder, "*.jpg")
    End Function

    <Fact>
    Public Sub SaveToFileStoresTheSnapshotAsJpegInTheFolder()
        Start("[Settings]", "SaveTo=" & Folder)
        frm.cbSaveToFile.Checked = True
        frm.pbCapture.PerformClick()
        Assert.True(frm.pbStoreImage.Enabled)
        frm.pbStoreImage.PerformClick()

        ' The JPEG is expected to be named after tbSnapshot's text, and it must be the only JPEG
        ' in the folder.
        Dim strJpeg As String = Path.Combine(Folder, frm.tbSnapshot.Text & ".jpg")
        Assert.Equal({strJpeg}, Jpegs())
        Using img As Image = Image.FromFile(strJpeg)
            Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
            ' JPEG is lossy, so red is checked within ranges rather than exactly.
            Assert.InRange(Colour(img).R, 200, 255)
            Assert.InRange(Colour(img).B, 0, 50)
        End Using
    End Sub

    <Fact>
    Public Sub SaveToEverNoteAloneMakesANoteAndRemovesTheJpeg()
        StartWithEverNote()
        frm.cbEvernote.Checked = True
        frm.tbNotebook.Text = "Trips"
        frm.tbTitle.Text = "Say ""hi"""
        frm.tbTags.Text = "sun, sea"
        frm.pbCapture.PerformClick()
        frm.pbStoreImage.PerformClick()

        ' The attachment is expected as a copy in a ".files" folder beside the database.
        Dim strCopy As String = DatabasePath & ".files" & Path.DirectorySeparatorChar & frm.tbSnapshot.Text & ".jpg"
        ' The expected lines show quotes dropped from the title, and tags split at the comma with
        ' their leading space kept.
        Assert.Equal({"note", "notebook=Trips", "title=Say hi", "tag=sun", "tag= sea", "attachment=" & strCopy}, File.ReadAllLines(DatabasePath))
        Assert.True(File.Exists(strCopy))
        ' With only EverNote checked, no JPEG may remain in the folder.
        Assert.Empty(Jpegs())
        ' The notebook used is expected to be saved to the settings.
        Assert.Equal("Trips", SnapIT.modShared.clsSnapITINI.GetString("EverNote", "Notebook", ""))
    End Sub

    <Fact>
    Public Sub NoteCommandLeavesOutEmptyNotebookAndTitleAndSplitsTagsAtCommas()
        StartWithEverNote()
        frm.cbEvernote.Checked = True
        frm.cbSaveToFile.Checked = True
        frm.tbTags.Text = "a""b,,c"
        frm.pbCapture.PerformClick()
        frm.pbStoreImage.PerformClick()

        ' Empty notebook and title give no lines; the tags "a"b,,c" give ab, an empty tag and c.
        ' Only the first four lines are compared.
        Assert.Equal({"note", "tag=ab", "tag=", "tag=c"}, File.ReadAllLines(DatabasePath).Take(4))
        ' With SaveToFile also checked, the JPEG stays.
        Assert.Single(Jpegs())
    End Sub

    <Fact>
    Public Sub StoreBoxesAreRememberedAndRestoredAtTheNextStart()
        StartWithEverNote()
        frm.cbSaveToFile.Checked = True
        frm.cbEvernote.Checked = True
        ' Disposed here because the base Dispose only disposes the last window.
        frm.Dispose()

        ' Start with no lines keeps the file the first window wrote, since only the constructor
        ' deletes it.
        Start()
        Assert.True(frm.cbSaveToFile.Checked)
        Assert.True(frm.cbEvernote.Checked)
        frm.cbEvernote.Checked = False
        ' Unchecking is expected to be written to the settings file at once.
        Assert.False(SnapIT.modShared.clsSnapITINI.GetBoolean("Settings", "SendToEverNote", True))
    End Sub

    <Fact>
    Public Sub AvailabilityFollowsTheFolderAndENScriptSettings()
        ' ENScriptPath alone leaves both store options disabled.
        Start("[EverNote]", "ENScriptPath=" & ENScriptPath)
        Assert.False(frm.cbSaveToFile.Enabled)
        Assert.False(frm.cbEvernote.Enabled)
        frm.Dispose()

        Start("[Settings]", "SaveTo=" & Folder)
        Assert.True(frm.cbSaveToFile.Enabled)
        Assert.False(frm.cbEvernote.Enabled)
        Assert.False(frm.tbNotebook.Enabled)

        ' The box can be checked even while disabled, yet the store button is expected to stay
        ' disabled after capture.
        frm.cbEvernote.Checked = True
        frm.pbCapture.PerformClick()
        Assert.False(frm.pbStoreImage.Enabled)
    End Sub
End Class
