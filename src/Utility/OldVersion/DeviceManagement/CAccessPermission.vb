Namespace Utility.OldVersion.DeviceManagement
''' <summary>
''' Holds one permission flag for one function kind. A new instance starts as BasicInfo without
''' permission.
''' </summary>
Public Class CAccessPermission

#Region "メンバー定義"
    Private myFunctionKind As CEnumDefine.EFunction = CEnumDefine.EFunction.BasicInfo
    Private myHavePermission As Boolean = False
#End Region

#Region "プロパティ定義"
    Public Property FunctionKind() As CEnumDefine.EFunction
        Get
            Return myFunctionKind
        End Get
        Set(ByVal Value As CEnumDefine.EFunction)
            myFunctionKind = Value
        End Set
    End Property

    Public Property HavePermission() As Boolean
        Get
            Return myHavePermission
        End Get
        Set(ByVal Value As Boolean)
            myHavePermission = Value
        End Set
    End Property
#End Region
#Region "メソッド定義"
    ''' <summary>
    ''' Returns a new instance with the same two values, so later changes to either do not affect
    ''' the other.
    ''' </summary>
    Public Function Copy() As CAccessPermission
        Dim objInfo As CAccessPermission
        objInfo = New CAccessPermission
        With objInfo
            .FunctionKind = Me.FunctionKind
            .HavePermission = Me.HavePermission
        End With
        Copy = objInfo
    End Function
    ''' <summary>
    ''' Compares both fields. objInfo must not be Nothing, since its members are read without a
    ''' check. This overload is separate from Equals(Object).
    ''' </summary>
    Public Function Equals(ByVal objInfo As CAccessPermission) As Boolean
        With objInfo
            If Me.FunctionKind.Equals(.FunctionKind) = False Then Return False
            If Me.HavePermission.Equals(.HavePermission) = False Then Return False
        End With
        Return True
    End Function

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal _Function As CEnumDefine.EFunction, ByVal _permission As Boolean)
        myFunctionKind = _Function
        myHavePermission = _permission
    End Sub

#End Region
End Class
End Namespace
