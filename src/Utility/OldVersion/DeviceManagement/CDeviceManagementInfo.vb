Imports System.Xml.Serialization
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.OldVersion.Crypto
Imports DRADEVIO.bt.psda.Core.Utility.SdkV4

Namespace Utility.OldVersion.DeviceManagement
    ''' <summary>
    ''' One managed device. XmlSerializer writes the public members of this class to the device-list
    ''' file, except those marked XmlIgnore.
    ''' </summary>
    Public Class CDeviceManagementInfo
        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor like this one to rebuild each
        ''' device when it reads the device-list file. All defaults come from the field
        ''' initializers: empty strings, empty lists and ShowOnList True.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' FaultStatus is XmlIgnore, so these values exist only in memory. No code in this class
        ''' sets FaultStatus, and Copy and Equals both skip it.
        ''' </summary>
        Public Enum EFaultStatus
            None = 0
            CantConnect = 1
            CantLogin = 2
            CantDeviceLock = 3
            ConflictAuthData = 4
            ConflictAddressData = 5
            Other = 6
        End Enum

        ''' <summary>
        ''' Not saved, so a device read back from file always starts with None.
        ''' </summary>
        <XmlIgnore()>
        Public FaultStatus As EFaultStatus = EFaultStatus.None


        ''' <summary>
        ''' KeyIndex is XmlIgnore as well. Every device read back from file carries -1 until the
        ''' collection's Add or a caller assigns a new value.
        ''' </summary>
        Private myKeyIndex As Integer = -1
        ''' <summary>
        ''' Because KeyIndex is not serialized, two devices freshly read from file both hold -1.
        ''' Equals then sees them as equal on this field, and the later fields must tell them apart.
        ''' </summary>
        <XmlIgnore()>
        Public Property KeyIndex() As Integer
            Get
                Return myKeyIndex
            End Get
            Set(ByVal Value As Integer)
                myKeyIndex = Value
            End Set
        End Property


        'モデル名
        Private myModelName As String = ""
        ''' <summary>
        ''' Every public read/write property below without XmlIgnore is written to and read from the
        ''' device-list file by XmlSerializer. Renaming one changes the element name in the file.
        ''' </summary>
        Public Property ModelName() As String
            Get
                Return myModelName
            End Get
            Set(ByVal Value As String)
                myModelName = Value
            End Set
        End Property

        'HostAddress
        Private myHostAddress As String = ""
        Public Property HostAddress() As String
            Get
                Return myHostAddress
            End Get
            Set(ByVal Value As String)
                myHostAddress = Value
            End Set
        End Property

        'グループ
        Private myGroupName As String = ""
        Public Property GroupName() As String
            Get
                Return myGroupName
            End Get
            Set(ByVal Value As String)
                myGroupName = Value
            End Set
        End Property

        'リスト・検索画面上の登録名称（初期登録名ではない）
        Private myRegisterName As String = ""
        Public Property RegisterName() As String
            Get
                Return myRegisterName
            End Get
            Set(ByVal Value As String)
                myRegisterName = Value
            End Set
        End Property

        'MacAddress
        Private myMacAddress As String = ""
        Public Property MacAddress() As String
            Get
                Return myMacAddress
            End Get
            Set(ByVal Value As String)
                myMacAddress = Value
            End Set
        End Property

        '非表示状態
        Private myShowOnList As Boolean = True
        ''' <summary>
        ''' The default is True, so a new device, or one read from a file that lacks this element,
        ''' is shown on the list.
        ''' </summary>
        Public Property ShowOnList() As Boolean
            Get
                Return myShowOnList
            End Get
            Set(ByVal Value As Boolean)
                myShowOnList = Value
            End Set
        End Property

        'SysObjectId
        Private mySysObjectId As String = ""
        Public Property SysObjectId() As String
            Get
                Return mySysObjectId
            End Get
            Set(ByVal Value As String)
                mySysObjectId = Value
            End Set
        End Property

        '機器登録名
        Private mySysName As String = ""
        Public Property SysName() As String
            Get
                Return mySysName
            End Get
            Set(ByVal Value As String)
                mySysName = Value
            End Set
        End Property

        '機器設置場所
        Private mySysLocation As String = ""
        Public Property SysLocation() As String
            Get
                Return mySysLocation
            End Get
            Set(ByVal Value As String)
                mySysLocation = Value
            End Set
        End Property

        'ファームウェアバージョン
        Private myFWVersion As String = ""
        Public Property FWVersion() As String
            Get
                Return myFWVersion
            End Get
            Set(ByVal Value As String)
                myFWVersion = Value
            End Set
        End Property

        '処理用フラグ1
        Private myIsSelected1 As Boolean = False
        ''' <summary>
        ''' Both selection flags are compared in Equals. Two devices that differ only in selection
        ''' are therefore not equal.
        ''' </summary>
        Public Property IsSelected1() As Boolean
            Get
                Return myIsSelected1
            End Get
            Set(ByVal Value As Boolean)
                myIsSelected1 = Value
            End Set
        End Property

        '処理用フラグ2
        Private myIsSelected2 As Boolean = False
        Public Property IsSelected2() As Boolean
            Get
                Return myIsSelected2
            End Get
            Set(ByVal Value As Boolean)
                myIsSelected2 = Value
            End Set
        End Property

        'Status
        Private myStatus As Integer = 0
        ''' <summary>
        ''' Starts at 0. Copy and Equals treat it as a plain integer with no range check.
        ''' </summary>
        Public Property Status() As Integer
            Get
                Return myStatus
            End Get
            Set(ByVal Value As Integer)
                myStatus = Value
            End Set
        End Property

        '読み込み設定
        Private myLoadConfigList As New CLoadConfigCollection
        ''' <summary>
        ''' Created at field initialization, so a new device never holds Nothing here. A caller that
        ''' assigns Nothing makes Copy throw a NullReferenceException, and Equals and
        ''' GetFunctionStatus as well.
        ''' </summary>
        Public Property LoadConfigList() As CLoadConfigCollection
            Get
                Return myLoadConfigList
            End Get
            Set(ByVal Value As CLoadConfigCollection)
                myLoadConfigList = Value
            End Set
        End Property

        'アクセス制限機能を使用するか否か
        Private myAccessLimitOn As Boolean = False
        ''' <summary>
        ''' When False, GetFunctionStatus ignores AccessPermissionList entirely and treats every
        ''' function as permitted.
        ''' </summary>
        Public Property AccessLimitOn() As Boolean
            Get
                Return myAccessLimitOn
            End Get
            Set(ByVal Value As Boolean)
                myAccessLimitOn = Value
            End Set
        End Property
        '再操作用アクセス許可リスト
        Private myAccessPermissionList As New CAccessPermissionCollection
        ''' <summary>
        ''' Entries are searched linearly by FunctionKind. When the same function appears more than
        ''' once, GetFunctionStatus uses the last match.
        ''' </summary>
        Public Property AccessPermissionList() As CAccessPermissionCollection
            Get
                Return myAccessPermissionList
            End Get
            Set(ByVal Value As CAccessPermissionCollection)
                myAccessPermissionList = Value
            End Set
        End Property

        'ローカルファイル機能のON/OFF
        Private myIsLocalFileManagement As Boolean = False
        ''' <summary>
        ''' When True, GetFunctionStatus returns NotSupport for every function outside a fixed set
        ''' of seven, before any config or permission is consulted.
        ''' </summary>
        Public Property IsLocalFileManagement() As Boolean
            Get
                Return myIsLocalFileManagement
            End Get
            Set(ByVal Value As Boolean)
                myIsLocalFileManagement = Value
            End Set
        End Property

        'ローカルファイル名
        Private myLocalFileName As String = ""
        Public Property LocalFileName() As String
            Get
                Return myLocalFileName
            End Get
            Set(ByVal Value As String)
                myLocalFileName = Value
            End Set
        End Property

        '管理者情報
        Private myAdminInfo As New CAdminInfo
        ''' <summary>
        ''' Created at field initialization like the other nested objects. Copy and Equals call its
        ''' members directly, so it must not be set to Nothing.
        ''' </summary>
        Public Property AdminInfo() As CAdminInfo
            Get
                Return myAdminInfo
            End Get
            Set(ByVal Value As CAdminInfo)
                myAdminInfo = Value
            End Set
        End Property

        'OpenApi情報
        Private myOpenApiInfo As New COpenApiInfo
        Public Property OpenApiInfo() As COpenApiInfo
            Get
                Return myOpenApiInfo
            End Get
            Set(ByVal Value As COpenApiInfo)
                myOpenApiInfo = Value
            End Set
        End Property

        'Snmp情報
        Private mySnmpInfo As New CSnmpInfo
        Public Property SnmpInfo() As CSnmpInfo
            Get
                Return mySnmpInfo
            End Get
            Set(ByVal Value As CSnmpInfo)
                mySnmpInfo = Value
            End Set
        End Property

        '仕向地
        Private myMarketArea As String = ""
        Public Property MarketArea() As String
            Get
                Return myMarketArea
            End Get
            Set(ByVal Value As String)
                myMarketArea = Value
            End Set
        End Property

        '変更時のパスワード
        Private myEditPassword As String = ""
        ''' <summary>
        ''' Nothing marks this property XmlIgnore, so XmlSerializer writes it to the device-list
        ''' file with the other public members. Copy and Equals also include it.
        ''' </summary>
        Public Property EditPassword() As String
            Get
                Return myEditPassword
            End Get
            Set(ByVal Value As String)
                myEditPassword = Value
            End Set
        End Property

        '処理状態
        Public Enum EResultStatus
            Unprocessed = 0
            Processing = 1
            EndWithSuccess = 2
            EndWithFault = 3
        End Enum
        ''' <summary>
        ''' Unlike FaultStatus this value is serialized, so a device read back from file keeps the
        ''' last stored result rather than Unprocessed.
        ''' </summary>
        Private myResultStatus As EResultStatus = EResultStatus.Unprocessed
        Public Property ResultStatus() As EResultStatus
            Get
                Return myResultStatus
            End Get
            Set(ByVal Value As EResultStatus)
                myResultStatus = Value
            End Set
        End Property

        ''' <summary>
        ''' Created at field initialization, so Copy and Equals can call into it without a null
        ''' check unless a caller assigns Nothing.
        ''' </summary>
        Private mySuperRestoreInfo As New CSuperRestoreInfo()
        ''' <summary>
        ''' システム領域復元機能実行時に使用する入力パラメータをSuperRestoreInfoとして保持する
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks>CSV#51</remarks>
        Public Property SuperRestoreInfo() As CSuperRestoreInfo
            Get
                Return mySuperRestoreInfo
            End Get
            Set(ByVal value As CSuperRestoreInfo)
                mySuperRestoreInfo = value
            End Set
        End Property

        ''' <summary>
        ''' Makes a deep copy. The nested lists and info objects go through their own Copy, so
        ''' editing the copy never changes this device. FaultStatus is not copied, so the copy
        ''' starts with None.
        ''' </summary>
        Public Function Copy() As CDeviceManagementInfo
            ' The new instance starts with all defaults. Every serialized property is then
            ' overwritten below, so only FaultStatus keeps its default.
            Dim ResultValue As New CDeviceManagementInfo

            ' Inside the With block, a leading dot refers to the new copy and src refers to the
            ' device being copied.
            With ResultValue
                Dim src As CDeviceManagementInfo = Me

                ' KeyIndex is copied as is, so the copy and the source carry the same key until
                ' one of them is given a new value.
                .KeyIndex = src.KeyIndex
                .ModelName = src.ModelName
                .HostAddress = src.HostAddress
                .GroupName = src.GroupName
                .RegisterName = src.RegisterName
                .MacAddress = src.MacAddress
                .ShowOnList = src.ShowOnList
                .SysObjectId = src.SysObjectId
                .SysName = src.SysName
                .SysLocation = src.SysLocation
                .FWVersion = src.FWVersion
                .IsSelected1 = src.IsSelected1
                .IsSelected2 = src.IsSelected2
                .Status = src.Status
                ' Nested lists and info objects are copied through their own Copy, not assigned,
                ' so the copy holds separate instances. A source field holding Nothing makes this
                ' line throw.
                .LoadConfigList = src.LoadConfigList.Copy()
                .AccessLimitOn = src.AccessLimitOn
                .AccessPermissionList = src.AccessPermissionList.Copy()
                .IsLocalFileManagement = src.IsLocalFileManagement
                .LocalFileName = src.LocalFileName
                .AdminInfo = src.AdminInfo.Copy()
                .OpenApiInfo = src.OpenApiInfo.Copy()
                .SnmpInfo = src.SnmpInfo.Copy()
                .MarketArea = src.MarketArea
                .EditPassword = src.EditPassword
                ' ResultStatus is carried over, so a copy made mid-run keeps Processing or the
                ' final result.
                .ResultStatus = src.ResultStatus
                .SuperRestoreInfo = src.SuperRestoreInfo.Copy()

            End With

            ' The copy differs from the source only in FaultStatus.
            Return ResultValue
        End Function

        ''' <summary>
        ''' This is a new overload, not an override of Object.Equals. List lookups such as Contains,
        ''' IndexOf and Remove still match by reference. Fields are compared in order and the first
        ''' difference returns False. FaultStatus is ignored. Passing Nothing throws a
        ''' NullReferenceException.
        ''' </summary>
        Public Function Equals(ByVal objInfo As CDeviceManagementInfo) As Boolean
            ' Inside this With block, a leading dot refers to the argument objInfo and src refers
            ' to this device. The Nothing check is absent, so objInfo must not be Nothing.
            With objInfo
                Dim src As CDeviceManagementInfo = Me

                ' KeyIndex is checked first. Devices with different keys are unequal even if every
                ' other field matches.
                If Not (src.KeyIndex.Equals(.KeyIndex) = True) Then
                    Return False
                End If
                ' String.Equals is an ordinal, case-sensitive comparison. For example "ABC" and
                ' "abc" differ here, and a model name with a trailing space differs from one
                ' without.
                If Not (src.ModelName.Equals(.ModelName) = True) Then
                    Return False
                End If
                If Not (src.HostAddress.Equals(.HostAddress) = True) Then
                    Return False
                End If
                If Not (src.GroupName.Equals(.GroupName) = True) Then
                    Return False
                End If
                If Not (src.RegisterName.Equals(.RegisterName) = True) Then
                    Return False
                End If
                If Not (src.MacAddress.Equals(.MacAddress) = True) Then
                    Return False
                End If
                If Not (src.ShowOnList.Equals(.ShowOnList) = True) Then
                    Return False
                End If
                If Not (src.SysObjectId.Equals(.SysObjectId) = True) Then
                    Return False
                End If
                If Not (src.SysName.Equals(.SysName) = True) Then
                    Return False
                End If
                If Not (src.SysLocation.Equals(.SysLocation) = True) Then
                    Return False
                End If
                If Not (src.FWVersion.Equals(.FWVersion) = True) Then
                    Return False
                End If
                If Not (src.IsSelected1.Equals(.IsSelected1) = True) Then
                    Return False
                End If
                If Not (src.IsSelected2.Equals(.IsSelected2) = True) Then
                    Return False
                End If
                If Not (src.Status.Equals(.Status) = True) Then
                    Return False
                End If
                ' The nested comparison uses whatever Equals CLoadConfigCollection provides. It is
                ' called on src's value, which must not be Nothing.
                If Not (src.LoadConfigList.Equals(.LoadConfigList) = True) Then
                    Return False
                End If
                If Not (src.AccessLimitOn.Equals(.AccessLimitOn) = True) Then
                    Return False
                End If
                If Not (src.AccessPermissionList.Equals(.AccessPermissionList) = True) Then
                    Return False
                End If
                If Not (src.IsLocalFileManagement.Equals(.IsLocalFileManagement) = True) Then
                    Return False
                End If
                If Not (src.LocalFileName.Equals(.LocalFileName) = True) Then
                    Return False
                End If
                ' Each info object is compared through its own Equals, in the same order that Copy
                ' copies them.
                If Not (src.AdminInfo.Equals(.AdminInfo) = True) Then
                    Return False
                End If
                If Not (src.OpenApiInfo.Equals(.OpenApiInfo) = True) Then
                    Return False
                End If
                If Not (src.SnmpInfo.Equals(.SnmpInfo) = True) Then
                    Return False
                End If
                If Not (src.MarketArea.Equals(.MarketArea) = True) Then
                    Return False
                End If
                If Not (src.EditPassword.Equals(.EditPassword) = True) Then
                    Return False
                End If
                If Not (src.ResultStatus.Equals(.ResultStatus) = True) Then
                    Return False
                End If
                If Not (src.SuperRestoreInfo.Equals(.SuperRestoreInfo) = True) Then
                    Return False
                End If
            End With
            ' Reached only when all 26 compared fields match. FaultStatus plays no part in the
            ' result.
            Return True
        End Function


        ''' <summary>
        ''' プロパティとメソッドを直接呼ぶ暫定
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function CreateInstance() As CDeviceManagementInfo
            ' Same result as New. It gives a default device with empty strings and empty lists.
            Dim ResultValue As New CDeviceManagementInfo
            ' Same as calling New directly. No field is set beyond its initializer.
            Return ResultValue
        End Function

        ''' <summary>
        ''' Adds one permission entry for each of ten functions, all with the same value. BulkCopy
        ''' and the three bulk-maintenance functions get no entry. With AccessLimitOn set,
        ''' GetFunctionStatus therefore leaves those four permitted.
        ''' </summary>
        Public Sub InitAccessControl(ByVal _DefaultPermission As Boolean)
            ' This guard tests myLoadConfigList, although the lines below append only to
            ' myAccessPermissionList.
            If myLoadConfigList Is Nothing Then
                Exit Sub
            End If
            ' Add appends without checking for existing entries. Calling this method twice gives
            ' two entries per function, and GetFunctionStatus then uses the later one. For
            ' example, InitAccessControl(True) followed by InitAccessControl(False) leaves all ten
            ' functions at NoPermission when AccessLimitOn is set and the device supports them.
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.Address, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.Administrator, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.Authentication, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.BasicInfo, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.Box, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.FontDownload, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.HddBackup, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.ChangePassword, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.ChangeDateTime, _DefaultPermission))
            myAccessPermissionList.Add(New CAccessPermission(CEnumDefine.EFunction.ClearNetworkSetting, _DefaultPermission))
        End Sub


        ''' <summary>
        ''' Returns DoLoad of the first entry for func. With no entry the function ends without
        ''' Return, so VB gives the default False.
        ''' </summary>
        Public Function IsLoadFunction(ByVal func As CEnumDefine.EFunction) As Boolean
            ' The search stops at the first match. GetFunctionStatus instead keeps scanning and
            ' uses the last match, so duplicate entries for one function can make the two methods
            ' disagree.
            For Loop1 As Integer = 0 To myLoadConfigList.Count - 1
                If myLoadConfigList(Loop1).FunctionKind = func Then
                    Return myLoadConfigList(Loop1).DoLoad
                End If
            Next
        End Function

        ''' <summary>
        ''' Combines what the device supports with what the user may use. NotSupport outranks
        ''' NoPermission. Example: no load entry for func gives NotSupport even when access is
        ''' denied.
        ''' </summary>
        Public Function GetFunctionStatus(ByVal func As CEnumDefine.EFunction) As CEnumDefine.EFunctionState
            ' Starts False, so a function with no LoadConfig entry ends as NotSupport.
            Dim canOp As Boolean = False
            ' Starts True, so a function with no permission entry counts as permitted even when
            ' AccessLimitOn is set.
            Dim canAc As Boolean = True

            '本体設定値からの値
            If Me.IsLocalFileManagement Then
                ' The empty Case branches let these seven functions go on to the checks below.
                ' Under local file management every other function is NotSupport whatever the
                ' config says.
                Select Case func
                    ' The seven empty Case branches let these functions fall through to the
                    ' LoadConfig and permission checks. Under local file management they can still
                    ' end as Enable, NotSupport or NoPermission.
                    Case CEnumDefine.EFunction.Administrator
                    Case CEnumDefine.EFunction.Authentication
                    Case CEnumDefine.EFunction.Address
                    Case CEnumDefine.EFunction.BulkCopy
                    Case CEnumDefine.EFunction.AddressBulkMaintenance
                    Case CEnumDefine.EFunction.UserBulkMaintenance
                    Case CEnumDefine.EFunction.TrackBulkMaintenance
                    Case Else
                        Return CEnumDefine.EFunctionState.NotSupport
                End Select
            End If
            'LoadConfigからの値取得
            For Loop1 As Integer = 0 To myLoadConfigList.Count - 1
                ' The loop has no Exit For. With two entries for func, the CanOperate of the later
                ' one decides.
                If myLoadConfigList(Loop1).FunctionKind = func Then
                    canOp = myLoadConfigList(Loop1).CanOperate
                End If
            Next Loop1
            'AccessControlからの値取得
            If myAccessLimitOn Then
                ' As with LoadConfig, the last matching permission entry wins. No matching entry
                ' leaves canAc at True.
                For Loop2 As Integer = 0 To myAccessPermissionList.Count - 1
                    If myAccessPermissionList(Loop2).FunctionKind = func Then
                        canAc = myAccessPermissionList(Loop2).HavePermission
                    End If
                Next Loop2
            Else
                ' Reassigns the initial True so the permission list is fully bypassed when access
                ' limiting is off.
                canAc = True
            End If
            '判定
            If canOp Then
                ' Enable needs both flags. For example, canOp True with canAc True returns here.
                If canAc Then
                    Return CEnumDefine.EFunctionState.Enable
                End If
            End If
            ' The four combinations resolve as follows. canOp False gives NotSupport whatever
            ' canAc holds. canOp True with canAc False gives NoPermission. canOp True with canAc
            ' True has already returned Enable above.
            If Not canOp Then
                Return CEnumDefine.EFunctionState.NotSupport
            ElseIf Not canAc Then
                Return CEnumDefine.EFunctionState.NoPermission
            End If
        End Function

        ''' <summary>
        ''' NotSupport and NoPermission both map to False, so callers of this method cannot tell
        ''' them apart.
        ''' </summary>
        Public Function CanOperate(ByVal func As CEnumDefine.EFunction) As Boolean
            Return (GetFunctionStatus(func) = CEnumDefine.EFunctionState.Enable)
        End Function

        ''' <summary>
        ''' True when at least one of Address, Administrator or Authentication is Enable. The check
        ''' stops at the first such function.
        ''' </summary>
        Public Function CanLoad() As Boolean
            ' Each CanOperate call reruns the full GetFunctionStatus scan of both lists. Address
            ' is tried first, then Administrator, then Authentication.
            If CanOperate(CEnumDefine.EFunction.Address) Then
                Return True
            ElseIf CanOperate(CEnumDefine.EFunction.Administrator) Then
                Return True
            ElseIf CanOperate(CEnumDefine.EFunction.Authentication) Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Also True when LoadConfigList is empty.
        ''' </summary>
        Public Function IsNoAccess() As Boolean
            ' Delegates wholly to CLoadConfigCollection.IsNoAccess. It throws if LoadConfigList
            ' has been set to Nothing.
            Return LoadConfigList.IsNoAccess
        End Function

    End Class
End Namespace
