Namespace fenratia.Security.Cryptography

    ''' <summary>
    ''' The CRC-32 of zip files (reflected polynomial EDB88320, start and final value FFFFFFFF). The
    ''' hash holds the value in the machine's byte order, so BitConverter.ToInt32(hash, 0) formatted
    ''' "{0:X8}" gives the usual text: the ASCII bytes of 123456789 give CBF43926.
    ''' </summary>
    Public Class CRC32
        Inherits System.Security.Cryptography.HashAlgorithm

        Private Shared ReadOnly table As UInteger() = MakeTable()
        Private crc As UInteger

        Public Sub New()
            HashSizeValue = 32
            Initialize()
        End Sub

        Private Shared Function MakeTable() As UInteger()
            Dim t(255) As UInteger
            For n As UInteger = 0 To 255
                Dim c As UInteger = n
                For k As Integer = 1 To 8
                    If (c And 1UI) <> 0 Then
                        c = &HEDB88320UI Xor (c >> 1)
                    Else
                        c = c >> 1
                    End If
                Next
                t(n) = c
            Next
            Return t
        End Function

        Public Overrides Sub Initialize()
            crc = &HFFFFFFFFUI
        End Sub

        Protected Overrides Sub HashCore(ByVal array As Byte(), ByVal ibStart As Integer, ByVal cbSize As Integer)
            For i As Integer = ibStart To ibStart + cbSize - 1
                crc = table(CInt((crc Xor array(i)) And &HFFUI)) Xor (crc >> 8)
            Next
        End Sub

        Protected Overrides Function HashFinal() As Byte()
            Return System.BitConverter.GetBytes(crc Xor &HFFFFFFFFUI)
        End Function

    End Class

End Namespace
