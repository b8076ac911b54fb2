Namespace Global.com.hp.btb.cee.util

    ''' <summary>
    ''' The CRC-32 checksum of zip and PNG (reflected polynomial EDB88320), used to name the
    ''' submitted payload file after its content.
    ''' </summary>
    Public Class CRC32Util

        Private Shared crcTable As UInteger() = buildTable()

        Private Shared Function buildTable() As UInteger()
            Dim table(255) As UInteger
            For n As Integer = 0 To 255
                Dim c As UInteger = CUInt(n)
                For k As Integer = 0 To 7
                    If (c And 1UI) = 1UI Then
                        c = &HEDB88320UI Xor (c >> 1)
                    Else
                        c = c >> 1
                    End If
                Next
                table(n) = c
            Next
            Return table
        End Function

        Public Function getCRC32(ByVal bytes As Byte()) As Long
            Dim crc As UInteger = &HFFFFFFFFUI
            For Each b As Byte In bytes
                crc = crcTable(CInt((crc Xor b) And &HFFUI)) Xor (crc >> 8)
            Next
            Return crc Xor &HFFFFFFFFUI
        End Function

    End Class

End Namespace
