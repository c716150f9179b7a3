Namespace Utility.OldVersion.DeviceManagement
''' <summary>
''' Holds an administrator password and a flag for whether it is saved. The password starts as empty
''' text.
''' </summary>
Public Class CAdminInfo

#Region "メンバー定義"
    Private mySavePassword As Boolean = False
    Private myPassword As String = ""
#End Region

#Region "プロパティ定義"

    Public Property SavePassword() As Boolean
        Get
            Return mySavePassword
        End Get
        Set(ByVal Value As Boolean)
            mySavePassword = Value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return myPassword
        End Get
        Set(ByVal Value As String)
            myPassword = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Returns a separate instance carrying both values.
    ''' </summary>
    Public Function Copy() As CAdminInfo
        Dim objInfo As CAdminInfo
        objInfo = New CAdminInfo
        With objInfo
            .SavePassword = Me.SavePassword
            .Password = Me.Password
        End With
        Copy = objInfo
    End Function
    ''' <summary>
    ''' objInfo must not be Nothing. This instance's Password must not be Nothing either, since its
    ''' Equals is called directly.
    ''' </summary>
    Public Function Equals(ByVal objInfo As CAdminInfo) As Boolean
        With objInfo
            If Me.SavePassword.Equals(.SavePassword) = False Then Return False
            If Me.Password.Equals(.Password) = False Then Return False
        End With
        Return True
    End Function

End Class
End Namespace
