Imports com.hp.cpc.asl

''' <summary>The rules of payload.save for the name=value lists.</summary>
Public Class PayloadTests

    <Fact>
    Public Sub PairsWithoutAnEqualsSignAreSkippedAndOnlyTheFirstValueIsKept()
        ' "junk" and the empty items have no "=" and are skipped; "a=b=c" keeps only "b"; the
        ' trailing ";" adds one more empty item.
        Dim saveData As New payload With {
            .pcTargetId = "os=linux;junk;;a=b=c;",
            .questionaireInfo = "mainOption=2;subOption=",
            .comments = "",
            .modelNumber = "AB12"}
        Dim fileName As String = Path.GetTempFileName()
        Try
            Assert.True(saveData.save(fileName))
            Dim payloadXml As New Xml.XmlDocument
            payloadXml.Load(fileName)

            Dim pairs = Function(element As String) payloadXml.SelectNodes("//element[@name='" & element & "']/attribute").Cast(Of Xml.XmlElement)().Select(Function(a) a.GetAttribute("name") & "=" & a.GetAttribute("value")).ToArray()
            ' The model number comes before the pairs of pcTargetId, and the order is asserted.
            Assert.Equal(New String() {"modelNumber=AB12", "os=linux", "a=b"}, pairs("systemInfo"))
            ' "subOption=" has an "=", so it stays with an empty value.
            Assert.Equal(New String() {"mainOption=2", "subOption=", "comments="}, pairs("feedback"))
        Finally
            File.Delete(fileName)
        End Try
    End Sub

End Class
