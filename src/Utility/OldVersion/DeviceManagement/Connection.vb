' Holds connection settings for a device as plain serializable objects. One class covers an API
' endpoint: ports, user name and password, SSL switches, two URIs and a version string. One covers
' SNMP: community, user, port and a V3 flag. One covers a restore switch with a file name. In each
' class, Copy builds a new instance field by field, and a typed Equals compares the same fields in
' the same order. A field added to a class therefore needs a line in its properties, in Copy and
' in Equals, or copies and comparisons will ignore it.
Namespace Utility.OldVersion.DeviceManagement
    ''' <summary>
    ''' XmlSerializer writes this type under the given XML namespace, so changing that namespace
    ''' changes the serialized form and stops earlier XML from matching.
    ''' </summary>
    <System.Xml.Serialization.XmlType(Namespace:="Plugin.InterfaceDefine.DeviceManagement")> _
    Public Class COpenApiInfo         'OpenApiArea用の情報

        Private myIsConnected As Boolean                        '接続チェック
        ''' <summary>
        ''' These initial values apply to every new instance. XmlSerializer only assigns the
        ''' elements present in the XML, so a missing element keeps its default here.
        ''' </summary>
        Private myPort As Integer = 50001                       '通信ポート
        Private mySslPort As Integer = 50003                    'SSL通信ポート
        Private myOpenApiUserName As String = ""             'ユーザー名
        ''' <summary>
        ''' Strings start empty rather than Nothing. Equals relies on this, because it calls
        ''' String.Equals on this instance's values, and a Nothing string property makes Equals
        ''' throw NullReferenceException.
        ''' </summary>
        Private myOpenApiPassword As String = ""             'パスワード
        Private mySaveOpenApiUserPassword As Boolean = False    'パスワードを保存するフラグ
        Private mySSLOn As Boolean = False                      'SSL ON設定
        Private myKMNetHttpdOpenAPiUri As String = ""        '通信URI
        Private myKMNetHttpdOpenAPiSslUri As String = ""     'SSL通信URI
        Private myConfirmedSsl As Boolean = False               'SSL確認フラグ
        ''' <summary>
        ''' The version is held as text, and Equals compares it ordinally, so 2.0 and 2 count as
        ''' different.
        ''' </summary>
        Private myOpenApiVersionList As String = "2.0"          'OpenApiのVerion

        Public Property IsConnected() As Boolean
            Get
                Return myIsConnected
            End Get
            Set(ByVal value As Boolean)
                myIsConnected = value
            End Set
        End Property

        Public Property Port() As Integer
            Get
                Return myPort
            End Get
            Set(ByVal value As Integer)
                myPort = value
            End Set
        End Property

        Public Property SslPort() As Integer
            Get
                Return mySslPort
            End Get
            Set(ByVal value As Integer)
                mySslPort = value
            End Set
        End Property

        Public Property OpenApiUserName() As String
            Get
                Return myOpenApiUserName
            End Get
            Set(ByVal value As String)
                myOpenApiUserName = value
            End Set
        End Property

        Public Property OpenApiPassword() As String
            Get
                Return myOpenApiPassword
            End Get
            Set(ByVal value As String)
                myOpenApiPassword = value
            End Set
        End Property

        Public Property SaveOpenApiUserPassword() As Boolean
            Get
                Return mySaveOpenApiUserPassword
            End Get
            Set(ByVal value As Boolean)
                mySaveOpenApiUserPassword = value
            End Set
        End Property


        Public Property SSLOn() As Boolean
            Get
                Return mySSLOn
            End Get
            Set(ByVal value As Boolean)
                mySSLOn = value
            End Set
        End Property

        Public Property KMNetHttpdOpenAPiUri() As String
            Get
                Return myKMNetHttpdOpenAPiUri
            End Get
            Set(ByVal value As String)
                myKMNetHttpdOpenAPiUri = value
            End Set
        End Property

        Public Property KMNetHttpdOpenAPiSslUri() As String
            Get
                Return myKMNetHttpdOpenAPiSslUri
            End Get
            Set(ByVal value As String)
                myKMNetHttpdOpenAPiSslUri = value
            End Set
        End Property

        Public Property ConfirmedSsl() As Boolean
            Get
                Return myConfirmedSsl
            End Get
            Set(ByVal value As Boolean)
                myConfirmedSsl = value
            End Set
        End Property

        Public Property OpenApiVersionList() As String
            Get
                Return myOpenApiVersionList
            End Get
            Set(ByVal value As String)
                myOpenApiVersionList = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to rebuild the object. All
        ''' defaults come from the field initializers above.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Creates a new instance and assigns every property. Each field is a Boolean, an Integer
        ''' or an immutable String, so later changes to the copy never reach the original.
        ''' </summary>
        Public Function Copy() As COpenApiInfo
            Dim objInfo As New COpenApiInfo

            With objInfo
                .IsConnected = Me.IsConnected
                .Port = Me.Port
                .SslPort = Me.SslPort
                .OpenApiUserName = Me.OpenApiUserName
                .OpenApiPassword = Me.OpenApiPassword
                .SaveOpenApiUserPassword = Me.SaveOpenApiUserPassword
                .SSLOn = Me.SSLOn
                .KMNetHttpdOpenAPiUri = Me.KMNetHttpdOpenAPiUri
                .KMNetHttpdOpenAPiSslUri = Me.KMNetHttpdOpenAPiSslUri
                .ConfirmedSsl = Me.ConfirmedSsl
                .OpenApiVersionList = Me.OpenApiVersionList
            End With
            Return objInfo
        End Function

        ''' <summary>
        ''' Compares field by field with ordinal, case-sensitive string matching and returns at the
        ''' first difference, so user and User give False. It declares a new Equals taking
        ''' COpenApiInfo rather than overriding Object.Equals, so code that only sees an Object,
        ''' such as collection lookups, still compares references. The argument must not be Nothing,
        ''' because reading its members through the With block throws NullReferenceException.
        ''' </summary>
        Public Function Equals(ByVal objInfo As COpenApiInfo) As Boolean
            With objInfo
                If Me.IsConnected.Equals(.IsConnected) = False Then Return False
                If Me.Port.Equals(.Port) = False Then Return False
                If Me.SslPort.Equals(.SslPort) = False Then Return False
                If Me.OpenApiUserName.Equals(.OpenApiUserName) = False Then Return False
                If Me.OpenApiPassword.Equals(.OpenApiPassword) = False Then Return False
                If Me.SaveOpenApiUserPassword.Equals(.SaveOpenApiUserPassword) = False Then Return False
                If Me.SSLOn.Equals(.SSLOn) = False Then Return False
                If Me.KMNetHttpdOpenAPiUri.Equals(.KMNetHttpdOpenAPiUri) = False Then Return False
                If Me.KMNetHttpdOpenAPiSslUri.Equals(.KMNetHttpdOpenAPiSslUri) = False Then Return False
                If Me.ConfirmedSsl.Equals(.ConfirmedSsl) = False Then Return False
                If Me.OpenApiVersionList.Equals(.OpenApiVersionList) = False Then Return False
            End With
            Return True

        End Function

    End Class

    <System.Xml.Serialization.XmlType(Namespace:="Plugin.InterfaceDefine.DeviceManagement")> _
    Public Class CSnmpInfo

        ''' <summary>
        ''' Both names default to the text public. Equals calls String.Equals on them, so neither
        ''' may be set to Nothing before comparing.
        ''' </summary>
        Private myCommunityName As String = "public"  'コミュニティ名
        Private myUserName As String = "public"       'ユーザー名 
        ''' <summary>
        ''' 161 is the standard SNMP agent port.
        ''' </summary>
        Private myPort As Integer = 161               'ポート番号
        Private mySearchedV3 As Boolean = False       'Snmp V3権限有り

        Public Property CommunityName() As String
            Get
                Return myCommunityName
            End Get
            Set(ByVal value As String)
                myCommunityName = value
            End Set
        End Property

        Public Property UserName() As String
            Get
                Return myUserName
            End Get
            Set(ByVal value As String)
                myUserName = value
            End Set
        End Property

        Public Property Port() As Integer
            Get
                Return myPort
            End Get
            Set(ByVal value As Integer)
                myPort = value
            End Set
        End Property

        Public Property SearchedV3() As Boolean
            Get
                Return mySearchedV3
            End Get
            Set(ByVal value As Boolean)
                mySearchedV3 = value
            End Set
        End Property

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Builds a new instance and assigns all four properties; all are values or immutable
        ''' strings, so the copy shares no state that can change.
        ''' </summary>
        Public Function Copy() As CSnmpInfo
            Dim objInfo As New CSnmpInfo

            With objInfo
                .CommunityName = Me.CommunityName
                .UserName = Me.UserName
                .Port = Me.Port
                .SearchedV3 = Me.SearchedV3
            End With
            Return objInfo
        End Function

        ''' <summary>
        ''' Same rules as the other Equals here: ordinal string comparison, the first mismatch
        ''' returns False, and a Nothing argument throws NullReferenceException.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CSnmpInfo) As Boolean
            With objInfo
                If Me.CommunityName.Equals(.CommunityName) = False Then Return False
                If Me.UserName.Equals(.UserName) = False Then Return False
                If Me.Port.Equals(.Port) = False Then Return False
                If Me.SearchedV3.Equals(.SearchedV3) = False Then Return False
            End With
            Return True

        End Function
    End Class
    <System.Xml.Serialization.XmlType(Namespace:="Plugin.InterfaceDefine.DeviceManagement")> _
    Public Class CSuperRestoreInfo  'Super Restoreフラグ

        Private myEnable As Boolean = False
        ''' <summary>
        ''' Starts empty because Equals calls FileName.Equals, which would throw if this were
        ''' Nothing.
        ''' </summary>
        Private myFileName As String = ""

        Public Property Enable() As Boolean
            Get
                Return myEnable
            End Get
            Set(ByVal value As Boolean)
                myEnable = value
            End Set
        End Property
        Public Property FileName() As String
            Get
                Return myFileName
            End Get
            Set(ByVal value As String)
                myFileName = value
            End Set
        End Property

        ''' <summary>
        ''' The new instance first receives the field defaults from New, and then both values are
        ''' overwritten.
        ''' </summary>
        Public Function Copy() As CSuperRestoreInfo
            Dim objInfo As New CSuperRestoreInfo
            With objInfo
                .Enable = Me.Enable
                .FileName = Me.FileName
            End With
            Return objInfo
        End Function

        ''' <summary>
        ''' True only when the flag and the file name both match exactly, case included; objInfo
        ''' must not be Nothing.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CSuperRestoreInfo) As Boolean
            With objInfo
                If Me.Enable.Equals(.Enable) = False Then Return False
                If Me.FileName.Equals(.FileName) = False Then Return False
            End With
            Return True
        End Function

    End Class

End Namespace
