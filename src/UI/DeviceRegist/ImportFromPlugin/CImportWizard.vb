Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.Diagnostics
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin

Namespace UI.DeviceRegist.ImportFromPlugin
    ''' <summary>
    ''' Imports devices from an older product version through a plugin hook and appends the chosen
    ''' ones to the saved device list.
    ''' </summary>
    Public Class CImportWizard
        ''' <summary>
        ''' execute DeviceRegist for the specific plugin extension
        ''' </summary>
        ''' <param name="parent"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Execute(ByVal parent As Form, ByVal extension As CExtension) As Boolean
            Dim pluginFactory As CPluginFactory = MyApp.GetPluginFactory(extension.ParentPlugin.id)
            Dim importHook As IDeviceImportHook = pluginFactory.GetImportDeviceHook(extension.id, extension.hook.id)
            If importHook Is Nothing Then
                'do nothing
                Return False
            End If

            Dim appContext As Bean = MyApp.AppContext.Copy
            ' The hook receives its own plugin's folder under PluginFolder.
            appContext.SetValue("PluginFolder", extension.ParentPlugin.FullPath)
            If importHook.Init(appContext, MyApp.GetNewDevice()) = False Then
                Return False
            End If
            Dim OldVersionDeviceList As List(Of Bean) = importHook.GetOldVersionDeviceList()
            ' A Nothing list and an empty list both end the import with the same warning, before
            ' any wizard is shown.
            If OldVersionDeviceList Is Nothing OrElse OldVersionDeviceList.Count = 0 Then
                'for the backward compatiblity with plugin
                'to show the same message like DeviceImport base UI
                MessageBox.Show(My.Resources.MESSAGE_DONTHAVE_TARGETDATA, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If

            Dim wizard As ImportDeviceWizard = New ImportDeviceWizard()

            wizard.OldAppDeviceList = OldVersionDeviceList
            wizard.RegistedDeviceList = MyApp.DeviceList

            Dim result As DialogResult = wizard.ShowDialog(parent)
            ' Cancel returns False with nothing saved; any other result goes on to import.
            If result = DialogResult.Cancel Then
                wizard.Dispose()
                Return False
            End If

            Dim importedDeviceList As List(Of Bean) = wizard.ImportedDeviceList
            wizard.Dispose()

            'updata list
            Dim DeviceList As List(Of Bean) = MyApp.DeviceList

            For Each deviceInfo As Bean In importedDeviceList
                Dim newDevice As Bean = MyApp.GetNewDevice()
                ' Each imported device takes the Key of a freshly made device.
                deviceInfo.SetValue("Key", newDevice.GetValueAsString("Key"))
                DeviceList.Add(deviceInfo)
            Next
            ' The plugin is told after the keys are set, so it records the keys that are saved.
            importHook.NotifyRegisteredDevice(importedDeviceList)

            ' Saved once, after every device has been added.
            MyApp.SaveDeviceList()

            Return True
        End Function
    End Class
End Namespace
