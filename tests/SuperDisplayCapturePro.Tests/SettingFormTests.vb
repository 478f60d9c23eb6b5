''' <summary>
''' Tests the Setting window that a double-click on the main window opens. xUnit builds a new
''' instance for each test, so the field initialisers write a fresh setting.ini with a new temp
''' folder and show a new main form. The constructor then opens the window with real xdotool clicks,
''' and Dispose closes every form afterwards. Tests change the controls directly or through typed
''' keys, then check the window, setting.ini and the shared globals.
''' </summary>
Public Class SettingFormTests
    Implements IDisposable

    Private ReadOnly Folder As String = NewFolder()
    Private ReadOnly Setting As String() = SettingLines(Keys.F12, "pre_", 7, "_suf", 3, "JPEG", Folder)
    ''' <summary>
    ''' Field initialisers run before the constructor body, so Main is already shown when the
    ''' double-click is sent.
    ''' </summary>
    Private ReadOnly Main As MainForm = ShowMain(Setting)
    Private ReadOnly Window As SettingForm

    ''' <summary>
    ''' Each test starts with the Setting window that a double-click on the main window opens.
    ''' </summary>
    Sub New()
        ' Two clicks 80 ms apart at the window's centre make a double-click.
        Click(Main, "--repeat 2 --delay 80")
        ' Single throws if the double-click opened no Setting window or more than one.
        Window = Application.OpenForms.OfType(Of SettingForm).Single()
    End Sub

    <Fact>
    Sub DoubleClickOpensSettingsAtTheMainWindowWithCurrentValues()
        Assert.Same(Main, Window.Owner)
        Assert.Equal(Main.Location, Window.Location)
        Assert.Equal({"F12", "pre_", "7", "3", "_suf", "JPEG", Folder},
                     {Window.CaptureKeyTextBox.Text, Window.PrefixTextBox.Text, Window.StartIndexTextBox.Text, CStr(Window.DigitComboBox.SelectedItem),
                      Window.SuffixTextBox.Text, CStr(Window.ImageFormatComboBox.SelectedItem), Window.SavePathTextBox.Text})
    End Sub

    <Fact>
    Sub KeyPressedInTheKeyBoxBecomesTheCaptureKey()
        Click(Window.CaptureKeyTextBox)
        Xdo("keydown q")
        ' The box still shows the old key while q is held, so the key is taken on release.
        Assert.Equal("F12", Window.CaptureKeyTextBox.Text)
        Xdo("keyup q")
        Assert.Equal("Q", Window.CaptureKeyTextBox.Text)
        ' The global changes at once, before any Save.
        Assert.Equal(Keys.Q, CType(gCaptureKey, Keys))
    End Sub

    <Fact>
    Sub StartIndexTakesOnlyDigitsAndBackspace()
        Window.StartIndexTextBox.Text = ""
        Click(Window.StartIndexTextBox)
        Xdo("type 4a2")
        Assert.Equal("42", Window.StartIndexTextBox.Text)
        Xdo("key BackSpace")
        Assert.Equal("4", Window.StartIndexTextBox.Text)
    End Sub

    <Fact>
    Sub SaveWritesSettingIniAndShowsTheNewNextFileName()
        Window.PrefixTextBox.Text = "new_"
        Window.StartIndexTextBox.Text = "42"
        Window.DigitComboBox.SelectedItem = "5"
        Window.SuffixTextBox.Text = ""
        Window.ImageFormatComboBox.SelectedItem = "BMP"
        Click(Window.SaveButton)
        Assert.True(Window.IsDisposed)
        Assert.Equal(SettingLines(Keys.F12, "new_", 42, "", 5, "BMP", Folder), ReadSettingLines())
        ' Five digits pad 42 to 00042, and the empty suffix adds nothing to the name.
        Assert.Equal("Next file name：new_00042", Main.NextIndexLabel.Text)
    End Sub

    <Fact>
    Sub SaveWithEmptyOrTooLargeStartIndexOrMissingFolderShowsEachErrorAndSavesNothing()
        Window.PrefixTextBox.Text = "changed_"
        Window.StartIndexTextBox.Text = ""
        ' PerformClick saves on this thread, and the closer timer still ticks inside each modal
        ' box, so the count is the number of boxes shown.
        Assert.Equal(1, BoxesClosedDuring(AddressOf Window.SaveButton.PerformClick))
        Window.SavePathTextBox.Text = "/no/such/folder"
        ' An empty index and a missing folder give two boxes, one for each problem.
        Assert.Equal(2, BoxesClosedDuring(AddressOf Window.SaveButton.PerformClick))
        Window.StartIndexTextBox.Text = "8"
        Assert.Equal(1, BoxesClosedDuring(AddressOf Window.SaveButton.PerformClick))
        Window.SavePathTextBox.Text = Folder
        ' This number is larger than Integer.MaxValue (2147483647).
        Window.StartIndexTextBox.Text = "12345678901"
        Assert.Equal(1, BoxesClosedDuring(AddressOf Window.SaveButton.PerformClick))
        Assert.False(Window.IsDisposed)
        Assert.Equal(Setting, ReadSettingLines())
        Assert.Equal("pre_", gPrefixText)
    End Sub

    <Fact>
    Sub CancelClosesWithoutSaving()
        Window.PrefixTextBox.Text = "changed_"
        Click(Window.CancellButton)
        Assert.True(Window.IsDisposed)
        Assert.Equal(Setting, ReadSettingLines())
        Assert.Equal("pre_", gPrefixText)
    End Sub

    ''' <summary>
    ''' Closes the windows a test leaves open, also when it fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The list is copied first, because closing a form changes OpenForms during the loop.
            form.Close()
        Next
    End Sub

End Class
