''' <summary>
''' Drives the main window through its controls to check camera listing and preview, snapshot
''' capture, the About dialog and Exit. Each test calls Start first, so the window opens with no
''' settings file and two cameras whose images are solid red and solid blue. Colours are compared by
''' the ARGB value of one sampled pixel. The capture test also expects clipboard text set before the
''' click to survive it, and the store button to stay disabled when nothing is configured.
''' </summary>
Public Class MainFormTests
    Inherits MainWindowTest

    <Fact>
    Public Sub StartListsCamerasAndPreviewsTheChosenOne()
        Start()
        ' The driver's name ends at its NUL, as the list shows it.
        Assert.Equal({"Stand-in camera 0", "Stand-in camera 1"}, frm.cmbVideoSource.Items.Cast(Of String).Select(Function(s) s.Split(ChrW(0))(0)))
        ' A red pixel means the first camera is previewed as soon as the window starts.
        Assert.Equal(Color.Red.ToArgb, Colour(frm.picLiveFeed.BackgroundImage).ToArgb)

        frm.cmbVideoSource.SelectedIndex = 1
        Assert.Equal(Color.Blue.ToArgb, Colour(frm.picLiveFeed.BackgroundImage).ToArgb)
    End Sub

    <Fact>
    Public Sub CaptureShowsTheFrameNamedByTheTimeAndRestoresTheClipboard()
        Start()
        Clipboard.SetText("the user's text")
        ' Bracketing the click with two times lets the test check the name without knowing the
        ' exact moment of capture.
        Dim dtBefore As Date = Now
        frm.pbCapture.PerformClick()
        Dim dtAfter As Date = Now

        Assert.Equal(Color.Red.ToArgb, Colour(frm.picSnapshot.Image).ToArgb)
        ' ParseExact throws if the text departs from this pattern, failing the test.
        Dim dtName As Date = Date.ParseExact(frm.tbSnapshot.Text, "yyyy-MM-dd-HH.mm.ss.fff", CultureInfo.InvariantCulture)
        Assert.InRange(dtName, dtBefore, dtAfter)
        Assert.Equal("the user's text", Clipboard.GetText())
        Assert.False(frm.pbStoreImage.Enabled)
    End Sub

    <Fact>
    Public Sub AboutOpensAndClosesWithOk()
        Start()
        ' bShown can become true only if this default instance is the one that is made visible.
        Dim dlg As SnapIT.dlgAbout = SnapIT.My.MyProject.Forms.dlgAbout
        Dim bShown As Boolean = False
        WhenShown(dlg, Sub()
            bShown = True
            dlg.OK_Button.PerformClick()
        End Sub)
        ' The assertions below rely on this click returning only after the dialog has been shown
        ' and closed.
        frm.AboutToolStripMenuItem.PerformClick()
        Assert.True(bShown)
        Assert.False(dlg.Visible)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Start()
        frm.ExitToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
