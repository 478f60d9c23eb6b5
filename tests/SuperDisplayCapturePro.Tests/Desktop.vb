' The forms share GlobalModule and setting.ini, and the key presses go to one X display: one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program on the X display as a user would: setting.ini, the message loop, xdotool.
''' </summary>
Module Desktop

    Public ReadOnly SettingPath As String = Path.Combine(Application.StartupPath, "setting.ini")
    Public ReadOnly CaptureDataPath As String = Path.Combine(Application.StartupPath, "CaptureData")

    Function SettingLines(key As Keys, prefix As String, index As Integer, suffix As String, digits As Integer, format As String, folder As String) As String()
        Return {"gCaptureKey," & CInt(key), "gPrefixText," & prefix, "gStartIndex," & index, "gSuffixText," & suffix,
                "gDigitNumder," & digits, "gImageFormat," & format, "gSavePath," & folder}
    End Function

    Function ReadSettingLines() As String()
        Return File.ReadAllLines(SettingPath, Text.Encoding.GetEncoding("shift_jis"))
    End Function

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    End Function

    ''' <summary>
    ''' Writes setting.ini and shows a main window that has read it and ticked.
    ''' </summary>
    Function ShowMain(setting As String()) As MainForm
        File.WriteAllLines(SettingPath, setting)
        Dim main As New MainForm
        main.Show()
        Pump(400)
        Return main
    End Function

    ''' <summary>
    ''' Runs the message loop for the given time, so that timers tick and X input arrives.
    ''' </summary>
    Sub Pump(milliseconds As Integer)
        Dim untilTime As Date = Date.Now.AddMilliseconds(milliseconds)
        Do While Date.Now < untilTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Sub Xdo(arguments As String)
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        Pump(300)
    End Sub

    Sub Click(target As Control, Optional options As String = "")
        Dim p As Point = target.PointToScreen(New Point(target.Width \ 2, target.Height \ 2))
        Xdo($"mousemove {p.X} {p.Y} click {options} 1")
    End Sub

    ''' <summary>
    ''' Runs the action and closes every message box it shows; returns how many it showed.
    ''' </summary>
    Function BoxesClosedDuring(action As Action) As Integer
        Dim boxes As Integer = 0
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                            boxes += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            action()
        End Using
        Return boxes
    End Function

End Module
