''' <summary>
''' This form serves as a capture frame: it reads naming and format settings from setting.ini, then
''' a timer polls a global hotkey. A press hides the form, copies the screen area beneath it to a
''' numbered image file, and restores it. CopyLockFlag lets each key press yield a single capture.
''' The file index and total count advance only after a save finishes without throwing.
''' </summary>
Public Class MainForm
    Private TotalCapture As Integer = 0
    Private CopyLockFlag As Boolean = False

    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As System.Windows.Forms.Keys) As Short

    ''' <summary>
    ''' The settings window is owned by this form and opens at its position.
    ''' </summary>
    Private Sub MainForm_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick

        Dim frmSetting As SettingForm = New SettingForm
        frmSetting.Owner = Me
        frmSetting.Location = Me.Location
        frmSetting.Show()
    End Sub

    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadSettingFile()
        Timer.Enabled = True
        Timer.Start()
    End Sub

    ''' <summary>
    ''' Each line's item index is its position in the file. The value is the text after the first
    ''' comma.
    ''' </summary>
    Public Sub ReadSettingFile()
        Dim aryLine As String() = New String(6) {}
        Dim intItemNum As Integer = 0
        Dim strPath As String = Application.StartupPath & "\setting.ini"

        Dim objReader As New System.IO.StreamReader(strPath, System.Text.Encoding.Default)

        While objReader.Peek() >= 0
            Dim strReadLine As String = objReader.ReadLine()
            aryLine = Split(strReadLine, ",")

            If strReadLine <> Nothing Then

                If intItemNum = 0 Then gCaptureKey = aryLine(1)
                If intItemNum = 1 Then gPrefixText = aryLine(1)
                If intItemNum = 2 Then gStartIndex = aryLine(1)
                If intItemNum = 3 Then gSuffixText = aryLine(1)
                If intItemNum = 4 Then gDigitNumder = aryLine(1)
                If intItemNum = 5 Then gImageFormat = aryLine(1)
                If intItemNum = 6 Then gSavePath = aryLine(1)
            End If
            ' The index advances even for empty lines, so a blank line shifts the later settings
            ' to other items.
            intItemNum += 1
        End While
        objReader.Close()

        ' If the save folder is missing, it falls back to CaptureData beside the executable.
        If IO.Directory.Exists(gSavePath) = False Then
            gSavePath = IO.Path.Combine(Application.StartupPath, "CaptureData")
        End If

    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        If Not CopyLockFlag Then
            ' A negative result means the high bit is set, which means the key is down right now.
            If 0 > GetAsyncKeyState(gCaptureKey) Then
                CopyLockFlag = True
                ' The form is made transparent first so it does not appear in its own capture.
                Me.Opacity = 0.0
                CopyFromScreen()
                Me.Opacity = 0.8
            End If
        Else
            ' The lock is released only once the key reports fully up, so holding the key does not
            ' repeat captures.
            If GetAsyncKeyState(gCaptureKey) = 0 Then
                CopyLockFlag = False
            End If
        End If

        Dim strFile As String
        ' With an index of 42 and gDigitNumder set to 4, this yields "0042", which is then wrapped
        ' by the prefix and suffix.
        strFile = Strings.Right("0000000" & gStartIndex, gDigitNumder)
        strFile = gPrefixText & strFile & gSuffixText

        NextIndexLabel.Text = "Next file name：" & strFile
        TotalCaptureLabel.Text = "Total capture：" & Format(TotalCapture, "0000")
    End Sub

    Private Sub CopyFromScreen()
        Try
            Dim strFile As String
            strFile = Strings.Right("0000000" & gStartIndex, gDigitNumder)
            strFile = gPrefixText & strFile & gSuffixText

            Dim gr As System.Drawing.Graphics
            ' The bitmap matches the form's size, and the copy starts at the form's screen
            ' position.
            Dim myBitmap As New System.Drawing.Bitmap(Me.Width, Me.Height)
            gr = System.Drawing.Graphics.FromImage(myBitmap)

            gr.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, myBitmap.Size)
            gr.Dispose()

            ' Any other format value saves nothing, yet the counters below still advance.
            If gImageFormat = "PNG" Then
                myBitmap.Save(IO.Path.Combine(gSavePath, strFile & ".png"), System.Drawing.Imaging.ImageFormat.Png)
            ElseIf gImageFormat = "GIF" Then
                myBitmap.Save(IO.Path.Combine(gSavePath, strFile & ".gif"), System.Drawing.Imaging.ImageFormat.Gif)
            ElseIf gImageFormat = "JPEG" Then
                myBitmap.Save(IO.Path.Combine(gSavePath, strFile & ".jpg"), System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf gImageFormat = "BMP" Then
                myBitmap.Save(IO.Path.Combine(gSavePath, strFile & ".bmp"), System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            myBitmap.Dispose()
            gStartIndex += 1
            TotalCapture += 1
        Catch ex As Exception
            MessageBox.Show("キャプチャを保存できませんでした。" & vbCrLf & ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
