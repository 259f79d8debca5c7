' Shows a live preview from a Video for Windows capture driver inside a picture box, grabs still
' frames through the clipboard, and stores them as timestamped JPEG files or passes them to an
' external note-creation script. Load fills the source list and starts a preview. Picking a source
' tears down the capture window held in hWnd and builds a new one for that driver. The store
' button stays disabled until a frame has been captured and an enabled, checked destination
' exists. SetAvailability and SetStoreButton must be rerun whenever the INI settings or checkboxes
' change.
Imports System.IO
Imports Microsoft.Win32


Public Class frmMain
    ' Constants for API functions
    Private Const WS_CHILD = &H40000000
    Private Const WS_VISIBLE = &H10000000
    Private Const SWP_NOMOVE = &H2S
    Private Const SWP_NOSIZE = 1
    Private Const SWP_NOZORDER = &H4S
    Private Const HWND_BOTTOM = 1
    Private Const WM_CAP_START = &H400S
    ''' <summary>
    ''' Capture messages are fixed offsets from WM_USER (&amp;H400), as defined for avicap32 capture
    ''' windows.
    ''' </summary>
    Private Const WM_CAP_DRIVER_CONNECT = WM_CAP_START + 10
    Private Const WM_CAP_DRIVER_DISCONNECT = WM_CAP_START + 11
    Private Const WM_CAP_EDIT_COPY = WM_CAP_START + 30
    Private Const WM_CAP_SEQUENCE = WM_CAP_START + 62
    Private Const WM_CAP_FILE_SAVEAS = WM_CAP_START + 23
    Private Const WM_CAP_SET_SCALE = WM_CAP_START + 53
    Private Const WM_CAP_SET_PREVIEWRATE = WM_CAP_START + 52
    Private Const WM_CAP_SET_PREVIEW = WM_CAP_START + 50

    ' API functions declarations
    Declare Function capGetDriverDescriptionA Lib "avicap32.dll" ( _
            ByVal wDriverIndex As Short, _
            ByVal lpszName As String, _
            ByVal cbName As Integer, _
            ByVal lpszVer As String, _
            ByVal cbVer As Integer) As Boolean

    ''' <summary>
    ''' Returns the new capture window's handle as an Integer, or zero if the window could not be
    ''' created.
    ''' </summary>
    Declare Function capCreateCaptureWindowA Lib "avicap32.dll" ( _
            ByVal lpszWindowName As String, _
            ByVal dwStyle As Integer, _
            ByVal x As Integer, _
            ByVal y As Integer, _
            ByVal nWidth As Integer, _
            ByVal nHeight As Short, _
            ByVal hWnd As Integer, _
            ByVal nID As Integer) As Integer

    ''' <summary>
    ''' lParam is marshaled AsAny so callers can pass a plain 0 where the message takes no pointer.
    ''' </summary>
    Declare Function SendMessage Lib "user32" Alias "SendMessageA" ( _
            ByVal hwnd As Integer, _
            ByVal Msg As Integer, _
            ByVal wParam As Integer, _
            <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.AsAny)> ByVal lParam As Object) As Integer

    Declare Function SetWindowPos Lib "user32" ( _
            ByVal hwnd As Integer, _
            ByVal hWndInsertAfter As Integer, _
            ByVal x As Integer, _
            ByVal y As Integer, _
            ByVal cx As Integer, _
            ByVal cy As Integer, _
            ByVal wFlags As Integer) As Integer

    Declare Function DestroyWindow Lib "user32" ( _
            ByVal hndw As Integer) As Boolean
    ' Private variables
    Dim intVideoSource As Integer
    ''' <summary>
    ''' Handle of the current capture window, shared by PreviewVideo, CaptureImage and
    ''' StopPreviewWindow; it is replaced on every source change.
    ''' </summary>
    Dim hWnd As Integer


    ''' <summary>
    ''' Becomes True after the first frame actually arrives as a bitmap and is never reset, so it
    ''' gates the store button for the rest of the session.
    ''' </summary>
    Dim bFirstCapture As Boolean
    ' Form load event
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.pbStoreImage.Enabled = False
        bFirstCapture = False
        ' Only when at least one driver answered; otherwise the combo stays empty and no preview
        ' window is created.
        If ListVideoSources() Then
            'Display first source and preview
            cmbVideoSource.SelectedIndex = 0
            cmbVideoSource_SelectedIndexChanged(sender, e)
        End If
        'Set checkboxes and textboxes from last run
        Me.cbEvernote.Checked = modShared.clsSnapITINI.GetBoolean("Settings", "SendToEverNote", False)
        Me.cbSaveToFile.Checked = modShared.clsSnapITINI.GetBoolean("Settings", "SaveToFile", False)
        Me.tbNotebook.Text = modShared.clsSnapITINI.GetString("EverNote", "Notebook", "")


        ' Runs after the stored values are applied, so destinations lacking configured paths end
        ' up disabled even if they were saved as checked.
        SetAvailability()
    End Sub

    ' Free resource
    Private Sub StopPreviewWindow()
        ' Disconnect uses the current intVideoSource, so this must run before that field is
        ' changed.
        SendMessage(hWnd, WM_CAP_DRIVER_DISCONNECT, intVideoSource, 0)
        DestroyWindow(hWnd)
    End Sub

    ' Get the list of video sources in the dropdown box
    Private Function ListVideoSources() As Boolean
        Dim strName As String
        Dim strVer As String
        Dim intCounter As Integer
        Dim bReturnValue As Boolean

        ' The API writes into these buffers, so they are pre-sized to the 80 characters passed as
        ' cbName and cbVer.
        strName = Space(80)
        strVer = Space(80)
        bReturnValue = False

        ' Polls driver indices 0 through 9; the result is True if any index returns a description.
        For intCounter = 0 To 9
            If capGetDriverDescriptionA(intCounter, strName, _
                    80, strVer, 80) Then
                ' Trim removes the surrounding spaces left over from the padded buffer.
                cmbVideoSource.Items.Add(strName.Trim)
                bReturnValue = True
            End If
        Next
        Return bReturnValue
        ' Other driver description retrieval methods
        ' Registry: HKLM\System\CurrentControlSet\Services\class\VfWWDM
        ' or
        ' Registry: HKLM\System\CurrentControlSet\Control\MediaByCategory\
        ' Video Capture

    End Function

    ' Capture image
    Private Sub CaptureImage()
        Dim objOldClipboardData As IDataObject
        Dim objClipData As IDataObject
        Dim imgImage As Image

        ' Ensures there is a data object to save, so the user's clipboard can be restored after
        ' the frame copy replaces it.
        If Clipboard.GetDataObject() Is Nothing Then
            Clipboard.SetDataObject(New DataObject())
        End If

        objOldClipboardData = Clipboard.GetDataObject()
        ' The capture window places its current frame on the clipboard, overwriting whatever the
        ' user had there.
        SendMessage(hWnd, WM_CAP_EDIT_COPY, 0, 0)

        'Update text with new filename
        tbSnapshot.Text = CaptureName()

        objClipData = Clipboard.GetDataObject()
        ' If no bitmap arrived, the picture and bFirstCapture keep their old values, although
        ' tbSnapshot already holds a new name.
        If objClipData.GetDataPresent(GetType(Bitmap)) Then
            imgImage = objClipData.GetData(GetType(Bitmap))
            picSnapshot.Image = imgImage
            bFirstCapture = True
        End If

        If Not objOldClipboardData Is Nothing Then
            Try
                ' Passing True keeps the restored data on the clipboard after the application
                ' exits; on failure the message is shown and the clipboard is emptied.
                Clipboard.SetDataObject(objOldClipboardData, True)
            Catch ex As Exception
                MsgBox(ex.Message)
                Clipboard.Clear()
            End Try
        End If
    End Sub

    ' Preview video
    Private Sub PreviewVideo(ByVal picLive As PictureBox)
        ' The window starts at zero size as a visible child of picLive; SetWindowPos sizes it
        ' after the driver connects.
        hWnd = capCreateCaptureWindowA(intVideoSource, _
                WS_VISIBLE Or WS_CHILD, 0, 0, 0, 0, _
                picLive.Handle.ToInt32, 0)

        ' A nonzero reply means the driver connected; scaling stretches frames to the window, and
        ' the preview rate is in milliseconds, so 30 gives about 33 frames per second.
        If SendMessage(hWnd, WM_CAP_DRIVER_CONNECT, intVideoSource, 0) Then
            SendMessage(hWnd, WM_CAP_SET_SCALE, True, 0)
            SendMessage(hWnd, WM_CAP_SET_PREVIEWRATE, 30, 0)
            SendMessage(hWnd, WM_CAP_SET_PREVIEW, True, 0)
            ' With SWP_NOMOVE and SWP_NOZORDER set, only the width and height are applied, making
            ' the preview fill picLive.
            SetWindowPos(hWnd, HWND_BOTTOM, 0, 0, _
                picLive.Width, picLive.Height, _
                SWP_NOMOVE Or SWP_NOZORDER)
        Else
            ' Without a driver connection no preview is shown.
            DestroyWindow(hWnd)
        End If
    End Sub

    ' When the combo box selection has been made, display result
    Private Sub cmbVideoSource_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVideoSource.SelectedIndexChanged
        StopPreviewWindow()
        intVideoSource = cmbVideoSource.SelectedIndex
        PreviewVideo(picLiveFeed)
    End Sub

    Private Sub pbCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbCapture.Click
        CaptureImage()
        ' Re-evaluated here because CaptureImage may just have set bFirstCapture.
        SetStoreButton()
    End Sub

    ''' <summary>
    ''' Builds year-month-day-hour.minute.second.millisecond, zero-padded; a capture at 9:05:07.042
    ''' gives the time part 09.05.07.042. Dots replace colons because the result becomes a Windows
    ''' file name.
    ''' </summary>
    Private Function CaptureName() As String
        Dim strCaptureName As String
        Dim dtNow As Date
        Dim strDateString As String
        Dim strTimeString As String
        dtNow = Now

        'Build dateString
        strDateString = dtNow.Year.ToString
        strDateString &= "-"
        strDateString &= PadInteger(dtNow.Month, 2, True)
        strDateString &= "-"
        strDateString &= PadInteger(dtNow.Day, 2, True)

        'Build TimeString
        strTimeString = PadInteger(dtNow.Hour, 2, True)
        strTimeString &= "."
        strTimeString &= PadInteger(dtNow.Minute, 2, True)
        strTimeString &= "."
        strTimeString &= PadInteger(dtNow.Second, 2, True)
        strTimeString &= "."
        strTimeString &= PadInteger(dtNow.Millisecond, 3, True)

        'Build CaptureName
        strCaptureName = strDateString
        strCaptureName &= "-"
        strCaptureName &= strTimeString

        Return strCaptureName

    End Function

    ''' <summary>
    ''' Pads to a minimum width and never truncates: (7, 2, True) gives "07", (42, 3, True) gives
    ''' "042", (7, 2, False) gives "70", and (123, 2, True) stays "123".
    ''' </summary>
    Private Function PadInteger(ByVal p_intValue As Integer, ByVal p_intDigits As Integer, ByVal p_bPrefix As Boolean) As String
        Dim strIntValue As String

        strIntValue = p_intValue.ToString

        While strIntValue.Length < p_intDigits
            If p_bPrefix Then
                strIntValue = "0" & strIntValue
            Else
                strIntValue = strIntValue & "0"
            End If
        End While

        Return strIntValue
    End Function

    Private Sub SetStoreButton()
        Dim bEnable As Boolean

        bEnable = False
        ' A store needs a captured frame plus at least one destination that is both enabled and
        ' checked.
        If Me.bFirstCapture Then
            If Me.cbSaveToFile.Enabled And Me.cbSaveToFile.Checked Then
                bEnable = True
            ElseIf Me.cbEvernote.Enabled And Me.cbEvernote.Checked Then
                bEnable = True
            End If
        End If
        Me.pbStoreImage.Enabled = bEnable
    End Sub

    Private Sub cbSaveToFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSaveToFile.CheckedChanged
        SetStoreButton()
        ' Each toggle is persisted immediately, so the next run restores it in frmMain_Load.
        modShared.clsSnapITINI.WriteBoolean("Settings", "SaveToFile", Me.cbSaveToFile.Checked)
    End Sub

    Private Sub cbEvernote_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEvernote.CheckedChanged
        SetStoreButton()
        modShared.clsSnapITINI.WriteBoolean("Settings", "SendToEverNote", Me.cbEvernote.Checked)
    End Sub

    Private Sub pbStoreImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbStoreImage.Click
        Dim strImageFilePath As String
        Dim strFileType As String

        strFileType = ".jpg"

        ' SaveTo cannot be empty here, because SetAvailability disables both destinations, and
        ' with them the store button, when it is.
        strImageFilePath = clsSnapITINI.GetString("Settings", "SaveTo", "")
        strImageFilePath = Path.Combine(strImageFilePath, Me.tbSnapshot.Text & strFileType)

        ' The JPEG is always written, even when only sending a note, because the script reads the
        ' image from a file; repeated stores of one capture overwrite the same name.
        Me.picSnapshot.Image.Save(strImageFilePath, Imaging.ImageFormat.Jpeg)

        If File.Exists(strImageFilePath) Then
            If Me.cbEvernote.Checked Then
                SendToEverNote(strImageFilePath)
            End If
            ' When saving to file was not requested, the file served only as input for the note
            ' and is removed.
            If Me.cbSaveToFile.Checked = False Then
                File.Delete(strImageFilePath)
            End If
        End If

    End Sub

    Private Sub SendToEverNote(ByVal p_strImageFilePath As String)
        Dim strENScriptPath As String
        Dim strENDatabasePath As String

        Dim strENCreateNoteSyntax As String

        strENScriptPath = clsSnapITINI.GetString("Evernote", "ENScriptPath", "")
        strENDatabasePath = clsSnapITINI.GetString("Evernote", "DatabasePath", "")

        strENCreateNoteSyntax = BuildENCreateNote(strENScriptPath, strENDatabasePath, _
                                p_strImageFilePath, Me.tbNotebook.Text, Me.tbTitle.Text, Me.tbTags.Text)

        ' Waiting for the script to finish keeps the image from being deleted while it is still
        ' being read.
        Shell(strENCreateNoteSyntax, AppWinStyle.Hide, True)

        ' The notebook name is remembered only after a send.
        clsSnapITINI.WriteString("Evernote", "Notebook", Me.tbNotebook.Text)

    End Sub

    Private Function BuildENCreateNote(ByVal p_ENScriptPath As String, _
                                       ByVal p_DatabasePath As String, _
                                       ByVal p_strContentFile As String, _
                                       ByVal p_strNotebook As String, _
                                       ByVal p_strTitle As String, _
                                       ByVal p_strTags As String) As String
        Dim strENCreateNote As String
        Dim strTags() As String
        Dim intCount As Integer

        ' Produces: "script" createnote /s "file" /d "database", then optional /n notebook, /i
        ' title and one /t per comma-separated tag. Double quotes are stripped from user text so
        ' it cannot end the quoting; tags "a, b" become /t "a" /t " b" with the space kept.
        strENCreateNote = """" & p_ENScriptPath & """"
        strENCreateNote = strENCreateNote & " " & "createnote /s " & """" & p_strContentFile & """"
        strENCreateNote = strENCreateNote & " " & "/d """ & p_DatabasePath & """"
        If p_strNotebook.Length > 0 Then
            strENCreateNote = strENCreateNote & " " & "/n " & """" & p_strNotebook.Replace("""", "") & """"
        End If
        If p_strTitle.Length > 0 Then
            strENCreateNote = strENCreateNote & " " & "/i " & """" & p_strTitle.Replace("""", "") & """"
        End If
        If p_strTags.Length > 0 Then
            strTags = p_strTags.Split(",")
            For intCount = 0 To UBound(strTags)
                strENCreateNote = strENCreateNote & " " & "/t " & """" & strTags(intCount).Replace("""", "") & """"
            Next

        End If

        Return strENCreateNote
    End Function


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    Public Sub SetAvailability()

        Dim bEverNoteFieldsEnabled As Boolean

        ' The note fields need both a script path and a SaveTo folder, since the image is written
        ' to that folder before the script runs.
        If clsSnapITINI.GetString("Evernote", "ENScriptPath", "") = "" Then
            bEverNoteFieldsEnabled = False
        Else
            bEverNoteFieldsEnabled = True
        End If
        If clsSnapITINI.GetString("Settings", "SaveTo", "") = "" Then
            bEverNoteFieldsEnabled = False
            Me.cbSaveToFile.Enabled = False
        Else
            Me.cbSaveToFile.Enabled = True
        End If
        Me.cbEvernote.Enabled = bEverNoteFieldsEnabled
        Me.tbNotebook.Enabled = bEverNoteFieldsEnabled
        Me.tbTitle.Enabled = bEverNoteFieldsEnabled
        Me.tbTags.Enabled = bEverNoteFieldsEnabled

    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click
        Dim dlgResult As DialogResult

        dlgResult = dlgSettings.ShowDialog()
        ' Availability and the store button are re-evaluated only when the settings dialog returns
        ' OK.
        If dlgResult = Windows.Forms.DialogResult.OK Then
            SetAvailability()
            SetStoreButton()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        dlgAbout.ShowDialog()
    End Sub
End Class
