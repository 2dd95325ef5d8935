' Stand-in for the handheld registry library InTheHand.Win32, with only the members that
' shareware.vb calls. It hands on to the framework's registry (under Mono: /etc/mono/registry, or
' the folder that MONO_REGISTRY_PATH names), and gives it the key CLSID that every device holds.
Namespace Global.InTheHand.Win32
    Public Class Registry
        Public Shared ReadOnly LocalMachine As New RegistryKey(Microsoft.Win32.Registry.LocalMachine)
        Public Shared ReadOnly Property ClassesRoot As RegistryKey
            Get
                ' Mono's registry lacks HKEY_CLASSES_ROOT\CLSID; it writes no value.
                Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("CLSID")
                Return New RegistryKey(Microsoft.Win32.Registry.ClassesRoot)
            End Get
        End Property
    End Class

    Public Class RegistryKey
        Private ReadOnly Key As Microsoft.Win32.RegistryKey

        Friend Sub New(ByVal key As Microsoft.Win32.RegistryKey)
            Me.Key = key
        End Sub

        Private Shared Function Wrap(ByVal key As Microsoft.Win32.RegistryKey) As RegistryKey
            If key Is Nothing Then Return Nothing
            Return New RegistryKey(key)
        End Function

        Public Function OpenSubKey(ByVal name As String, ByVal writable As Boolean) As RegistryKey
            Return Wrap(Key.OpenSubKey(name, writable))
        End Function

        Public Function CreateSubKey(ByVal name As String) As RegistryKey
            Return Wrap(Key.CreateSubKey(name))
        End Function

        Public Function GetValue(ByVal name As String, Optional ByVal defaultValue As Object = Nothing) As Object
            Return Key.GetValue(name, defaultValue)
        End Function

        Public Sub SetValue(ByVal name As String, ByVal value As Object)
            Key.SetValue(name, value)
        End Sub
    End Class
End Namespace
