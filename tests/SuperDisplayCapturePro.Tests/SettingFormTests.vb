Imports System.Linq

Public Class SettingFormTests
    Implements IDisposable

    Private ReadOnly Folder As String = NewFolder()
    Private ReadOnly Setting As String() = SettingLines(Keys.F12, "pre_", 7, "_suf", 3, "JPEG", Folder)

    <Fact>
    Sub DoubleClickOpensSettingsAtTheMainWindowWithCurrentValues()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        Assert.Same(main, form.Owner)
        Assert.Equal(main.Location, form.Location)
        Assert.Equal({"F12", "pre_", "7", "3", "_suf", "JPEG", Folder},
                     {form.CaptureKeyTextBox.Text, form.PrefixTextBox.Text, form.StartIndexTextBox.Text, CStr(form.DigitComboBox.SelectedItem),
                      form.SuffixTextBox.Text, CStr(form.ImageFormatComboBox.SelectedItem), form.SavePathTextBox.Text})
    End Sub

    <Fact>
    Sub KeyPressedInTheKeyBoxBecomesTheCaptureKey()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        Click(form.CaptureKeyTextBox)
        Xdo("keydown q")
        Assert.Equal("F12", form.CaptureKeyTextBox.Text)
        Xdo("keyup q")
        Assert.Equal("Q", form.CaptureKeyTextBox.Text)
        Assert.Equal(Keys.Q, CType(gCaptureKey, Keys))
    End Sub

    <Fact>
    Sub StartIndexTakesOnlyDigitsAndBackspace()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        form.StartIndexTextBox.Text = ""
        Click(form.StartIndexTextBox)
        Xdo("type 4a2")
        Assert.Equal("42", form.StartIndexTextBox.Text)
        Xdo("key BackSpace")
        Assert.Equal("4", form.StartIndexTextBox.Text)
    End Sub

    <Fact>
    Sub SaveWritesSettingIniAndShowsTheNewNextFileName()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        form.PrefixTextBox.Text = "new_"
        form.StartIndexTextBox.Text = "42"
        form.DigitComboBox.SelectedItem = "5"
        form.SuffixTextBox.Text = ""
        form.ImageFormatComboBox.SelectedItem = "BMP"
        Click(form.SaveButton)
        Assert.True(form.IsDisposed)
        Assert.Equal(SettingLines(Keys.F12, "new_", 42, "", 5, "BMP", Folder), ReadSettingLines())
        Assert.Equal("Next file name：new_00042", main.NextIndexLabel.Text)
    End Sub

    <Fact>
    Sub SaveWithEmptyStartIndexOrMissingFolderShowsEachErrorAndSavesNothing()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        form.PrefixTextBox.Text = "changed_"
        form.StartIndexTextBox.Text = ""
        Assert.Equal(1, ClickClosingBoxes(form.SaveButton))
        form.SavePathTextBox.Text = "/no/such/folder"
        Assert.Equal(2, ClickClosingBoxes(form.SaveButton))
        form.StartIndexTextBox.Text = "8"
        Assert.Equal(1, ClickClosingBoxes(form.SaveButton))
        Assert.False(form.IsDisposed)
        Assert.Equal(Setting, ReadSettingLines())
        Assert.Equal("pre_", gPrefixText)
    End Sub

    <Fact>
    Sub CancelClosesWithoutSaving()
        Dim main As MainForm = ShowMain(Setting)
        Dim form As SettingForm = OpenSettings(main)
        form.PrefixTextBox.Text = "changed_"
        Click(form.CancellButton)
        Assert.True(form.IsDisposed)
        Assert.Equal(Setting, ReadSettingLines())
        Assert.Equal("pre_", gPrefixText)
    End Sub

    ''' <summary>
    ''' Closes the windows a test leaves open, also when it fails.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Close()
        Next
    End Sub

End Class
