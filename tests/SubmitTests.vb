Imports System.Diagnostics
Imports System.Text
Imports System.Threading
Imports Microsoft.Win32
Imports com.hp.btb.cee.util

''' <summary>Submit saves the payload under its CRC-32 and starts the upload tool.</summary>
Public Class SubmitTests

    ''' <summary>
    ''' The CeePath value here names the upload tool that Submit starts.
    ''' </summary>
    Private Const sdpKey As String = "Software\VELVITO-CALMELIX\SDPApp"

    <Fact>
    Public Sub SubmitSavesTheAnswerUnderItsChecksumAndStartsTheUploadTool()
        Dim toolFolder As String = makeFolder()
        Dim tool As String = Path.Combine(toolFolder, "upload.sh")
        ' The script writes the arguments it got to a file beside it, so the test can see how it
        ' was called.
        File.WriteAllText(tool, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & toolFolder & "/arguments""" & vbLf)
        ' The execute bit is needed before the script can be started as a process.
        Process.Start("chmod", "+x " & tool).WaitForExit()
        setRegistryValue(Registry.LocalMachine, sdpKey, "CeePath", tool)
        Dim before As String() = ceeFiles()
        Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' The pcTargetId keeps an escaped ";" as it came, so it does not split the pair.
            Dim form As feedbackpro04 = openForm("HPTCE", "1", "help%20center", "os=linux%3Bgnu;model=a%20b", "ctx", "3")
            ' The second No option; the payload is expected to carry mainOption 2 and subOption 2.
            form.optionNo2.PerformClick()
            form.txtNoComment.Text = "too short"
            ' A culture whose date separator is not a slash leaves the date's form as it is.
            Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            ' Submitting under de-DE; the start time below is still expected with slashes.
            form.btnSubmit.PerformClick()
            Assert.True(form.IsDisposed)

            ' Exactly one new .cee file must appear.
            Dim saved As String = ceeFiles().Except(before).Single()
            Dim bytes As Byte() = File.ReadAllBytes(saved)
            ' 3421780262 is the standard CRC-32 check value of "123456789", tying the name below
            ' to the zip and PNG checksum.
            Assert.Equal(3421780262L, New CRC32Util().getCRC32(Encoding.ASCII.GetBytes("123456789")))
            ' The name is the decimal CRC-32 of the saved bytes plus ".cee", so a change in
            ' content changes the name.
            Assert.Equal(New CRC32Util().getCRC32(bytes) & ".cee", Path.GetFileName(saved))
            File.Delete(saved)

            Dim payloadXml As New Xml.XmlDocument
            ' Read from the bytes taken earlier, since the file is already deleted.
            payloadXml.Load(New MemoryStream(bytes))
            Assert.Equal("2", payloadValue(payloadXml, "mainOption"))
            Assert.Equal("2", payloadValue(payloadXml, "subOption"))
            Assert.Equal("too short", payloadValue(payloadXml, "comments"))
            ' "%3B" is ";" in decodeURI's reserved set, so it stays escaped and the pair is not
            ' split.
            Assert.Equal("linux%3Bgnu", payloadValue(payloadXml, "os"))
            ' "%20" is not reserved, so it decodes to a space; the launch point below decodes the
            ' same way.
            Assert.Equal("a b", payloadValue(payloadXml, "model"))
            Assert.Equal("hp", payloadValue(payloadXml, "Brand"))
            Assert.Equal("help center", payloadValue(payloadXml, "launchPoint"))
            ' Two-digit groups, a four-digit year, a time and the literal "UTC".
            Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d UTC$", payloadValue(payloadXml, "start"))

            Dim arguments As String = Path.Combine(toolFolder, "arguments")
            ' The script runs in its own process, so its file can appear after Submit returns;
            ' this waits up to 50 × 100 ms = 5 s.
            For wait As Integer = 1 To 50
                If File.Exists(arguments) Then Exit For
                Thread.Sleep(100)
            Next
            ' The tool is expected to get the single argument "CFASL".
            Assert.Equal("CFASL", File.ReadAllText(arguments).Trim())
        Finally
            Thread.CurrentThread.CurrentCulture = culture
            deleteRegistryKey(Registry.LocalMachine, sdpKey)
            Directory.Delete(toolFolder, True)
        End Try
    End Sub

    ''' <summary>
    ''' No option is chosen; both comments are filled and the Yes side is expected to win with
    ''' mainOption 1 and an empty subOption.
    ''' </summary>
    <Fact>
    Public Sub YesIsTakenFirstWhenBothSidesHaveText()
        Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3")
        form.txtYesComment.Text = "good"
        form.txtNoComment.Text = "bad"
        ' submitForm also deletes the saved file, so nothing is left for later tests.
        Dim payloadXml As Xml.XmlDocument = submitForm(form)

        Assert.Equal("1", payloadValue(payloadXml, "mainOption"))
        Assert.Equal("", payloadValue(payloadXml, "subOption"))
        Assert.Equal("good", payloadValue(payloadXml, "comments"))
    End Sub

End Class
