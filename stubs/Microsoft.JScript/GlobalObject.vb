' Stand-in for the JScript runtime's GlobalObject, which Mono does not ship. Only decodeURI, as
' ECMAScript defines it: %XX escapes of UTF-8 sequences decode, but an escape of a character in
' ";/?:@&=+$,#" stays as it was written.
Imports System.Text

Public Class GlobalObject

    Private Const reservedSet As String = ";/?:@&=+$,#"

    Public Shared Function decodeURI(ByVal encodedURI As Object) As String
        Dim text As String = Convert.ToString(encodedURI)
        Dim result As New StringBuilder
        Dim i As Integer = 0
        While i < text.Length
            If text(i) <> "%"c Then
                result.Append(text(i))
                i += 1
                Continue While
            End If

            Dim start As Integer = i
            Dim first As Byte = hexByte(text, i)
            ' The count of leading one bits gives the length of the UTF-8 sequence.
            Dim count As Integer = 1
            If first >= &HF0 Then
                count = 4
            ElseIf first >= &HE0 Then
                count = 3
            ElseIf first >= &HC0 Then
                count = 2
            ElseIf first >= &H80 Then
                Throw New UriFormatException("URI malformed")
            End If

            Dim bytes(count - 1) As Byte
            bytes(0) = first
            i += 3
            For k As Integer = 1 To count - 1
                If i >= text.Length OrElse text(i) <> "%"c Then Throw New UriFormatException("URI malformed")
                bytes(k) = hexByte(text, i)
                If (bytes(k) And &HC0) <> &H80 Then Throw New UriFormatException("URI malformed")
                i += 3
            Next

            Dim decoded As String = New UTF8Encoding(False, True).GetString(bytes)
            If count = 1 AndAlso reservedSet.IndexOf(decoded) >= 0 Then
                result.Append(text, start, 3)
            Else
                result.Append(decoded)
            End If
        End While
        Return result.ToString()
    End Function

    Private Shared Function hexByte(ByVal text As String, ByVal index As Integer) As Byte
        If index + 3 > text.Length Then Throw New UriFormatException("URI malformed")
        Return Convert.ToByte(text.Substring(index + 1, 2), 16)
    End Function

End Class
