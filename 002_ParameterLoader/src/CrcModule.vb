''' <summary>
''' Computes a CRC-16 over a file with initial value &amp;HFFFF, reflected polynomial &amp;HA001 and
''' no final XOR, the CRC used by Modbus. The whole file is read into memory and the last exlen
''' bytes are left out, so with exlen 2 a 10-byte file uses bytes 0 to 7. A missing file throws.
''' </summary>
Module CrcModule

    Public Function GetCrcValue(ByVal fname As String, Optional ByVal exlen As Integer = 0) As UInt16

        Dim fs As System.IO.FileStream
        Dim i As Integer
        Dim j As Integer
        Dim fsize As UInt32
        Dim bs() As Byte
        Dim crc As UInt16

        ' ファイルが存在しないときは例外が発生
        fs = New System.IO.FileStream(fname, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        fsize = CType(fs.Length, UInt32)

        ReDim bs(fsize - 1)
        fs.Read(bs, 0, CType(fsize, Integer))
        fs.Close()

        crc = &HFFFF
        For i = 0 To CType(fsize - 1 - exlen, Integer)
            crc = CType(crc Xor bs(i), UInt16)
            For j = 0 To 7
                If (crc And &H1) <> 0 Then
                    crc = CType(crc >> 1, UInt16)
                    crc = CType(crc Xor &HA001, UInt16)
                Else
                    crc = CType(crc >> 1, UInt16)
                End If
            Next
        Next

        Return crc

    End Function

End Module
