Imports Microsoft.Win32

''' <summary>The debug registry value turns on the log.</summary>
Public Class DebugLogTests

    ''' <summary>
    ''' Under HKEY_LOCAL_MACHINE; the test writes its "debug" value and deletes the whole key
    ''' afterwards.
    ''' </summary>
    Private Const hpcfKey As String = "Software\Velvito-Calmelix\HPActiveSupport\HPCF"

    <Fact>
    Public Sub DebugValueAppendsMessagesToTheLog()
        Dim logFile As String = Application.CommonAppDataPath & "\logs\HPCF.log"
        ' The lines already in the log are kept, so that only the lines this run adds are
        ' searched, and an absent log counts as empty.
        Dim before As String() = If(File.Exists(logFile), File.ReadAllLines(logFile), New String() {})
        setRegistryValue(Registry.LocalMachine, hpcfKey, "debug", "True")
        Try
            openForm("HPTCE", "1", "help", "os=linux;locale=de-DE", "ctx", "3").Close()
        Finally
            ' Deleting the key in Finally leaves debug logging off for later tests even when
            ' opening fails.
            deleteRegistryKey(Registry.LocalMachine, hpcfKey)
        End Try

        Dim after As String() = File.ReadAllLines(logFile)
        ' The old lines must stay an unchanged prefix, so the log is expected to be appended to,
        ' not rewritten.
        Assert.Equal(before, after.Take(before.Length))
        Assert.Contains(after.Skip(before.Length), Function(line) line.EndsWith(": localeId passed is: de-DE"))
    End Sub

End Class
