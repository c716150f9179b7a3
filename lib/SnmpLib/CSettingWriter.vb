''' <summary>
''' What the setters share: the device check and the item-by-item SET.
''' </summary>
Friend Module CSettingWriter

    ''' <summary>
    ''' True when nothing is expected ("") or the device reports the expected sysObjectID.
    ''' </summary>
    Public Function IsExpected(ByVal reported As String, ByVal expected As String) As Boolean
        If String.IsNullOrEmpty(expected) Then Return True
        Return expected.Trim("."c).Equals(reported)
    End Function

    ''' <summary>
    ''' Checks the device, then sends each item (name, OID, value) in its own SET, in order.
    ''' lastItem is the name of the item last sent, so on failure the one that failed; it stays
    ''' "" when the device does not answer the check or is not the device expected.
    ''' </summary>
    Public Function Write(ByVal client As CSnmpClient, ByVal sysObjectId As String, ByVal items As List(Of Tuple(Of String, String, CSnmpValue)), ByRef lastItem As String) As Boolean
        lastItem = ""
        If Not String.IsNullOrEmpty(sysObjectId) Then
            Dim v As Dictionary(Of String, CSnmpValue) = client.Get(SnmpOid.SysObjectID)
            If v Is Nothing OrElse Not v.ContainsKey(SnmpOid.SysObjectID) OrElse Not IsExpected(v(SnmpOid.SysObjectID).ToString(), sysObjectId) Then
                Return False
            End If
        End If
        For Each item As Tuple(Of String, String, CSnmpValue) In items
            lastItem = item.Item1
            If Not client.Set(New Dictionary(Of String, CSnmpValue) From {{item.Item2, item.Item3}}) Then Return False
        Next
        Return True
    End Function

    Public Function Item(ByVal name As String, ByVal oid As String, ByVal value As CSnmpValue) As Tuple(Of String, String, CSnmpValue)
        Return Tuple.Create(name, oid, value)
    End Function

End Module
