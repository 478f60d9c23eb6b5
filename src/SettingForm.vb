' Edits the file naming, image format, folder and key settings held in GlobalModule. Loading
' copies each global into its control, while the key box writes the released key straight into
' gCaptureKey. Save checks the start number and the folder, copies the controls back into the
' globals, then calls WriteSettingFile. That call must come after the assignments because it
' writes the globals, not the controls. Cancel only closes the form.
Imports System.IO

Public Class SettingForm

    Private Sub SettingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim kc As New KeysConverter()

        ' The index is the digit count minus one, so a stored 3 selects the third entry.
        Me.DigitComboBox.SelectedIndex = gDigitNumder - 1
        Me.StartIndexTextBox.Text = gStartIndex
        Me.SavePathTextBox.Text = gSavePath
        ' KeysConverter turns the stored integer key code back into a readable key name.
        Me.CaptureKeyTextBox.Text = kc.ConvertToString(gCaptureKey)
        Me.PrefixTextBox.Text = gPrefixText
        Me.SuffixTextBox.Text = gSuffixText

        ' Each known format name maps to a fixed position from 0 to 3; any other value leaves the
        ' list unselected.
        If gImageFormat = "PNG" Then
            Me.ImageFormatComboBox.SelectedIndex = 0
        End If

        If gImageFormat = "GIF" Then
            Me.ImageFormatComboBox.SelectedIndex = 1
        End If

        If gImageFormat = "JPEG" Then
            Me.ImageFormatComboBox.SelectedIndex = 2
        End If

        If gImageFormat = "BMP" Then
            Me.ImageFormatComboBox.SelectedIndex = 3
        End If

    End Sub

    Private Sub StartIndexTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles StartIndexTextBox.KeyPress
        '入力された文字が数字かどうか調べる
        If (Microsoft.VisualBasic.AscW(e.KeyChar) < Microsoft.VisualBasic.AscW("0") OrElse _
                Microsoft.VisualBasic.AscW("9") < Microsoft.VisualBasic.AscW(e.KeyChar)) AndAlso _
                e.KeyChar <> Microsoft.VisualBasic.ControlChars.Back Then
            '数字とバックスペースキー以外の時は、イベントをキャンセルする
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Every typed character is discarded, so the box shows only the key name that KeyUp writes.
    ''' </summary>
    Private Sub CaptureKeyTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles CaptureKeyTextBox.KeyPress
        ' イベントを処理したことをコントロールに通知
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The global changes here, before Save, so Cancel does not undo a captured key; only Save
    ''' writes it to the file.
    ''' </summary>
    Private Sub CaptureKeyTextBox_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CaptureKeyTextBox.KeyUp
        CaptureKeyTextBox.Text = e.KeyCode.ToString
        gCaptureKey = e.KeyCode
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click

        Dim InputValid As Boolean = True

        ' Both checks run before exiting, so the user sees every error at once; the parsed value
        ' is thrown away and parsed again below.
        If Integer.TryParse(Me.StartIndexTextBox.Text, Nothing) = False Then
            MessageBox.Show("開始番号を入力してください。", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            InputValid = False
        End If

        If System.IO.Directory.Exists(Me.SavePathTextBox.Text) = False Then
            MessageBox.Show("保存先を確認してください。", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            InputValid = False
        End If

        If InputValid = False Then
            Exit Sub
        End If

        gPrefixText = Me.PrefixTextBox.Text
        gStartIndex = Integer.Parse(Me.StartIndexTextBox.Text)
        gSuffixText = Me.SuffixTextBox.Text
        gDigitNumder = Integer.Parse(CStr(DigitComboBox.SelectedItem))
        gImageFormat = CStr(Me.ImageFormatComboBox.SelectedItem)
        gSavePath = Me.SavePathTextBox.Text

        Me.WriteSettingFile()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Overwrites the file with one "name,value" line per setting, encoded as Shift_JIS.
    ''' </summary>
    Public Sub WriteSettingFile()

        ' The file sits in the folder of the running executable.
        Dim SettingFilePath As String = Application.StartupPath & "\setting.ini"

        Dim sw As New StreamWriter(SettingFilePath, False, System.Text.Encoding.GetEncoding("shift_jis"))

        sw.WriteLine("gCaptureKey," & gCaptureKey)
        sw.WriteLine("gPrefixText," & gPrefixText)
        sw.WriteLine("gStartIndex," & gStartIndex)
        sw.WriteLine("gSuffixText," & gSuffixText)
        sw.WriteLine("gDigitNumder," & gDigitNumder)
        sw.WriteLine("gImageFormat," & gImageFormat)
        sw.WriteLine("gSavePath," & gSavePath)

        ' Closing the writer flushes the buffered lines to disk.
        sw.Close()

    End Sub


    ''' <summary>
    ''' The other globals keep their earlier values, and nothing is written to the file.
    ''' </summary>
    Private Sub CancellButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancellButton.Click
        Me.Close()
    End Sub

End Class
