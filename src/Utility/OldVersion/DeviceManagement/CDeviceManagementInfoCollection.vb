' Keeps the list of managed devices and stores it as an AES-encrypted XML file through
' CXmlUtility, with the key from KeyControl unless the caller supplies one. CreateInstance loads
' the list and records its path, and Save later writes back to that path. Add gives each device a
' new KeyIndex. ItemByKeyIndex, Update and RemoveByKeyIndex use that key to find a device, so
' callers can edit a copy and then write it back. Before writing, Save and SaveAs blank any
' credentials whose save flag is off, and they restore them afterwards whether or not the write
' succeeded.
Imports System.IO
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.OldVersion.Crypto

Namespace Utility.OldVersion.DeviceManagement
    Public Class CDeviceManagementInfoCollection
        Inherits CollectionBase


        ''' <summary>
        ''' File written by Save, set only by New(path) or CreateInstance; Copy does not carry it
        ''' over, so a copied collection has no save target.
        ''' </summary>
        Protected deviceListFilePath As String

        Default Public Property Item(ByVal index As Integer) As CDeviceManagementInfo
            Get
                Return CType(Me.List(index), CDeviceManagementInfo)
            End Get
            Set(ByVal Value As CDeviceManagementInfo)
                Me.List(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns a copy of the first device with this KeyIndex, or Nothing. Edits to the result
        ''' stay out of the collection until passed to Update.
        ''' </summary>
        Public ReadOnly Property ItemByKeyIndex(ByVal keyIndex As Integer) As CDeviceManagementInfo
            Get
                For Loop1 As Integer = 0 To Me.Count - 1
                    If Item(Loop1).KeyIndex = keyIndex Then
                        Return Item(Loop1).Copy
                    End If
                Next Loop1
                Return Nothing
            End Get

        End Property

        ''' <summary>
        ''' Sets value.KeyIndex to one more than the largest key present, overwriting any key it
        ''' had. With keys 0 and 3 the new key is 4; an empty collection gives 0.
        ''' </summary>
        Public Function Add(ByVal value As CDeviceManagementInfo) As Integer
            Dim beforeKeyIndex As Integer = -1
            For Loop1 As Integer = 0 To Me.Count - 1
                If Me.Item(Loop1).KeyIndex > beforeKeyIndex Then
                    beforeKeyIndex = Me.Item(Loop1).KeyIndex
                End If
            Next Loop1
            Dim lnKeyIndex As Integer = beforeKeyIndex + 1

            value.KeyIndex = lnKeyIndex
            Return (MyBase.List.Add(value))
        End Function

        ''' <summary>
        ''' Adds without touching KeyIndex, so keys from another collection survive. Duplicate keys
        ''' are not checked.
        ''' </summary>
        Public Function AddForKeepIndex(ByVal value As CDeviceManagementInfo) As Integer
            Return (MyBase.List.Add(value))
        End Function

        Public Function IndexOf(ByVal value As CDeviceManagementInfo) As Integer
            Return (MyBase.List.IndexOf(value))
        End Function

        Public Sub Insert(ByVal index As Integer, ByVal value As CDeviceManagementInfo)
            MyBase.List.Insert(index, value)
        End Sub

        Public Sub Remove(ByVal value As CDeviceManagementInfo)
            MyBase.List.Remove(value)
        End Sub

        Public Function Contains(ByVal value As CDeviceManagementInfo) As Boolean
            Return (MyBase.List.Contains(value))
        End Function

        ''' <summary>
        ''' Deep copy through AddForKeepIndex, so every copy keeps its original KeyIndex.
        ''' </summary>
        Public Function Copy() As CDeviceManagementInfoCollection
            Dim ResultValue As New CDeviceManagementInfoCollection
            For Ctr As Integer = 0 To Me.Count - 1
                ResultValue.AddForKeepIndex(Item(Ctr).Copy())
            Next
            Return ResultValue
        End Function

        ''' <summary>
        ''' Equal only when counts match and each device equals the one at the same position, so the
        ''' same devices in another order compare unequal.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CDeviceManagementInfoCollection) As Boolean
            If objInfo Is Nothing Then
                Return False
            End If

            If objInfo.Count <> Me.Count Then
                Return False
            End If
            For Loop1 As Integer = 0 To Me.Count - 1
                If objInfo(Loop1).Equals(Me(Loop1)) = False Then
                    Return False
                End If
            Next
            Return True
        End Function


        Public Sub New()
        End Sub

        Public Sub New(ByVal _path As String)
            deviceListFilePath = _path
        End Sub

        ''' <summary>
        ''' Replaces the device whose KeyIndex matches with a copy of _target, so the caller's
        ''' object is not stored. Returns False when no key matches.
        ''' </summary>
        Public Function Update(ByVal _target As CDeviceManagementInfo) As Boolean

            For lp1 As Integer = 0 To Me.Count - 1
                If Me.Item(lp1).KeyIndex = _target.KeyIndex Then
                    Me.Item(lp1) = _target.Copy
                    Return True
                End If
            Next
            Return False

        End Function

        ''' <summary>
        ''' If the file exists, an empty or missing key returns Nothing instead of a collection. A
        ''' missing file, or a load that yields Nothing, gives an empty collection, which still
        ''' records the path so Save can create the file.
        ''' </summary>
        Public Shared Function CreateInstance(ByVal _filePath As String, Optional ByVal onlyManagementTarget As Boolean = False) As CDeviceManagementInfoCollection

            Dim ResultValue As New CDeviceManagementInfoCollection
            Dim FileOldDateTime As New Date(0)
            Dim FileDateTime As Date = Date.Today

            If System.IO.File.Exists(_filePath) Then
                Dim _Key As String = KeyControl.GetCryptoKey
                If _Key Is Nothing OrElse _Key.Equals("") Then
                    Return Nothing
                End If
                ResultValue = CType(CXmlUtility.LoadFromFileWithAES(_filePath, GetType(CDeviceManagementInfoCollection), _Key, ""), CDeviceManagementInfoCollection)
            End If
            If ResultValue Is Nothing Then
                ResultValue = New CDeviceManagementInfoCollection
            End If
            ResultValue.deviceListFilePath = _filePath
            'リスト表示用インスタンスの場合
            If onlyManagementTarget Then
                ' Walks backward so RemoveAt does not shift items that have not been checked yet.
                For lp1 As Integer = ResultValue.Count - 1 To 0 Step -1
                    If ResultValue.Item(lp1).ShowOnList = False Then
                        ResultValue.RemoveAt(lp1)
                    End If
                Next
            End If
            Return ResultValue

        End Function

        ''' <summary>
        ''' Same load as above but with a key from the caller, and without the ShowOnList filter.
        ''' The key is only checked when the file exists.
        ''' </summary>
        Public Shared Function CreateInstance(ByVal _filePath As String, ByVal _Key As String) As CDeviceManagementInfoCollection

            Dim ResultValue As New CDeviceManagementInfoCollection
            Dim FileOldDateTime As New Date(0)
            Dim FileDateTime As Date = Date.Today

            If System.IO.File.Exists(_filePath) Then
                If _Key Is Nothing OrElse _Key.Equals("") Then
                    Return Nothing
                End If
                ResultValue = CType(CXmlUtility.LoadFromFileWithAES(_filePath, GetType(CDeviceManagementInfoCollection), _Key, ""), CDeviceManagementInfoCollection)
            End If
            If ResultValue Is Nothing Then
                ResultValue = New CDeviceManagementInfoCollection
            End If
            ResultValue.deviceListFilePath = _filePath
            Return ResultValue
        End Function

        ''' <summary>
        ''' Picks the first address "00.00.00.00.00.NN" not already used, with NN running 01 to FF
        ''' in uppercase hex. If 01 and 02 are taken, target gets ...03. If all 255 are taken,
        ''' target is left unchanged.
        ''' </summary>
        Public Sub UpdateDummyMacAddress(ByVal target As CDeviceManagementInfo)
            Dim macCollection As New ArrayList
            For Each wheelDevice As CDeviceManagementInfo In List
                If wheelDevice.MacAddress.StartsWith("00.00.00.") Then
                    macCollection.Add(wheelDevice.MacAddress)
                End If
            Next
            Dim ResultValue As String
            For i As Integer = 1 To 255
                ResultValue = "00.00.00.00.00." & i.ToString("X2")
                If macCollection.Contains(ResultValue) = False Then
                    target.MacAddress = ResultValue
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' Any exception gives False. The Finally puts the blanked credentials back even when
        ''' encryption or writing fails.
        ''' </summary>
        Public Function Save() As Boolean
            Try

                clearPassword()
                Dim _Key As String = KeyControl.GetCryptoKey
                CXmlUtility.SaveWithAES(deviceListFilePath, Me, _Key, "")
                Return True
            Catch ex As Exception
                Return False
            Finally
                restorePassword()
            End Try

        End Function

        Public Function SaveAs(ByVal _fileName As String, ByVal _key As String) As Boolean

            Try

                clearPassword()

                CXmlUtility.SaveWithAES(_fileName, Me, _key, "")
                Return True
            Catch ex As Exception
                Return False
            Finally
                restorePassword()
            End Try

        End Function

        ''' <summary>
        ''' Snapshot shared between clearPassword and restorePassword, indexed by position.
        ''' clearPassword must run first, and the collection must not change in between.
        ''' </summary>
        Dim m_password() As String
        Dim m_OapUser() As String
        Dim m_OapPass() As String
        ''' <summary>
        ''' Saves each device's admin password and Open API user and password. Then it blanks those
        ''' whose SavePassword or SaveOpenApiUserPassword flag is False, so they are left out of the
        ''' serialized file.
        ''' </summary>
        Private Sub clearPassword()
            ReDim m_password(Me.Count - 1)
            ReDim m_OapUser(Me.Count - 1)
            ReDim m_OapPass(Me.Count - 1)
            For i As Integer = 0 To Me.Count - 1
                m_password(i) = Me(i).AdminInfo.Password
                m_OapUser(i) = Me(i).OpenApiInfo.OpenApiUserName
                m_OapPass(i) = Me(i).OpenApiInfo.OpenApiPassword
                If Not Me(i).AdminInfo.SavePassword Then
                    Me(i).AdminInfo.Password = ""
                End If
                If Not Me(i).OpenApiInfo.SaveOpenApiUserPassword Then
                    Me(i).OpenApiInfo.OpenApiUserName = ""
                    Me(i).OpenApiInfo.OpenApiPassword = ""
                End If
            Next i
        End Sub

        Private Sub restorePassword()
            ' The values are matched by position, so a change in Count skips the restore rather
            ' than give credentials to the wrong devices.
            If Me.Count <> m_password.Length Then
                Exit Sub
            End If
            For i As Integer = 0 To Me.Count - 1
                Me(i).AdminInfo.Password = m_password(i)
                Me(i).OpenApiInfo.OpenApiUserName = m_OapUser(i)
                Me(i).OpenApiInfo.OpenApiPassword = m_OapPass(i)
            Next i
            ' Resets the snapshot to empty arrays so that old credentials are not kept after the
            ' save.
            ReDim m_password(-1)
            ReDim m_OapUser(-1)
            ReDim m_OapPass(-1)
        End Sub


        ''' <summary>
        ''' Counts devices with IsSelected1 set; SelectecCount2 does the same for IsSelected2.
        ''' </summary>
        Public Function SelectecCount1() As Integer
            Dim ResultValue As Integer = 0
            For Loop1 As Integer = 0 To Me.Count - 1
                If Me.Item(Loop1).IsSelected1 Then
                    ResultValue += 1
                End If
            Next Loop1
            Return ResultValue
        End Function

        Public Function SelectecCount2() As Integer
            Dim resultValue As Integer = 0
            For Loop1 As Integer = 0 To Me.Count - 1
                If Me.Item(Loop1).IsSelected2 Then
                    resultValue += 1
                End If
            Next Loop1
            Return resultValue
        End Function

        ''' <summary>
        ''' Matches on KeyIndex alone, so a copy from ItemByKeyIndex can be used. Only the first
        ''' match is removed.
        ''' </summary>
        Public Sub RemoveByKeyIndex(ByVal value As CDeviceManagementInfo)
            For Loop1 As Integer = 0 To Me.Count - 1
                If Me.Item(Loop1).KeyIndex = value.KeyIndex Then
                    MyBase.RemoveAt(Loop1)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>
        ''' Clears the selection flag that SelectecCount1 counts; ClearSelect2 pairs with
        ''' SelectecCount2.
        ''' </summary>
        Public Sub ClearSelect1()
            For Loop1 As Integer = 0 To Me.Count - 1
                Me.Item(Loop1).IsSelected1 = False
            Next
        End Sub

        Public Sub ClearSelect2()
            For i As Integer = 0 To Me.Count - 1
                Me.Item(i).IsSelected2 = False
            Next
        End Sub


    End Class

End Namespace
