' Serializes the public string fields into an XML feedback document and writes it to a file.
' Callers set the fields and then call save with a path. save builds a payload root holding a
' session-tracking-info block followed by three element blocks, systemInfo, source and feedback,
' with sequence-id 1 to 3. Two fields, pcTargetId and questionaireInfo, are semicolon-separated
' name=value lists that become one attribute child per pair, while the other fields map to single
' attributes with fixed names. No state is kept besides the fields themselves.
Imports System.Text

Public Class payload

    Public feedbackType As String
    Public sourceId As String
    ''' <summary>
    ''' Expected as pairs separated by semicolons, such as "cpu=x;ram=8". save splits it with no
    ''' null check, so it must be set; an empty string just produces no pairs.
    ''' </summary>
    Public pcTargetId As String
    Public modelNumber As String
    Public contextId As String
    Public contextRevision As String
    ''' <summary>
    ''' Uses the same name=value;name=value format as pcTargetId and is likewise split without a
    ''' null check, so it must not be Nothing when save runs.
    ''' </summary>
    Public questionaireInfo As String
    Public comments As String
    ''' <summary>
    ''' The same value is written as both the start and the end attribute of the session-tracking
    ''' block.
    ''' </summary>
    Public dateCollected As String

    ''' <summary>
    ''' Builds the whole document in memory and writes it only at the end, so nothing reaches the
    ''' file until every node exists. It returns True whenever it finishes, and failures such as an
    ''' unset list field or an unwritable path surface as exceptions.
    ''' </summary>
    Public Function save(ByVal fileName As String) As Boolean

        Dim doc As New Xml.XmlDocument

        Dim rootElement As Xml.XmlNode = doc.CreateElement("payload")
        doc.AppendChild(rootElement)

        Dim sessionTrackInfoNode As Xml.XmlNode = doc.CreateElement("session-tracking-info")
        rootElement.AppendChild(sessionTrackInfoNode)

        ' appName is fixed text and is not taken from any field.
        Dim appName As Xml.XmlAttribute = doc.CreateAttribute("appName")
        appName.Value = "CFASL"
        sessionTrackInfoNode.Attributes.Append(appName)

        Dim attrNode As Xml.XmlNode = doc.CreateElement("attribute")
        Dim attrName As Xml.XmlAttribute = doc.CreateAttribute("name")
        Dim attrValue As Xml.XmlAttribute = doc.CreateAttribute("value")
        attrName.Value = "feedbackType"
        attrValue.Value = Me.feedbackType
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        sessionTrackInfoNode.AppendChild(attrNode)

        attrNode = doc.CreateElement("attribute")
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "start"
        attrValue.Value = Me.dateCollected
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        sessionTrackInfoNode.AppendChild(attrNode)

        attrNode = doc.CreateElement("attribute")
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "end"
        attrValue.Value = Me.dateCollected
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        sessionTrackInfoNode.AppendChild(attrNode)

        attrNode = doc.CreateElement("attribute")
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "appVersion"
        ' The value comes from the running Windows Forms application's ProductVersion, not from a
        ' field of this class.
        attrValue.Value = Application.ProductVersion
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        sessionTrackInfoNode.AppendChild(attrNode)

        ' Each element block carries name, type and sequence-id attributes, and the sequence-id
        ' values 1, 2 and 3 are hard-coded in the same order as the blocks are appended to the
        ' root.
        Dim pcDetailsNode As Xml.XmlNode = doc.CreateElement("element")

        rootElement.AppendChild(pcDetailsNode)

        Dim pcDetailsNameAttrib As Xml.XmlAttribute = doc.CreateAttribute("name")

        pcDetailsNameAttrib.Value = "systemInfo"

        pcDetailsNode.Attributes.Append(pcDetailsNameAttrib)

        Dim pcDetailsTypeAttrib As Xml.XmlAttribute = doc.CreateAttribute("type")

        pcDetailsTypeAttrib.Value = "PCDetails"

        pcDetailsNode.Attributes.Append(pcDetailsTypeAttrib)

        Dim pcDetailsSeqIDAttrib As Xml.XmlAttribute = doc.CreateAttribute("sequence-id")

        pcDetailsSeqIDAttrib.Value = "1"

        pcDetailsNode.Attributes.Append(pcDetailsSeqIDAttrib)

        attrNode = doc.CreateElement("attribute")

        pcDetailsNode.AppendChild(attrNode)
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")

        attrName.Value = "modelNumber"

        attrValue.Value = Me.modelNumber

        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)

        ' Example: "a=1;b=2;c" splits into three entries, which give attributes named a and b with
        ' values 1 and 2; "c" is dropped below.
        Dim targets As String() = Me.pcTargetId.Split(";")
        Dim i As Int16
        For i = 0 To targets.Length - 1

            attrNode = doc.CreateElement("attribute")

            attrName = doc.CreateAttribute("name")
            attrValue = doc.CreateAttribute("value")

            Dim nv As String() = targets(i).Split("=")
            ' An entry without an equals sign is skipped, and the node created above is then never
            ' appended and is discarded. Only the first two parts are used, so "x=1=2" gives name
            ' x and value 1.
            If nv.Length > 1 Then
                pcDetailsNode.AppendChild(attrNode)
                attrName.Value = nv(0)
                attrValue.Value = nv(1)
                attrNode.Attributes.Append(attrName)
                attrNode.Attributes.Append(attrValue)

            End If
        Next

        Dim sourceDetailsNode As Xml.XmlNode = doc.CreateElement("element")
        rootElement.AppendChild(sourceDetailsNode)
        Dim sourceDetailsNameAttrib As Xml.XmlAttribute = doc.CreateAttribute("name")
        sourceDetailsNameAttrib.Value = "source"
        sourceDetailsNode.Attributes.Append(sourceDetailsNameAttrib)
        Dim sourceDetailsTypeAttrib As Xml.XmlAttribute = doc.CreateAttribute("type")
        sourceDetailsTypeAttrib.Value = "sourceDetails"
        sourceDetailsNode.Attributes.Append(sourceDetailsTypeAttrib)
        Dim sourceDetailsSeqIDAttrib As Xml.XmlAttribute = doc.CreateAttribute("sequence-id")
        sourceDetailsSeqIDAttrib.Value = "2"
        sourceDetailsNode.Attributes.Append(sourceDetailsSeqIDAttrib)

        ' The launchPoint value comes from sourceId, so the attribute name and the field name
        ' differ.
        attrNode = doc.CreateElement("attribute")
        sourceDetailsNode.AppendChild(attrNode)
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "launchPoint"
        attrValue.Value = Me.sourceId
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        attrNode = doc.CreateElement("attribute")
        sourceDetailsNode.AppendChild(attrNode)
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "contextId"
        attrValue.Value = Me.contextId
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)
        attrNode = doc.CreateElement("attribute")
        sourceDetailsNode.AppendChild(attrNode)
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "contextRevision"
        attrValue.Value = Me.contextRevision
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)

        Dim questionCommentsNode As Xml.XmlNode = doc.CreateElement("element")
        rootElement.AppendChild(questionCommentsNode)
        Dim questionCommentsAttrib As Xml.XmlAttribute = doc.CreateAttribute("name")
        questionCommentsAttrib.Value = "feedback"
        questionCommentsNode.Attributes.Append(questionCommentsAttrib)
        Dim questionAndCommentsTypeAttrib As Xml.XmlAttribute = doc.CreateAttribute("type")
        questionAndCommentsTypeAttrib.Value = "QuestionsAndComments"
        questionCommentsNode.Attributes.Append(questionAndCommentsTypeAttrib)
        Dim questionAndCommentsSeqIDAttrib As Xml.XmlAttribute = doc.CreateAttribute("sequence-id")
        questionAndCommentsSeqIDAttrib.Value = "3"
        questionCommentsNode.Attributes.Append(questionAndCommentsSeqIDAttrib)

        ' Questionnaire answers are parsed the same way as the target list, so malformed entries
        ' are skipped here too.
        Dim answers As String() = Me.questionaireInfo.Split(";")
        Dim j As Int16
        For j = 0 To answers.Length - 1

            attrNode = doc.CreateElement("attribute")

            attrName = doc.CreateAttribute("name")
            attrValue = doc.CreateAttribute("value")

            Dim nv As String() = answers(j).Split("=")
            If nv.Length > 1 Then
                questionCommentsNode.AppendChild(attrNode)
                attrName.Value = nv(0)
                attrValue.Value = nv(1)
                attrNode.Attributes.Append(attrName)
                attrNode.Attributes.Append(attrValue)

            End If
        Next

        ' comments is appended after the questionnaire loop, so it is always the last attribute of
        ' the feedback block, even when no answers were parsed.
        attrNode = doc.CreateElement("attribute")
        questionCommentsNode.AppendChild(attrNode)
        attrName = doc.CreateAttribute("name")
        attrValue = doc.CreateAttribute("value")
        attrName.Value = "comments"
        attrValue.Value = Me.comments
        attrNode.Attributes.Append(attrName)
        attrNode.Attributes.Append(attrValue)


        ' The XmlTextWriter creates or overwrites the file at fileName and writes UTF-8 with
        ' 4-space indentation. Close flushes the output and releases the file.
        Dim writer As Xml.XmlTextWriter = New Xml.XmlTextWriter(fileName, Encoding.UTF8)
        writer.Formatting = Xml.Formatting.Indented
        writer.Indentation = 4
        doc.Save(writer)
        writer.Close()

        Return True

    End Function


End Class
