' Builds a debug form that lists every plugin extension from MyApp.ManifestList in a grid, adds
' empty lock and history grids, and adds one button per "devicelistimporthook" extension. Loading
' the form runs the grid setup first and the button setup second. The button setup writes a
' library path and class name onto each hook. A click reads them back through the button's Tag,
' loads the plugin assembly by reflection and runs the hook's init, list and notify calls in that
' order.
Imports System.Reflection
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.plugin.loader.proxyclass
Imports DRADEVIO.bt.psda.Core.PluginAppInterface.pluginInterface

Namespace ForDebug
Public Class DebugWindow

    Private Sub initForDebug()
        updateDebugPluginTabPage()
        InitDebugPanel()
    End Sub

    Private Sub updateDebugPluginTabPage()
        pluginDebugGrid.Columns.Add("No", "No.")
        pluginDebugGrid.Columns.Add("plugindid", "plugin ID")
        pluginDebugGrid.Columns.Add("extensionid", "extension ID")
        pluginDebugGrid.Columns.Add("extensionpoint", "extension point")
        pluginDebugGrid.Columns.Add("path", "path")

        pluginDebugGrid.Columns(0).Width = 50
        pluginDebugGrid.Columns(1).Width = 100
        pluginDebugGrid.Columns(2).Width = 100
        pluginDebugGrid.Columns(3).Width = 400
        ' The counter numbers rows from 1 across all plugins, so the numbering continues between
        ' plugins; for example, 3 extensions and then 2 give rows 1 to 5.
        Dim counter As Integer = 0
        For Each plugin As CPluginManifest In MyApp.ManifestList
            ' A plugin with no extension list adds no rows.
            If plugin.ExtensionList IsNot Nothing Then
                Dim categoryID As String
                For Each ext As CExtension In plugin.ExtensionList
                    counter += 1
                    If ext.category Is Nothing Then
                        categoryID = ""
                    Else
                        categoryID = ext.category.id
                    End If
                    pluginDebugGrid.Rows().Add(counter, plugin.id, ext.id, ext.point, plugin.FullPath)
                Next
            End If
        Next
    End Sub

    Private Sub InitDebugPanel()
        LockDataGrid.Columns.Add("Number", "No.")
        LockDataGrid.Columns.Add("Key", "Key")
        LockDataGrid.Columns.Add("actionid", "actionid")

        HistoryDataGrid.Columns.Add("Number", "No")
        HistoryDataGrid.Columns.Add("Key", "Key")
        HistoryDataGrid.Columns.Add("actionid", "actionid")
        HistoryDataGrid.Columns.Add("start", "start")
        HistoryDataGrid.Columns.Add("end", "end")
        HistoryDataGrid.Columns.Add("status", "status")
        HistoryDataGrid.Columns.Add("Description1", "Description1")
        HistoryDataGrid.Columns.Add("Description2", "Description2")
    End Sub

    Private Sub DebugWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        initForDebug()
        updateImportHookPanel()
    End Sub

    Private Sub updateImportHookPanel()
        For Each plugin As CPluginManifest In MyApp.ManifestList
            If plugin.ExtensionList IsNot Nothing Then
                For Each ext As CExtension In plugin.ExtensionList
                    ' The literal is the receiver of Equals, so a Nothing point simply fails the
                    ' match.
                    If "devicelistimporthook".Equals(ext.point) Then
                        ' This stores the assembly path on the hook so that ImportHook_Click can
                        ' load it later from the extension alone; the two parts are joined as
                        ' plain strings.
                        ext.hook.runtime.library.FullPath = plugin.FullPath & plugin.runtime.library.path
                        ext.hook.className = plugin.className
                        Dim Button As New Button
                        Button.Text = String.Format("{0}.{1}.{2}", plugin.id, ext.id, ext.hook.id)
                        ' The Tag gives the click handler its extension.
                        Button.Tag = ext
                        AddHandler Button.Click, AddressOf ImportHook_Click
                        ImportHookPanel.Controls.Add(Button)
                    End If
                Next
            End If
        Next
    End Sub

    Private Sub ImportHook_Click(sender As Object, e As EventArgs)
        Dim ext As CExtension = CType(CType(sender, Control).Tag, CExtension)
        Dim assemblyOfPlugin As Assembly = Assembly.LoadFrom(ext.hook.runtime.library.FullPath)
        Dim typeExtensionClass As Type = assemblyOfPlugin.GetType(ext.hook.className)
        Dim pluginInstance As IPlugin = CType(assemblyOfPlugin.CreateInstance(typeExtensionClass.FullName), IPlugin)
        Dim importHook As IDeviceImportHook = pluginInstance.GetDeviceImportHook(ext.id, ext.hook.id)

        ' PluginFolder is set on the object that Copy returns, not on MyApp.AppContext itself.
        Dim appcontext As Bean = MyApp.AppContext.Copy
        appcontext.SetValue("PluginFolder", ext.ParentPlugin.FullPath)

        ' If Init returns False, no other call is made on the hook.
        If Not importHook.Init(appcontext, MyApp.GetNewDevice.Copy) Then
            Return
        End If
        Dim vals As List(Of Bean) = importHook.GetOldVersionDeviceList()

        ' The hook is notified with a new list built from Copy of each bean, not with the list it
        ' returned.
        Dim list As New List(Of Bean)
        For Each v As Bean In vals
            list.Add(v.Copy())
        Next
        importHook.NotifyRegisteredDevice(list)
    End Sub

End Class

End Namespace
