Imports System.Text

''' <summary>
''' One SNMP varbind value: its BER tag and raw content octets.
''' </summary>
Public Class CSnmpValue

    Private ReadOnly m_Type As Byte
    Private ReadOnly m_Bytes As Byte()

    Public Sub New(ByVal type As Byte, ByVal bytes As Byte())
        m_Type = type
        m_Bytes = bytes
    End Sub

    ''' <summary>
    ''' BER tag: &amp;H02 INTEGER, &amp;H04 OCTET STRING, &amp;H05 NULL, &amp;H06 OID, &amp;H40 IpAddress,
    ''' &amp;H41 Counter32, &amp;H42 Gauge32, &amp;H43 TimeTicks, &amp;H80-&amp;H82 noSuchObject/noSuchInstance/endOfMibView.
    ''' </summary>
    Public ReadOnly Property Type As Byte
        Get
            Return m_Type
        End Get
    End Property

    Public ReadOnly Property Bytes As Byte()
        Get
            Return m_Bytes
        End Get
    End Property

    ''' <summary>
    ''' INTEGER is signed; Counter32, Gauge32 and TimeTicks are unsigned. Other types give 0.
    ''' </summary>
    Public Function AsInteger() As Integer
        Return BitConverter.ToInt32(BitConverter.GetBytes(AsLong()), 0)
    End Function

    Private Function AsLong() As Long
        If m_Type <> &H2 AndAlso (m_Type < &H41 OrElse m_Type > &H43) Then Return 0
        Dim value As Long = If(m_Type = &H2 AndAlso m_Bytes.Length > 0 AndAlso m_Bytes(0) >= &H80, -1L, 0L)
        For Each b As Byte In m_Bytes
            value = (value << 8) Or b
        Next
        Return value
    End Function

    ''' <summary>
    ''' Octet string as UTF-8 text, OID and IpAddress dotted, numbers in decimal, "" for the rest.
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case m_Type
            Case &H4
                Return Encoding.UTF8.GetString(m_Bytes)
            Case &H6
                Return CBer.DecodeOid(m_Bytes)
            Case &H40
                Return String.Join(".", Array.ConvertAll(m_Bytes, Function(b) b.ToString()))
            Case &H2, &H41, &H42, &H43
                Return AsLong().ToString()
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' An octet string of 6 bytes as "00:11:22:33:44:55"; "" otherwise.
    ''' </summary>
    Public Function AsMacAddress() As String
        If m_Type <> &H4 OrElse m_Bytes.Length <> 6 Then Return ""
        Return BitConverter.ToString(m_Bytes).Replace("-", ":")
    End Function

    Public Shared Function FromString(ByVal s As String) As CSnmpValue
        Return New CSnmpValue(&H4, Encoding.UTF8.GetBytes(If(s, "")))
    End Function

    Public Shared Function FromInteger(ByVal i As Integer) As CSnmpValue
        Return New CSnmpValue(&H2, CBer.EncodeInteger(i))
    End Function

    Public Shared Function FromIpAddress(ByVal s As String) As CSnmpValue
        Return New CSnmpValue(&H40, System.Net.IPAddress.Parse(s).GetAddressBytes())
    End Function

End Class
