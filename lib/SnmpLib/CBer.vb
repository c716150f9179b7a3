''' <summary>
''' The BER encoding SNMP messages use: tag, length, content.
''' </summary>
Public Module CBer

    ''' <summary>
    ''' One TLV whose content is the given parts joined.
    ''' </summary>
    Public Function Tlv(ByVal tag As Byte, ByVal ParamArray parts As Byte()()) As Byte()
        ' The content is joined first because its total size must be known before the length
        ' octets can be written.
        Dim content As New List(Of Byte)
        For Each part As Byte() In parts
            content.AddRange(part)
        Next
        Dim result As New List(Of Byte) From {tag}
        ' Short form: below 128 the length is one octet, so a 5-byte content gets 0x05.
        If content.Count < &H80 Then
            result.Add(CByte(content.Count))
        Else
            ' Long form: the bytes go most significant first, leading zeros are skipped, then
            ' comes 0x80 plus the octet count; 300 gives 00 00 01 2C, start 2, so 82 01 2C.
            Dim length As Byte() = BitConverter.GetBytes(content.Count)
            Array.Reverse(length)
            Dim start As Integer = 0
            ' Ends because a count of 128 or more always has a non-zero byte.
            While length(start) = 0
                start += 1
            End While
            result.Add(CByte(&H80 + 4 - start))
            For i As Integer = start To 3
                result.Add(length(i))
            Next
        End If
        result.AddRange(content)
        Return result.ToArray()
    End Function

    Public Function TlvInteger(ByVal value As Integer) As Byte()
        Return Tlv(&H2, EncodeInteger(value))
    End Function

    Public Function TlvString(ByVal value As String) As Byte()
        Return Tlv(&H4, System.Text.Encoding.UTF8.GetBytes(value))
    End Function

    ''' <summary>
    ''' Shortest two's complement, big-endian.
    ''' </summary>
    Public Function EncodeInteger(ByVal value As Integer) As Byte()
        ' Leading bytes are dropped while the next byte keeps the sign: 128 stays 00 80, since 80
        ' alone reads as negative; -1 shrinks to FF.
        Dim bytes As New List(Of Byte)(BitConverter.GetBytes(value))
        bytes.Reverse()
        While bytes.Count > 1 AndAlso ((bytes(0) = 0 AndAlso bytes(1) < &H80) OrElse (bytes(0) = &HFF AndAlso bytes(1) >= &H80))
            bytes.RemoveAt(0)
        End While
        Return bytes.ToArray()
    End Function

    Public Function DecodeInteger(ByVal bytes As Byte()) As Integer
        Return New CSnmpValue(&H2, bytes).AsInteger()
    End Function

    ''' <summary>
    ''' "1.3.6.1.2.1.1.1.0" (a leading dot is allowed) to its content octets.
    ''' </summary>
    Public Function EncodeOid(ByVal oid As String) As Byte()
        ' The first two arcs share one subidentifier, 40 times the first plus the second, so
        ' "1.3.6" encodes as 2B 06.
        Dim arcs As String() = oid.Trim("."c).Split("."c)
        Dim result As New List(Of Byte)
        For i As Integer = 1 To arcs.Length - 1
            Dim arc As Long = Long.Parse(arcs(i))
            If i = 1 Then arc += 40 * Long.Parse(arcs(0))
            ' Base-128 groups, most significant first, with bit 0x80 on every group but the last:
            ' 840 gives 86 48.
            Dim group As New List(Of Byte) From {CByte(arc And &H7F)}
            arc >>= 7
            While arc > 0
                group.Insert(0, CByte((arc And &H7F) Or &H80))
                arc >>= 7
            End While
            result.AddRange(group)
        Next
        Return result.ToArray()
    End Function

    Public Function DecodeOid(ByVal bytes As Byte()) As String
        Dim arcs As New List(Of String)
        Dim arc As Long = 0
        For Each b As Byte In bytes
            ' Seven bits per byte; a byte without the high bit ends a subidentifier.
            arc = (arc << 7) Or (b And &H7F)
            If b < &H80 Then
                If arcs.Count = 0 Then
                    ' The first subidentifier holds two arcs; the first is capped at 2, so 43
                    ' gives "1.3" and 100 gives "2.20".
                    Dim first As Long = Math.Min(arc \ 40, 2)
                    arcs.Add(first.ToString())
                    arc -= first * 40
                End If
                arcs.Add(arc.ToString())
                arc = 0
            End If
        Next
        Return String.Join(".", arcs)
    End Function

    ''' <summary>
    ''' Reads the TLV at pos, moves pos past it and returns its content.
    ''' </summary>
    Public Function ReadTlv(ByVal data As Byte(), ByRef pos As Integer, ByRef tag As Byte) As Byte()
        ' A length octet of 0x80 or more gives, in its low bits, how many big-endian octets hold
        ' the length.
        tag = data(pos)
        Dim length As Integer = data(pos + 1)
        pos += 2
        If length >= &H80 Then
            Dim count As Integer = length - &H80
            length = 0
            For i As Integer = 1 To count
                length = (length << 8) Or data(pos)
                pos += 1
            Next
        End If
        Dim content(length - 1) As Byte
        Array.Copy(data, pos, content, 0, length)
        pos += length
        Return content
    End Function

    ''' <summary>
    ''' The contents of every TLV inside a constructed content, in order (tags in tags).
    ''' </summary>
    Public Function ReadAll(ByVal data As Byte(), Optional ByVal tags As List(Of Byte) = Nothing) As List(Of Byte())
        Dim items As New List(Of Byte())
        Dim pos As Integer = 0
        Dim tag As Byte
        While pos < data.Length
            items.Add(ReadTlv(data, pos, tag))
            ' tags is appended to, not cleared, so callers clear it first for its indices to match
            ' the items.
            If tags IsNot Nothing Then tags.Add(tag)
        End While
        Return items
    End Function

End Module
