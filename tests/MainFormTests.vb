Imports System.Drawing
Imports System.Globalization

Public Class MainFormTests
    Implements IDisposable

    Protected ReadOnly frm As SnapIT.frmMain

    Public Sub New()
        File.Delete(SettingsTests.IniPath)
        Environment.SetEnvironmentVariable("SNAPIT_CAMERAS", Camera(Color.Red) & ":" & Camera(Color.Blue))
        frm = New SnapIT.frmMain
        frm.Show()
        Application.DoEvents()
    End Sub

    Private Shared Function Camera(ByVal clr As Color) As String
        Dim strPath As String = Path.Combine(Path.GetTempPath(), "snapit-camera-" & clr.Name & ".png")
        Using bmp As New Bitmap(32, 24)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(clr)
            End Using
            bmp.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    Protected Shared Function Colour(ByVal img As Image) As Integer
        Return CType(img, Bitmap).GetPixel(1, 1).ToArgb
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub StartListsCamerasAndPreviewsTheChosenOne()
        ' The driver's name ends at its NUL, as the list shows it.
        Assert.Equal({"Stand-in camera 0", "Stand-in camera 1"}, frm.cmbVideoSource.Items.Cast(Of String).Select(Function(s) s.Split(ChrW(0))(0)))
        Assert.Equal(Color.Red.ToArgb, Colour(frm.picLiveFeed.BackgroundImage))

        frm.cmbVideoSource.SelectedIndex = 1
        Assert.Equal(Color.Blue.ToArgb, Colour(frm.picLiveFeed.BackgroundImage))
    End Sub

    <Fact>
    Public Sub CaptureShowsTheFrameNamedByTheTimeAndRestoresTheClipboard()
        Clipboard.SetText("the user's text")
        Dim dtBefore As Date = Now
        frm.pbCapture.PerformClick()
        Dim dtAfter As Date = Now

        Assert.Equal(Color.Red.ToArgb, Colour(frm.picSnapshot.Image))
        Dim dtName As Date = Date.ParseExact(frm.tbSnapshot.Text, "yyyy-MM-dd-HH.mm.ss.fff", CultureInfo.InvariantCulture)
        Assert.InRange(dtName, dtBefore, dtAfter)
        Assert.Equal("the user's text", Clipboard.GetText())
        Assert.False(frm.pbStoreImage.Enabled)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        frm.ExitToolStripMenuItem.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
