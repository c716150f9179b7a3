' Reads, writes and deletes values in one subkey under a fixed path below HKEY_CURRENT_USER, and
' creates or removes other subkeys of that same path. Each method opens its own handle for a
' single operation and closes it before a normal return, so no handle stays open between calls.
Imports Microsoft.Win32

Namespace Utility
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' レジストリの操作を支援する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' <history>
    ''' </history>
    ''' ----------------------------------------------------------------------------
    Public Class CRegistry
        Private myRegistry As RegistryKey
        Private key As RegistryKey
        Private myRegistryKey As String
        Private Const REDISTRY_DIR = "SOFTWARE\DRADEVIO\PSDAV4\Core"

        Private Sub New()
            myRegistry = Registry.CurrentUser
        End Sub

        ''' <summary>
        ''' The instance path is REDISTRY_DIR, a backslash and subkey, so subkey "System" gives
        ''' REDISTRY_DIR\System under the current user hive.
        ''' </summary>
        Public Sub New(ByVal subkey As String)
            myRegistry = Registry.CurrentUser
            myRegistryKey = REDISTRY_DIR & "\" & subkey
        End Sub

        ''' <summary>
        ''' A missing key is created empty and Nothing is returned, so a first read also prepares
        ''' the key for later writes. A missing value in an existing key also yields Nothing.
        ''' </summary>
        Public Function GetValue(ByVal sItem As String) As Object
            key = myRegistry.OpenSubKey(myRegistryKey)
            If key Is Nothing Then
                key = myRegistry.CreateSubKey(myRegistryKey)
                key.Close()
                Return Nothing
            Else
                Dim result As Object = key.GetValue(sItem)
                key.Close()
                Return result
            End If
        End Function

        Public Sub SetValue(ByVal sItem As String, ByVal value As Object)
            key = myRegistry.CreateSubKey(myRegistryKey)
            key.SetValue(sItem, value)
            key.Close()
        End Sub

        Public Sub DeleteValue(ByVal sItem As String)
            If GetValue(sItem) Is Nothing Then
                Return
            End If
            ' The writable flag is required here, because the plain OpenSubKey used by GetValue
            ' gives a read-only handle that cannot delete.
            key = myRegistry.OpenSubKey(myRegistryKey, True)
            key.DeleteValue(sItem)
            key.Close()
        End Sub

        ''' <summary>
        ''' Works on REDISTRY_DIR plus sSubKey, not on this instance's subkey.
        ''' RegistryKey.DeleteSubKey fails on a key that still has subkeys, so only a leaf key can
        ''' be removed this way.
        ''' </summary>
        Public Sub DeleteSubKey(ByVal sSubKey As String)
            Dim existing As RegistryKey = myRegistry.OpenSubKey(REDISTRY_DIR & "\" & sSubKey)
            If existing IsNot Nothing Then
                existing.Close()
                myRegistry.DeleteSubKey(REDISTRY_DIR & "\" & sSubKey)
            End If
        End Sub

        Public Sub CreateSubKey(ByVal sSubKey As String)
            Dim existing As RegistryKey = myRegistry.OpenSubKey(REDISTRY_DIR & "\" & sSubKey)
            If existing Is Nothing Then
                myRegistry.CreateSubKey(REDISTRY_DIR & "\" & sSubKey).Close()
            Else
                existing.Close()
            End If
        End Sub

    End Class
End Namespace
