' Loads the network-setup target device definition. It reads NetworksetupTarget.xml from the
' context's AppSystemFolder into a CTargetDeviceDefine through the XML utility, then calls Init
' before returning it.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption
Imports DRADEVIO.bt.psda.Core.DeviceManager.AppOption.TargetDevice.DataProxy
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.model

Namespace AppInit
Public Class CNetworkSetupInitializer
    Public Shared Function CreateTargetDeviceDefine(ByVal _appContext As Bean) As CTargetDeviceDefine
        Dim FindDeviceFilePath As String = _appContext.GetValueAsString("AppSystemFolder") + "\NetworksetupTarget.xml"
        Dim _TargetDeviceDefine As New CTargetDeviceDefine
        ' The fresh instance is passed in and replaced by the returned object, and Init then runs
        ' on that returned object.
        _TargetDeviceDefine = CXmlUtil.LoadFromFile(FindDeviceFilePath, _TargetDeviceDefine)
        _TargetDeviceDefine.Init()
        Return _TargetDeviceDefine
    End Function
End Class
End Namespace
