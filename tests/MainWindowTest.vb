<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: each starts with no settings file, and opens the main window as the program
''' does, with two stand-in cameras showing red and blue.
''' </summary>
Public MustInherit Class MainWindowTest
    Implements IDisposable

    ''' <summary>
    ''' This path matches the one clsSnapITINI builds from the program assembly's folder, so the
    ''' tests and the program use the same file.
    ''' </summary>
    Public Shared ReadOnly IniPath As String = Path.Combine(Path.GetDirectoryName(GetType(SnapIT.frmMain).Assembly.Location), "SnapIT.ini")
    Public Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "snapit-tests")
    Protected frm As SnapIT.frmMain

    Protected Sub New()
        ' File.Delete does nothing when the file is missing; the folder is emptied and recreated
        ' so that JPEG counts start at zero.
        File.Delete(IniPath)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
    End Sub

    Protected Sub Start(ParamArray strIniLines() As String)
        If strIniLines.Length > 0 Then File.WriteAllLines(IniPath, strIniLines)
        ' Set before the form is constructed, red path first and then blue, joined with ':'.
        Environment.SetEnvironmentVariable("SNAPIT_CAMERAS", Camera(Color.Red) & ":" & Camera(Color.Blue))
        frm = New SnapIT.frmMain
        frm.Show()
        ' DoEvents lets pending window messages run before the test's assertions.
        Application.DoEvents()
    End Sub

    Private Shared Function Camera(ByVal clr As Color) As String
        Dim strPath As String = Path.Combine(Folder, "camera-" & clr.Name & ".png")
        ' The image is 32 by 24, so the pixel Colour samples at (1,1) lies inside it.
        Using bmp As New Bitmap(32, 24)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(clr)
            End Using
            bmp.Save(strPath, Imaging.ImageFormat.Png)
        End Using
        Return strPath
    End Function

    ' Runs act once the dialog is up, inside its modal loop.
    Protected Shared Sub WhenShown(ByVal dlg As Form, ByVal act As Action)
        Dim onIdle As EventHandler = Nothing
        ' onIdle is declared first as Nothing so the lambda can refer to itself; it removes itself
        ' before act runs, so act runs only once.
        onIdle = Sub()
                     ' Idle also fires inside the dialog's modal loop; idle events before the
                     ' dialog is visible are ignored.
                     If dlg.Visible Then
                         RemoveHandler Application.Idle, onIdle
                         act()
                     End If
                 End Sub
        AddHandler Application.Idle, onIdle
    End Sub

    Protected Shared Function Colour(ByVal img As Image) As Color
        Return CType(img, Bitmap).GetPixel(1, 1)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' frm stays Nothing when a test never calls Start.
        If frm IsNot Nothing Then frm.Dispose()
    End Sub
End Class
