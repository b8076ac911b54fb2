Imports System.Diagnostics

''' <summary>
''' The start, through the built program in its own process, since Load ends the process on a
''' wrong argument line.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The working directory is the test output folder, where comhpcpcasl.exe sits and where the
    ''' program looks for its text files.
    ''' </summary>
    Private Shared Function startProgram(ByVal arguments As String) As Process
        Dim info As New ProcessStartInfo("mono", "comhpcpcasl.exe " & arguments)
        info.UseShellExecute = False
        info.WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' The first row lacks the sixth argument, the second has the product code in lower case; both
    ''' are expected to end quietly.
    ''' </summary>
    <Theory>
    <InlineData("HPTCE 1 help os=linux ctx")>
    <InlineData("hptce 1 help os=linux ctx 3")>
    Public Sub WrongArgumentsEndTheProcessWithoutAWindow(ByVal arguments As String)
        Using program As Process = startProgram(arguments)
            ' Twenty seconds to end; an exit code of 0 means the wrong line is not reported as a
            ' failure.
            Assert.True(program.WaitForExit(20000))
            Assert.Equal(0, program.ExitCode)
        End Using
    End Sub

    <Fact>
    Public Sub GoodArgumentsKeepTheWindowOpen()
        Using program As Process = startProgram("HPTCE 1 help os=linux;locale=en-US ctx 3")
            ' Still running after eight seconds is taken as the window staying open.
            Assert.False(program.WaitForExit(8000))
            ' xwininfo lists every window of the X display with its title in quotes.
            Dim windows As Process = Process.Start(New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim windowList As String = windows.StandardOutput.ReadToEnd()
            ' Killed before the assertion so a failure does not leave the program running.
            program.Kill()
            Assert.Contains("""HP Customer Feedback""", windowList)
        End Using
    End Sub

End Class
