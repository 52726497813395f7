''' <summary>
''' Decrypts data in place and returns that same array. Each byte is XORed with key(1), with the
''' previous ciphertext byte plus three, and with a keystream byte from a linear congruential
''' generator seeded from key(0), key(2) and the length.
''' </summary>
Friend Module ByteCipher
    Public Function DecryptBytes(ByVal key As Byte(), ByVal data As Byte()) As Byte()
        Dim keyByte As Byte = key(1)
        Dim length As Integer = data.Length

        Dim previous As Byte = CByte(((length + 11) Xor (keyByte + 7)) And &HFF)
        Dim seed As UInteger = (CUInt(key(0)) Or (CUInt(key(2)) << 8)) + (CUInt(previous) << 3)

        Dim state As UShort = 0
        For index As Integer = 0 To length - 1
            ' One generator step gives 16 bits, which are used over two bytes, low byte first.
            If (index And 1) = 0 Then
                seed = CUInt((CULng(seed) * 214013UL + 2531011UL) And &HFFFFFFFFUL)
                state = CUShort(seed >> 16)
            End If

            Dim pad As Byte = CByte(state And &HFFUS)
            state >>= 8

            Dim current As Byte = data(index)
            data(index) = CByte((current Xor keyByte Xor (previous + 3) Xor pad) And &HFF)
            previous = current
        Next

        DecryptBytes = data
    End Function
End Module
