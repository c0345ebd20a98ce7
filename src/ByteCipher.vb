''' <summary>
''' XORs data in place with key byte 1, the previous input byte plus 3 and a seeded LCG stream, then
''' returns the same array; the key needs at least three bytes.
''' </summary>
Friend Module ByteCipher
    Function ApplyKeystream(ByVal key() As Byte, ByVal data() As Byte) As Byte()
        Dim keyByte As Byte = key(1)
        Dim length As Integer = data.Length
        ' Xor binds looser than +, so length 5 with key byte 16 gives 16 Xor 23 = 7.
        Dim previous As Byte = CByte((length + 11 Xor (keyByte + 7)) And &HFF)
        Dim state As UInt32 = key(0) Or CType(key(2), UInt32) << 8
        state += CType(previous, UInt32) << 3
        Dim random As UInt16 = Nothing
        For i As Integer = 0 To length - 1
            If (i And &H1) = 0 Then
                ' ULong math keeps the 32-bit wrap exact; each step feeds two bytes, low then
                ' high.
                state = CUInt((CULng(state) * 214013UL + 2531011UL) And &HFFFFFFFFUL)
                random = CType(state >> 16, UInt16)
            End If
            Dim mask As Byte = CByte(random And &HFF)
            random >>= 8
            Dim original As Byte = data(i)
            data(i) = CByte((original Xor keyByte Xor (previous + 3) Xor mask) And &HFF)
            previous = original
        Next
        Return data
    End Function
End Module
