Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' SNMP manager for one device: GET, GETNEXT and SET over UDP with timeout and retries. v1 or v2c
''' with a community; SNMPv3 noAuthNoPriv (engine discovery, then user and context) when
''' V3UserName is set.
''' </summary>
Public Class CSnmpClient

    Private Const GET_REQUEST As Byte = &HA0
    Private Const GETNEXT_REQUEST As Byte = &HA1
    Private Const RESPONSE As Byte = &HA2
    Private Const SET_REQUEST As Byte = &HA3
    Private Const NO_SUCH_NAME As Integer = 2

    Private Shared s_RequestId As Integer = New Random().Next(1, 1 << 30)

    Private ReadOnly m_Host As String
    Private ReadOnly m_Port As Integer
    Private ReadOnly m_Community As String
    Private m_LastErrorIndex As Integer
    ' The v3 engine, learnt from the discovery report.
    Private m_EngineId As Byte()
    Private m_EngineBoots As Integer
    Private m_EngineTime As Integer

    Private Class CPdu
        Public Type As Byte
        Public ErrorStatus As Integer
        Public ErrorIndex As Integer
        Public Oids As New List(Of String)
        Public Values As New List(Of CSnmpValue)
    End Class

    Public Sub New(ByVal host As String, Optional ByVal port As Integer = 161, Optional ByVal community As String = "public")
        m_Host = host
        m_Port = port
        m_Community = If(community, "")
    End Sub

    ''' <summary>1 = v1, 2 = v2c; ignored when V3UserName is not "".</summary>
    Public Property Version As Integer = 1
    Public Property V3UserName As String = ""
    Public Property V3ContextName As String = ""
    Public Property TimeoutMilliseconds As Integer = 1000
    Public Property Retries As Integer = 1

    ''' <summary>1-based varbind index of the last SET error status (0 = none).</summary>
    Public ReadOnly Property LastErrorIndex As Integer
        Get
            Return m_LastErrorIndex
        End Get
    End Property

    ''' <summary>
    ''' Nothing when the device does not answer or answers with an error. OIDs the device lacks are
    ''' left out: v1 reports the first one as noSuchName, and the request is sent again without it.
    ''' </summary>
    Public Function [Get](ByVal ParamArray oids() As String) As Dictionary(Of String, CSnmpValue)
        Dim names As New List(Of String)(oids)
        Dim result As New Dictionary(Of String, CSnmpValue)
        Dim pdu As CPdu
        Do
            If names.Count = 0 Then Return result
            pdu = Request(GET_REQUEST, names, Nothing)
            If pdu Is Nothing Then Return Nothing
            If pdu.ErrorStatus <> NO_SUCH_NAME OrElse pdu.ErrorIndex < 1 OrElse pdu.ErrorIndex > names.Count Then Exit Do
            names.RemoveAt(pdu.ErrorIndex - 1)
        Loop
        If pdu.ErrorStatus <> 0 Then Return Nothing
        For i As Integer = 0 To pdu.Oids.Count - 1
            If pdu.Values(i).Type < &H80 Then result(pdu.Oids(i)) = pdu.Values(i)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The next OID and its value; Nothing on no answer or at the end of the MIB.
    ''' </summary>
    Public Function GetNext(ByVal oid As String) As KeyValuePair(Of String, CSnmpValue)?
        Dim pdu As CPdu = Request(GETNEXT_REQUEST, New List(Of String) From {oid}, Nothing)
        If pdu Is Nothing OrElse pdu.ErrorStatus <> 0 OrElse pdu.Oids.Count = 0 OrElse pdu.Values(0).Type = &H82 Then
            Return Nothing
        End If
        Return New KeyValuePair(Of String, CSnmpValue)(pdu.Oids(0), pdu.Values(0))
    End Function

    ''' <summary>
    ''' One SET of all values. False on no answer or an error status (LastErrorIndex names the varbind).
    ''' </summary>
    Public Function [Set](ByVal values As Dictionary(Of String, CSnmpValue)) As Boolean
        m_LastErrorIndex = 0
        Dim pdu As CPdu = Request(SET_REQUEST, New List(Of String)(values.Keys), New List(Of CSnmpValue)(values.Values))
        If pdu Is Nothing Then Return False
        If pdu.ErrorStatus <> 0 Then m_LastErrorIndex = pdu.ErrorIndex
        Return pdu.ErrorStatus = 0
    End Function

    Private Function Request(ByVal type As Byte, ByVal oids As List(Of String), ByVal values As List(Of CSnmpValue)) As CPdu
        Dim endPoint As IPEndPoint = resolve()
        If endPoint Is Nothing Then Return Nothing
        If V3UserName <> "" AndAlso m_EngineId Is Nothing Then
            ' Discovery: a request with no engine and no user is answered by a report that
            ' carries the engine ID, boots and time.
            Exchange(endPoint, GET_REQUEST, New List(Of String), Nothing, True)
            If m_EngineId Is Nothing Then Return Nothing
        End If
        Dim pdu As CPdu = Exchange(endPoint, type, oids, values, False)
        If pdu Is Nothing OrElse pdu.Type <> RESPONSE Then Return Nothing
        Return pdu
    End Function

    Private Function resolve() As IPEndPoint
        If String.IsNullOrEmpty(m_Host) OrElse m_Host.Trim() = "" Then Return Nothing
        Try
            Dim address As IPAddress = Nothing
            If Not IPAddress.TryParse(m_Host.Trim(), address) Then address = Dns.GetHostAddresses(m_Host.Trim())(0)
            Return New IPEndPoint(address, m_Port)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends the request and waits TimeoutMilliseconds for the matching answer, Retries more times.
    ''' </summary>
    Private Function Exchange(ByVal endPoint As IPEndPoint, ByVal type As Byte, ByVal oids As List(Of String), ByVal values As List(Of CSnmpValue), ByVal discovery As Boolean) As CPdu
        Dim id As Integer = Interlocked.Increment(s_RequestId) And &H7FFFFFFF
        Dim message As Byte() = buildMessage(id, type, oids, values, discovery)
        Using udp As New UdpClient(endPoint.AddressFamily)
            For attempt As Integer = 0 To Math.Max(Retries, 0)
                Try
                    udp.Send(message, message.Length, endPoint)
                Catch ex As SocketException
                    Return Nothing
                End Try
                Dim deadline As DateTime = DateTime.UtcNow.AddMilliseconds(TimeoutMilliseconds)
                Do
                    Dim wait As Integer = CInt((deadline - DateTime.UtcNow).TotalMilliseconds)
                    If wait <= 0 Then Exit Do
                    udp.Client.ReceiveTimeout = wait
                    Dim from As IPEndPoint = Nothing
                    Dim data As Byte()
                    Try
                        data = udp.Receive(from)
                    Catch ex As SocketException
                        Exit Do
                    End Try
                    Try
                        Dim pdu As CPdu = parseMessage(data, id, discovery)
                        If pdu IsNot Nothing Then Return pdu
                    Catch ex As Exception
                        ' Not a well-formed SNMP message: keep waiting.
                    End Try
                Loop
            Next
        End Using
        Return Nothing
    End Function

    Private Function buildMessage(ByVal id As Integer, ByVal type As Byte, ByVal oids As List(Of String), ByVal values As List(Of CSnmpValue), ByVal discovery As Boolean) As Byte()
        Dim bindings As New List(Of Byte())
        For i As Integer = 0 To oids.Count - 1
            Dim value As CSnmpValue = If(values Is Nothing, New CSnmpValue(&H5, New Byte() {}), values(i))
            bindings.Add(Tlv(&H30, Tlv(&H6, EncodeOid(oids(i))), Tlv(value.Type, value.Bytes)))
        Next
        Dim pdu As Byte() = Tlv(type, TlvInteger(id), TlvInteger(0), TlvInteger(0), Tlv(&H30, bindings.ToArray()))
        If V3UserName = "" Then
            Return Tlv(&H30, TlvInteger(If(Version = 2, 1, 0)), TlvString(m_Community), pdu)
        End If
        Dim engine As Byte() = If(discovery, New Byte() {}, m_EngineId)
        Dim security As Byte() = Tlv(&H30, Tlv(&H4, engine), TlvInteger(m_EngineBoots), TlvInteger(m_EngineTime),
                                     TlvString(If(discovery, "", V3UserName)), Tlv(&H4), Tlv(&H4))
        ' msgFlags 4 = reportable, no authentication, no privacy; security model 3 = USM.
        Dim header As Byte() = Tlv(&H30, TlvInteger(id), TlvInteger(65507), Tlv(&H4, New Byte() {4}), TlvInteger(3))
        Dim scoped As Byte() = Tlv(&H30, Tlv(&H4, engine), TlvString(If(discovery, "", V3ContextName)), pdu)
        Return Tlv(&H30, TlvInteger(3), header, Tlv(&H4, security), scoped)
    End Function

    ''' <summary>
    ''' The PDU of an answer to request id; Nothing for a message answering another request.
    ''' </summary>
    Private Function parseMessage(ByVal data As Byte(), ByVal id As Integer, ByVal discovery As Boolean) As CPdu
        Dim tags As New List(Of Byte)
        Dim message As List(Of Byte()) = ReadAll(ReadAll(data)(0), tags)
        Dim pduTag As Byte = tags(2)
        Dim pduBytes As Byte() = message(2)
        If V3UserName <> "" Then
            If DecodeInteger(ReadAll(message(1))(0)) <> id Then Return Nothing
            Dim security As List(Of Byte()) = ReadAll(ReadAll(message(2))(0))
            If discovery AndAlso security(0).Length > 0 Then
                m_EngineId = security(0)
                m_EngineBoots = DecodeInteger(security(1))
                m_EngineTime = DecodeInteger(security(2))
            End If
            tags.Clear()
            Dim scoped As List(Of Byte()) = ReadAll(message(3), tags)
            pduTag = tags(2)
            pduBytes = scoped(2)
        End If
        Dim fields As List(Of Byte()) = ReadAll(pduBytes)
        If V3UserName = "" AndAlso DecodeInteger(fields(0)) <> id Then Return Nothing
        Dim pdu As New CPdu With {.Type = pduTag, .ErrorStatus = DecodeInteger(fields(1)), .ErrorIndex = DecodeInteger(fields(2))}
        For Each binding As Byte() In ReadAll(fields(3))
            tags.Clear()
            Dim parts As List(Of Byte()) = ReadAll(binding, tags)
            pdu.Oids.Add(DecodeOid(parts(0)))
            pdu.Values.Add(New CSnmpValue(tags(1), parts(1)))
        Next
        Return pdu
    End Function

End Class
