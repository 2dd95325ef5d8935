' Starts Form1 as the program does, answers its demo message in process and clicks its boxes.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    Friend Message As String
    Friend Const Clsid As String = "CLSID\{2ACAB547-4DB5-4d04-846C-486955B4C149}"

    Sub New()
        ' A registry folder of the tests' own, read when the registry is first used.
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName)
    End Sub

    ' Stores a copy of the demo date so many days back; with none, the key is gone, as before the first start.
    Private Sub Put(ByVal root As Microsoft.Win32.RegistryKey, ByVal top As String, ByVal name As String, ByVal days As Integer?)
        root.DeleteSubKeyTree(top, False)
        If days IsNot Nothing Then root.CreateSubKey(name).SetValue("25", DaysBack(days))
    End Sub

    ' The demo date of a day before today, encoded as the program stores it.
    Function DaysBack(ByVal days As Integer) As String
        Return CodePW(FormatDateTime(Today.AddDays(-days), DateFormat.ShortDate))
    End Function

    ' Shows a new Form1 in the given language, with the demo dates stored so many days back (none: first start).
    Function Start(ByVal culture As String, Optional ByVal software As Integer? = Nothing, Optional ByVal clsid As Integer? = Nothing) As Form1
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Threading.Thread.CurrentThread.CurrentUICulture = Threading.Thread.CurrentThread.CurrentCulture
        Put(Microsoft.Win32.Registry.LocalMachine, "Software\Telvotra", "Software\Telvotra", software)
        Put(Microsoft.Win32.Registry.ClassesRoot, "CLSID", Helpers.Clsid, clsid)
        Dim form As New Form1
        Message = Nothing
        Dim answer As New Timer With {.Interval = 50}
        AddHandler answer.Tick, Sub()
                                    For Each box As Form In Application.OpenForms
                                        If box.Text = "Demo..." Then
                                            Message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                            answer.Stop()
                                            box.Close()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        answer.Start()
        form.Show()
        answer.Dispose()
        ' Takes the quit message that an expired demo leaves, as the program's end would.
        Application.DoEvents()
        Return form
    End Function

    Sub Click(ByVal box As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
    End Sub

    Function Playing() As String
        Return IO.Path.GetFileName(Sound.Player.SoundLocation)
    End Function
End Module
