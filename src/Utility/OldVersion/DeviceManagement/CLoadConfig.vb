' Holds the settings for one device function: its kind, whether the hardware supports it, when it
' was last accessed, whether to load and write it, and where to load from. A sentinel last-access
' date, DateTime.MinValue plus one day, is the default. IsNoAccess reports whether that default
' was ever replaced. Copy and Equals both cover the same six properties, so a property added later
' must be added to both.
Imports System.Xml.Serialization
Imports DRADEVIO.bt.psda.Core.Utility.SdkV4
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.OldVersion

Namespace Utility.OldVersion.DeviceManagement
    ''' <summary>
    ''' Defaults: BasicInfo, operable, never accessed, load on, write off, load from the device.
    ''' </summary>
    Public Class CLoadConfig

        'ファンクション種類
        Private myFunctionKind As CEnumDefine.EFunction = CEnumDefine.EFunction.BasicInfo
        Public Property FunctionKind() As CEnumDefine.EFunction
            Get
                Return myFunctionKind
            End Get
            Set(ByVal Value As CEnumDefine.EFunction)
                myFunctionKind = Value
            End Set
        End Property

        'ファンクション使用可否（ハードウェアが持つ機能かどうか）
        Private myCanOperate As Boolean = True
        Public Property CanOperate() As Boolean
            Get
                Return myCanOperate
            End Get
            Set(ByVal Value As Boolean)
                myCanOperate = Value
            End Set
        End Property

        '最終アクセス日時
        Private myLastAccessDate As Date = INITIAL_ACCESSDATE
        Public Property LastAccessDate() As Date
            Get
                Return myLastAccessDate
            End Get
            Set(ByVal Value As Date)
                myLastAccessDate = Value
            End Set
        End Property

        '読み込みを実行するかどうか
        Private myDoLoad As Boolean = True
        Public Property DoLoad() As Boolean
            Get
                Return myDoLoad
            End Get
            Set(ByVal Value As Boolean)
                myDoLoad = Value
            End Set
        End Property

        '書き込みを実行するかどうか
        Private myDoWrite As Boolean = False
        Public Property DoWrite() As Boolean
            Get
                Return myDoWrite
            End Get
            Set(ByVal Value As Boolean)
                myDoWrite = Value
            End Set
        End Property

        '読み込み元
        Private myLoadOption As CEnumDefine.ELoadOption = CEnumDefine.ELoadOption.FromDevice
        Public Property LoadOption() As CEnumDefine.ELoadOption
            Get
                Return myLoadOption
            End Get
            Set(ByVal Value As CEnumDefine.ELoadOption)
                myLoadOption = Value
            End Set
        End Property

        '初期化された日時
        Private Shared INITIAL_ACCESSDATE As Date = New Date(DateTime.MinValue.Ticks + TimeSpan.TicksPerDay)


        Public Sub New()


        End Sub


        ''' <summary>
        ''' Copies each of the six properties.
        ''' </summary>
        Public Function Copy() As CLoadConfig
            Dim ResultValue As New CLoadConfig
            With ResultValue
                Dim src As CLoadConfig = Me

                .FunctionKind = src.FunctionKind
                .CanOperate = src.CanOperate
                .LastAccessDate = src.LastAccessDate
                .DoLoad = src.DoLoad
                .DoWrite = src.DoWrite
                .LoadOption = src.LoadOption
            End With
            Return ResultValue
        End Function

        ''' <summary>
        ''' Compares all six properties; the first difference returns False.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CLoadConfig) As Boolean
            With objInfo
                Dim src As CLoadConfig = Me

                If Not (src.FunctionKind.Equals(.FunctionKind) = True) Then
                    Return False
                End If
                If Not (src.CanOperate.Equals(.CanOperate) = True) Then
                    Return False
                End If
                If Not (src.LastAccessDate.Equals(.LastAccessDate) = True) Then
                    Return False
                End If
                If Not (src.DoLoad.Equals(.DoLoad) = True) Then
                    Return False
                End If
                If Not (src.DoWrite.Equals(.DoWrite) = True) Then
                    Return False
                End If
                If Not (src.LoadOption.Equals(.LoadOption) = True) Then
                    Return False
                End If
            End With
            Return True
        End Function

        ''' <summary>
        ''' Chains to New() so the field defaults apply before the function kind is set.
        ''' </summary>
        Public Sub New(ByVal _FunctionKind As CEnumDefine.EFunction)
            Me.New()
            myFunctionKind = _FunctionKind
        End Sub

        ''' <summary>
        ''' True only while LastAccessDate still equals the sentinel default. Any assigned date,
        ''' even DateTime.MinValue, counts as accessed.
        ''' </summary>
        Public Function IsNoAccess() As Boolean

            If myLastAccessDate.Equals(INITIAL_ACCESSDATE) Then
                Return True
            End If
            Return False

        End Function

    End Class
End Namespace
