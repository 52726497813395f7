Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text

Friend NotInheritable Class StringResolver
    Private Shared reader As BinaryReader
    Private Shared sharedSalt As Byte()
    Private Shared saltLength As Short
    Private Shared disabled As Boolean
    Private Shared publicKeyToken As Byte()
    Private Shared ReadOnly cache As New Dictionary(Of Integer, String)(420)

    ''' <summary>
    ''' Synchronized because the shared reader, its stream position and the cache are used across
    ''' calls; each id is decoded once, then served from the cache as an interned string.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)> _
    Public Shared Function ResolveString(ByVal id As Integer) As String
        Dim value As String = Nothing

        If cache.TryGetValue(id, value) Then Return value

        ' On first use, or after the reader was released, opens the embedded resource and reads
        ' its header. A non-zero decoded header is the length of one salt shared by all entries.
        ' Zero is followed by a fixed salt length, where -1 means each entry stores its own.
        If reader Is Nothing Then
            Dim executing As Assembly = Assembly.GetExecutingAssembly()
            Dim calling As Assembly = Assembly.GetCallingAssembly()
            disabled = False

            reader = New BinaryReader(executing.GetManifestResourceStream(ChrW(&H2005) & ChrW(&H2000) & ChrW(&H2007) & ChrW(&H2008) & ChrW(&H2004) & ChrW(&H200A) & ChrW(&H2007) & ChrW(&H2003) & ChrW(&H200B) & ChrW(&H2001) & ChrW(&H2006) & ChrW(&H2000)))

            Dim header As Short = CShort(reader.ReadInt16() Xor -22732)
            If header = 0 Then
                saltLength = CShort(reader.ReadInt16() Xor -1545)
            Else
                sharedSalt = reader.ReadBytes(header)
            End If

            ' Token of the assembly calling at initialization; when present, decoded bytes are
            ' additionally XORed with it, and an empty token counts as none.
            publicKeyToken = calling.GetName().GetPublicKeyToken()
            If publicKeyToken IsNot Nothing AndAlso publicKeyToken.Length = 0 Then publicKeyToken = Nothing
        End If

        ' The id, XORed with a constant, is the entry's byte offset; the entry holds an optional
        ' salt length, the salt, a masked 32-bit count and the data.
        Dim offset As Integer = id Xor 497114208
        reader.BaseStream.Position = offset

        Dim salt As Byte()
        If sharedSalt IsNot Nothing Then
            salt = sharedSalt
        Else
            Dim length As Short
            If saltLength = -1 Then
                Dim raw As Integer = reader.ReadInt16() Xor -18114 Xor offset
                length = CShort(((raw And &HFFFF) Xor &H8000) - &H8000)
            Else
                length = saltLength
            End If

            If length = 0 Then salt = Nothing Else salt = reader.ReadBytes(length)
        End If

        Dim byteCount As Integer = reader.ReadInt32() Xor offset Xor -1662648668

        ' A set high bit marks one byte per character, widened with ChrW; otherwise the bytes are
        ' UTF-16 little-endian text.
        Dim isSingleByte As Boolean = Not ((byteCount And Integer.MinValue) = 0)
        If isSingleByte Then
            byteCount = byteCount And Integer.MaxValue
        End If

        Dim data As Byte() = ByteCipher.DecryptBytes(salt, reader.ReadBytes(byteCount))

        If (publicKeyToken IsNot Nothing) <> disabled Then
            For i As Integer = 0 To byteCount - 1
                Dim mask As Byte = publicKeyToken(i And 7)
                ' Rotates the token byte left by three bits, e.g. &H81 becomes &H0C.
                mask = CByte(((CInt(mask) << 3) Or (CInt(mask) >> 5)) And &HFF)

                data(i) = CByte(data(i) Xor mask)
            Next
        End If

        If isSingleByte AndAlso Not disabled Then
            Dim chars(byteCount - 1) As Char
            For i As Integer = 0 To byteCount - 1
                chars(i) = ChrW(data(i))
            Next
            value = New String(chars)
        Else
            value = Encoding.Unicode.GetString(data, 0, data.Length)
        End If

        If disabled Then value = ((id + byteCount) Xor 936568).ToString("X")
        value = String.Intern(value)

        cache.Add(id, value)

        ' Once 420 entries are cached, the stream and key material are dropped; a later uncached
        ' id reopens them through the first-use path.
        If cache.Count = 420 Then
            reader.Close()
            reader = Nothing
            publicKeyToken = Nothing
            sharedSalt = Nothing
        End If
        Return value
    End Function
End Class
