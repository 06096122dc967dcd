' Reads and writes settings in HKEY_LOCAL_MACHINE under a key path built from the application's
' startup folder, so each install location keeps separate values; both routines show errors in a
' message box instead of throwing.
Imports Microsoft.Win32


Module modRegistry
    'set a registry value
    Friend Sub SetRegistryValue(ByVal KeyName As String, ByVal ValueName As String, ByVal Value As Object, Optional ByVal ValueKind As Microsoft.Win32.RegistryValueKind = Microsoft.Win32.RegistryValueKind.String)
        Try
            ' The full key path is created first so that SetValue below writes into an existing
            ' key.
            My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName)
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, ValueName, Value, ValueKind)
            My.Computer.Registry.LocalMachine.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "")
        End Try
    End Sub

    ' If registry value is unavailable then return default value
    Friend Function GetRegistryValue(ByVal KeyName As String, ByVal ValueName As String, Optional ByVal DefaultValue As Object = "") As Object
        Dim retVal As Object = Nothing
        Try
            retVal = ""

            ' Registry.GetValue returns Nothing when the key is missing but DefaultValue when only
            ' the value is missing, so a Nothing here means the key itself was not found.
            retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, ValueName, DefaultValue)
            If retVal Is Nothing Then
                ' Retries under Wow6432Node, where keys written by 32-bit processes are
                ' redirected.
                retVal = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\Daltanor\" & Application.StartupPath.Replace("/", "\") & "\" & KeyName, ValueName, DefaultValue)
            End If
            My.Computer.Registry.LocalMachine.Close()

            If retVal Is Nothing Then
                retVal = DefaultValue
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "")
        End Try

         ' If an exception occurred, the placeholder assigned before the lookup is returned, not
         ' DefaultValue.
         Return retVal
    End Function


End Module
