Imports System.IO
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts with no trial entries and an empty task list, and leaves the machine's
''' registry value, security file, log.txt and tasks.txt as it found them.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected Const RegistryKey As String = "SOFTWARE\\Rennozo" ' as Security.vb names it
    Protected Const RegistryValue As String = "rennozo__TI12"
    Protected Shared ReadOnly SecurityFile As String = (Environment.SystemDirectory & "\@__@ampti12.sys").ToLower()
    Protected Shared ReadOnly TasksFile As String = Application.StartupPath & "\tasks.txt"
    Protected Shared ReadOnly LogFile As String = Application.StartupPath & "\log.txt"

    Private ReadOnly savedFiles As New Dictionary(Of String, Byte())
    Private ReadOnly savedRegistry As Object

    Protected Sub New()
        For Each name In {SecurityFile, TasksFile, LogFile}
            savedFiles(name) = If(File.Exists(name), File.ReadAllBytes(name), Nothing)
            If File.Exists(name) Then File.Delete(name)
        Next
        File.WriteAllText(TasksFile, "")
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey(RegistryKey)
        savedRegistry = key.GetValue(RegistryValue)
        key.DeleteValue(RegistryValue, False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pair In savedFiles
            If pair.Value Is Nothing Then File.Delete(pair.Key) Else File.WriteAllBytes(pair.Key, pair.Value)
        Next
        Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey(RegistryKey)
        If savedRegistry Is Nothing Then key.DeleteValue(RegistryValue, False) Else key.SetValue(RegistryValue, savedRegistry)
    End Sub

    ''' <summary>A serial number as the windows show it: scrambled, in five groups of four.</summary>
    Protected Shared Function Shown(ByVal serialNumber As String) As String
        Dim s As String = ObveRix.Security.Scramble(serialNumber)
        Return s.Substring(0, 4) & "-" & s.Substring(4, 4) & "-" & s.Substring(8, 4) & "-" & s.Substring(12, 4) & "-" & s.Substring(16, 4)
    End Function

    Protected Shared Function RegistryEntry() As String
        Return CStr(Registry.LocalMachine.OpenSubKey(RegistryKey)?.GetValue(RegistryValue))
    End Function

End Class
