Namespace Setting

    ''' <summary>
    ''' SNMP settings to try on a device: community (v1), v3 user and context, UDP port.
    ''' </summary>
    Public Class CSnmpSetting
        Public Property CommunityName As String = "public"
        Public Property UserName As String = ""
        Public Property ContextName As String = ""
        Public Property Port As Integer = 161
        ''' <summary>Try the community (v1).</summary>
        Public Property EnableV1 As Boolean = True
        ''' <summary>Try the v3 user, when one is given.</summary>
        Public Property EnableV3 As Boolean = True
        ''' <summary>The search range this setting came with; a lookup uses the address it is given.</summary>
        Public Property IPAddress As String = ""
        Public Property SubnetAddress As String = ""
        Public Property SearchAutpIp As Boolean
        Public Property GetConfiguration As Boolean
    End Class

    Public Class CSnmpSettingCollection
        Inherits List(Of CSnmpSetting)
    End Class

End Namespace
