''' <summary>
''' Checks the main window end to end. The first test starts the whole application and watches it
''' from a timer. The others write setting.ini through ShowMain, hold the capture key with xdotool
''' through Press, and then inspect the saved files, the labels and any message boxes. Press pumps
''' the message loop while the key is down, so results can be read as soon as it returns.
''' </summary>
Public Class MainFormTests

    <Fact>
    Sub StartShowsSplashThenMainWindowWithNextFileName()
        ' The file is written directly, not through ShowMain, because here the application itself
        ' must create the splash and main forms.
        File.WriteAllLines(SettingPath, SettingLines(Keys.F12, "pre_", 12345, "_suf", 4, "PNG", "/no/such/folder"))
        Dim sawSplash As Boolean = False
        Dim labels As String() = Nothing
        ' After 20 seconds the watcher takes whatever labels are shown and closes the window, so a
        ' wrong label fails the assertions instead of hanging in Run.
        Dim deadline As Date = Date.Now.AddSeconds(20)
        ' A Forms timer ticks only while this thread pumps messages, so all of its checks run from
        ' inside Run below.
        Using watcher As New Timer With {.Interval = 50}
            AddHandler watcher.Tick, Sub()
                                         sawSplash = sawSplash OrElse Application.OpenForms.OfType(Of SplashScreen).Any(Function(f) f.Visible)
                                         Dim main As MainForm = Application.OpenForms.OfType(Of MainForm).FirstOrDefault()
                                         If main IsNot Nothing AndAlso main.Visible AndAlso (main.TotalCaptureLabel.Text.EndsWith("0000") OrElse Date.Now > deadline) Then
                                             labels = {main.NextIndexLabel.Text, main.TotalCaptureLabel.Text}
                                             main.Close()
                                         End If
                                     End Sub
            watcher.Start()
            SuperDisplayCapture_Pro.My.MyProject.Application.Run(New String() {})
        End Using
        Assert.True(sawSplash)
        ' Extra leading digits are cut off, and a missing save folder falls back to CaptureData.
        Assert.Equal({"Next file name：pre_2345_suf", "Total capture：0000"}, labels)
        Assert.Equal(CaptureDataPath, gSavePath)
    End Sub

    <Fact>
    Sub HeldKeyCapturesTheWindowAreaOnceAndReportsAFailedSave()
        Dim folder As String = NewFolder()
        Using main As MainForm = ShowMain(SettingLines(Keys.F12, "cap_", 7, "_x", 3, "PNG", folder))
            ' The key stays down over several ticks, so the single file below shows that one press
            ' gives one capture.
            Press("F12")
            Dim shot As String = Path.Combine(folder, "cap_007_x.png")
            Assert.Equal({shot}, Directory.GetFiles(folder))
            Using image As Image = Image.FromFile(shot)
                Assert.Equal(ImageFormat.Png.Guid, image.RawFormat.Guid)
                Assert.Equal(main.Size, image.Size)
            End Using
            Assert.Equal("Next file name：cap_008_x", main.NextIndexLabel.Text)
            Assert.Equal("Total capture：0001", main.TotalCaptureLabel.Text)
            ' With the folder gone, the next save fails: one message box appears and the index
            ' stays at 8.
            Directory.Delete(folder, True)
            Assert.Equal(1, BoxesClosedDuring(Sub() Press("F12")))
            Assert.Equal("Next file name：cap_008_x", main.NextIndexLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub EachFormatSavesItsFileTypeInCaptureDataWhenTheFolderIsMissing()
        ' The build makes CaptureData beside the program; here it is made empty beside the tests.
        If Directory.Exists(CaptureDataPath) Then Directory.Delete(CaptureDataPath, True)
        Directory.CreateDirectory(CaptureDataPath)
        ' Each pass shows a new form at index 1 with one digit, so the three files differ only in
        ' extension, and a count of three shows nothing else was written.
        For Each format As (Name As String, Extension As String, Type As ImageFormat) In
                {("GIF", ".gif", ImageFormat.Gif), ("JPEG", ".jpg", ImageFormat.Jpeg), ("BMP", ".bmp", ImageFormat.Bmp)}
            Using main As MainForm = ShowMain(SettingLines(Keys.F12, "shot", 1, "", 1, format.Name, "/no/such/folder"))
                Press("F12")
            End Using
            Using image As Image = Image.FromFile(Path.Combine(CaptureDataPath, "shot1" & format.Extension))
                Assert.Equal(format.Type.Guid, image.RawFormat.Guid)
            End Using
        Next
        Assert.Equal(3, Directory.GetFiles(CaptureDataPath).Length)
    End Sub

    ''' <summary>
    ''' Holds the key down over several timer ticks, then lets it go.
    ''' </summary>
    Private Sub Press(key As String)
        Xdo("keydown " & key)
        ' Xdo has already pumped 300 ms after keydown; this keeps the key held over more ticks
        ' before release.
        Pump(400)
        Xdo("keyup " & key)
    End Sub

End Class
