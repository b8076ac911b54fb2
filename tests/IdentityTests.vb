Imports Microsoft.Win32

''' <summary>The brand from WMI's computer system, the model number from RStonePost or HPSI.</summary>
Public Class IdentityTests

    Private Const hpsiKey As String = "Software\Velvito-Calmelix\HPActiveSupport\HPSI"

    ''' <summary>
    ''' One row has "PRESARIO" in the manufacturer, the other "Presario" in the model, so the same
    ''' banner and brand are expected from either field and in either letter case.
    ''' </summary>
    <Theory>
    <InlineData("Hewlett-Packard PRESARIO", "Pavilion")>
    <InlineData("Hewlett-Packard", "Compaq Presario CQ61")>
    Public Sub PresarioGivesTheRedBannerAndTheSolvorixBrand(ByVal manufacturer As String, ByVal model As String)
        ' ManagementObject reads sys_vendor and product_name from the folder that DMI_ID_DIR
        ' names, so the test supplies its own values; the trailing newline is removed by its Trim.
        Dim dmiFolder As String = makeFolder()
        File.WriteAllText(Path.Combine(dmiFolder, "sys_vendor"), manufacturer & vbLf)
        File.WriteAllText(Path.Combine(dmiFolder, "product_name"), model & vbLf)
        Environment.SetEnvironmentVariable("DMI_ID_DIR", dmiFolder)
        Try
            Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3")
            Assert.True(samePicture(Global.com.hp.cpc.asl.My.Resources.Resources.banner_red, form.picLogo.Image))
            ' With the banner picture the title label is expected to be empty.
            Assert.Equal("", form.lblTitle.Text)

            form.optionyes1.PerformClick()
            ' The brand is read from the saved payload, so the form's choice is checked where it
            ' is sent.
            Assert.Equal("solvorix", payloadValue(submitForm(form), "Brand"))
        Finally
            ' Clearing the variable sends ManagementObject back to /sys/class/dmi/id for later
            ' tests.
            Environment.SetEnvironmentVariable("DMI_ID_DIR", Nothing)
            Directory.Delete(dmiFolder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ModelNumberComesFromRStonePostElseTheHpsiSku()
        Dim folder As String = makeFolder()
        Dim rstonePost As String = Path.Combine(folder, "RStone.ini")
        ' An INI-style file whose ModelNumber under [Info] is expected to win over the SKU.
        File.WriteAllText(rstonePost, "[Info]" & vbCrLf & "ModelNumber=AB12" & vbCrLf)
        ' The fallback file sits in the folder of the HPSI launchPath; its SKUNumber in the
        ' Win32_ComputerSystemProduct instance is the expected second source.
        File.WriteAllText(Path.Combine(folder, "systeminfoaa.xml"),
            "<CIM><MESSAGE><MULTIREQ><SIMPLEREQ><IMETHODCALL><IPARAMVALUE>" &
            "<INSTANCE CLASSNAME='Win32_ComputerSystemProduct'><PROPERTY NAME='SKUNumber'><VALUE>XY34#ABA</VALUE></PROPERTY></INSTANCE>" &
            "</IPARAMVALUE></IMETHODCALL></SIMPLEREQ></MULTIREQ></MESSAGE></CIM>")
        ' RStonePost holds the full path of the INI file, not its contents.
        setRegistryValue(Registry.Users, hpqwareKey, "RStonePost", rstonePost)
        ' The program cuts the file name off at the last backslash, as in a Windows path.
        setRegistryValue(Registry.LocalMachine, hpsiKey, "launchPath", folder.Replace("/", "\") & "\HPSI.exe")
        Try
            Dim form As feedbackpro04 = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3")
            form.optionyes1.PerformClick()
            Assert.Equal("AB12", payloadValue(submitForm(form), "modelNumber"))

            ' A file without the model number.
            Dim noModelNumber As String = Path.Combine(folder, "NoModel.ini")
            ' This file has [Info] but no ModelNumber key, so the SKU is expected, kept whole with
            ' its "#ABA" part.
            File.WriteAllText(noModelNumber, "[Info]" & vbCrLf & "PCBRAND=hp" & vbCrLf)
            setRegistryValue(Registry.Users, hpqwareKey, "RStonePost", noModelNumber)
            ' A new form is opened because the identity is read when the form loads; the first
            ' form was closed by its Submit.
            form = openForm("HPTCE", "1", "help", "os=linux", "ctx", "3")
            form.optionyes1.PerformClick()
            Assert.Equal("XY34#ABA", payloadValue(submitForm(form), "modelNumber"))
        Finally
            ' All three sources are removed in Finally so later tests see neither model number.
            deleteRegistryKey(Registry.Users, hpqwareKey)
            deleteRegistryKey(Registry.LocalMachine, hpsiKey)
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
