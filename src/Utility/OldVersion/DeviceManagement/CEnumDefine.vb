' Holds the enumerations used by the device-management settings. EFunction is the function kind
' that CLoadConfig and CLoadConfigCollection.ItemByFunction work with. EFunctionState gives a
' function's availability. ELoadOption says whether data comes from the device or from a file.
Imports DRADEVIO.bt.psda.Core.Utility.Sdk2Setting
Imports DRADEVIO.bt.psda.Core.Utility.SdkV4

Namespace Utility.OldVersion.DeviceManagement
    Public Class CEnumDefine
        ''' <summary>
        ''' Each member has an explicit value, so members keep their numbers if new ones are
        ''' inserted.
        ''' </summary>
        Public Enum EFunction
            BasicInfo = 0
            Administrator = 1
            Authentication = 2
            Address = 3
            Box = 4
            HddBackup = 5
            FontDownload = 6
            ChangePassword = 7
            ChangeDateTime = 8
            ClearNetworkSetting = 9
            BulkCopy = 10
            AddressBulkMaintenance = 11
            UserBulkMaintenance = 12
            TrackBulkMaintenance = 13
        End Enum

        Public Enum EFunctionState
            Enable = 0
            NotSupport = 1
            NoPermission = 2
        End Enum

        Public Enum ELoadOption
            FromDevice = 0
            FromFile = 1
        End Enum


    End Class
End Namespace
