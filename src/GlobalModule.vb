''' <summary>
''' Process-wide settings that SettingForm shows, replaces on save and writes to setting.ini.
''' </summary>
Module GlobalModule

    ' == 設定変数 ==
    Public gCaptureKey As Integer
    Public gPrefixText As String
    Public gStartIndex As Integer
    Public gSuffixText As String
    Public gDigitNumder As Integer
    Public gImageFormat As String
    Public gSavePath As String

End Module
