Imports System.Collections.ObjectModel
Imports System.Diagnostics
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports com.hp.cpc.asl

' The forms share the registry, the data folders and one X display, so the tests run one by one.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens the feedback form in the test process as the program does, and reaches what a user
''' would: events, the registry and the folders the program writes.
''' </summary>
Module FormHost

    ''' <summary>The HKEY_USERS key whose RStonePost value names the file with the model number.</summary>
    Public Const hpqwareKey As String = ".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders\HP\HPQware"

    ''' <summary>
    ''' Hands the argument line to My.Application, as the program's Main does, and shows the form,
    ''' which runs its Load with those arguments.
    ''' </summary>
    Function openForm(ByVal ParamArray arguments As String()) As feedbackpro04
        Dim commandLine As PropertyInfo = GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic)
        commandLine.SetValue(Global.com.hp.cpc.asl.My.MyProject.Application, New ReadOnlyCollection(Of String)(arguments))
        Dim form As New feedbackpro04
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>A new empty folder under the temporary folder.</summary>
    Function makeFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>Whether a shown picture is the expected one of the blank, one-coloured placeholders.</summary>
    Function samePicture(ByVal expected As Bitmap, ByVal actual As Image) As Boolean
        Return expected.GetPixel(5, 5) = DirectCast(actual, Bitmap).GetPixel(5, 5)
    End Function

    ''' <summary>Raises an event as the user's mouse or keyboard would, through its On method.</summary>
    Sub raise(ByVal target As Control, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The folder that Submit writes to. The company and product names are the program's, which
    ''' Application gives only to the program's own calls.
    ''' </summary>
    Function ceeFolder() As String
        Dim program As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetType(feedbackpro04).Assembly.Location)
        Return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\" + program.CompanyName + "\" + program.ProductName + "\1.0.0.0\cee"
    End Function

    Function ceeFiles() As String()
        If Not Directory.Exists(ceeFolder()) Then Return New String() {}
        Return Directory.GetFiles(ceeFolder(), "*.cee")
    End Function

    ''' <summary>Clicks Submit and gives the payload it saved, removing the file.</summary>
    Function submitForm(ByVal form As feedbackpro04) As Xml.XmlDocument
        Dim before As String() = ceeFiles()
        form.btnSubmit.PerformClick()
        Dim saved As String = ceeFiles().Except(before).Single()
        Dim payloadXml As New Xml.XmlDocument
        payloadXml.Load(saved)
        File.Delete(saved)
        Return payloadXml
    End Function

    Sub setRegistryValue(ByVal hive As RegistryKey, ByVal keyName As String, ByVal valueName As String, ByVal value As String)
        Using key As RegistryKey = hive.CreateSubKey(keyName)
            key.SetValue(valueName, value)
        End Using
    End Sub

    Sub deleteRegistryKey(ByVal hive As RegistryKey, ByVal keyName As String)
        hive.DeleteSubKeyTree(keyName, False)
    End Sub

    ''' <summary>The value of the attribute element with the given name in a saved payload.</summary>
    Function payloadValue(ByVal payloadXml As Xml.XmlDocument, ByVal name As String) As String
        Dim node As Xml.XmlNode = payloadXml.SelectSingleNode("//attribute[@name='" & name & "']/@value")
        Return If(node Is Nothing, Nothing, node.Value)
    End Function

End Module
