' Second page of the device import wizard: it lists the devices handed over by the parent wizard
' and checks each one over SNMP on a background worker before it can be imported. Reflesh takes
' the list from the wizard and fills the grid with one row per device, each tagged with a
' CRowStatus, then starts the worker. The worker tries the device's addresses in turn, writes what
' it reads into the device Bean, and marshals each result to the UI thread, which matches rows by
' Key. The parent form must be an ImportDeviceWizard, because this panel enables and disables that
' form's Next, Back and Cancel buttons itself.
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp
Imports DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.DataConvert
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.ComControl
Imports DRADEVIO.bt.psda.Core.Diagnostics
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist.Import
    Public Class ImportDeviceWizardPanel2
        Inherits System.Windows.Forms.UserControl
        Implements IWizardPanel

        Private m_AppContext As Bean
        ''' <summary>
        ''' Devices to check; Reflesh replaces it with the wizard's list, and the worker receives
        ''' this same list and writes the SNMP results into its Beans.
        ''' </summary>
        Private m_ImportedList As List(Of Bean)
        ''' <summary>
        ''' The wizard's Next button, taken in Load; Load must run before any method that enables or
        ''' disables these three buttons, or they are still Nothing.
        ''' </summary>
        Private m_LoadButton As Button
        Private m_BackButton As Button
        Private m_CancelButton As Button

        Private m_SnmpSettingManager As CSnmpSettingManager
        ''' <summary>
        ''' Built when the control is constructed, so CoreDocumentFolder must already be in the app
        ''' context by then; CSnmpSettingManager reads this file in Load.
        ''' </summary>
        Private m_SettingFileName As String = MyApp.AppContext.GetValueAsString("CoreDocumentFolder") + "\searchsetting.bin"

        Private Sub ImportDeviceWizardPanel2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            'デザインの設定
            CCommonUI.InitFormCommonUi(Me, ToolTip1)
            CCommonUI.InitLabel(New Control() {lblDeviceList}, Nothing)

            ' DirectCast throws unless the parent form implements IWizard, and the next lines also
            ' need it to be an ImportDeviceWizard.
            Dim wizard As IWizard = DirectCast(Me.ParentForm, IWizard)

            m_LoadButton = DirectCast(Me.ParentForm, ImportDeviceWizard).btnNext
            m_BackButton = DirectCast(Me.ParentForm, ImportDeviceWizard).btnBack
            m_CancelButton = DirectCast(Me.ParentForm, ImportDeviceWizard).btnCancel

            m_AppContext = wizard.AppContext

            'initialize the grid control
            InitGrid()

            m_SnmpSettingManager = New CSnmpSettingManager(m_SettingFileName)
            ' Init runs here so that SettingList is ready before the first background check
            ' converts it.
            m_SnmpSettingManager.Init()
        End Sub

        Private Sub updateCountLabel()
            Dim strCount As String = My.Resources.Resources.COMMON_COUNTLABEL
            ' The label shows the total number of rows, not the number of devices that connected.
            lblCount.Text = String.Format(strCount, DeviceDataGridView.Rows.Count)
        End Sub


        Private Sub InitGrid()
            Dim ColumnHeader1 = DeviceDataGridView.Columns.Add("Status", My.Resources.Resources.DEVICE_ITEMNAME_STATUS)
            Dim ColumnHeader5 = DeviceDataGridView.Columns.Add("GroupName", My.Resources.Resources.DEVICE_ITEMNAME_GROUPNAME)
            Dim ColumnHeader2 = DeviceDataGridView.Columns.Add("RegistName", My.Resources.Resources.DEVICE_ITEMNAME_REGISTRATIONNAME)
            Dim ColumnHeader3 = DeviceDataGridView.Columns.Add("HostAddress", My.Resources.Resources.DEVICE_ITEMNAME_HOSTADDRESS)
            Dim ColumnHeader4 = DeviceDataGridView.Columns.Add("ModelName", My.Resources.Resources.DEVICE_ITEMNAME_MODELNAME)

            ' Widths are applied by column index in the order the columns were added: Status 60,
            ' GroupName 100, RegistName 100, HostAddress 180, ModelName 180; updateDeviceStatus
            ' relies on Status being column 0 and ModelName column 4.
            Dim widthArray As Integer() = {60, 100, 100, 180, 180}

            For i As Integer = 0 To widthArray.Length - 1
                DeviceDataGridView.Columns(i).Width = widthArray(i)
            Next
        End Sub

        Private Sub updateList()
            Dim wizard As IWizard = DirectCast(Me.ParentForm, IWizard)

            ' One buffer with indexes 0 to 4 is reused for every row; Rows.Add copies the values
            ' into the new row's cells, so overwriting the buffer on the next pass leaves earlier
            ' rows unchanged.
            Dim contents(4) As Object
            DeviceDataGridView.SuspendLayout()
            DeviceDataGridView.Rows.Clear()

            For Each deviceInfo As Bean In m_ImportedList
                contents(0) = My.Resources.Resources.STATUS_WAITCONFIRM
                contents(1) = deviceInfo.GetValue("GroupName")
                contents(2) = deviceInfo.GetValue("RegistrationName")
                contents(3) = deviceInfo.GetValue("HostAddress")
                contents(4) = deviceInfo.GetValue("ModelName")

                Dim index As Integer = DeviceDataGridView.Rows.Add(contents)
                ' The tag ties the row to its device Bean; updateDeviceStatus, ImportedDeviceList
                ' and the button logic all read LoadResult from it, and their DirectCast assumes
                ' every row carries one.
                DeviceDataGridView.Rows(index).Tag = New CRowStatus(True, False, deviceInfo)
            Next
            DeviceDataGridView.ResumeLayout()
        End Sub

        Private Sub updateButtonEnable()
            Dim nextEnable As Boolean = True
            Dim backEnable As Boolean = True
            Dim cancelEnable As Boolean = True

            ' Next stays enabled only while every selected row has connected; one failed or
            ' pending row disables it, and with nothing selected it stays enabled.
            For Each selectRow As DataGridViewRow In DeviceDataGridView.SelectedRows
                Dim rowStatus As CRowStatus = DirectCast(selectRow.Tag, CRowStatus)

                If Not rowStatus.LoadResult Then
                    nextEnable = False
                    Exit For
                End If
            Next

            ' While a check runs, all three wizard buttons are off regardless of the selection.
            If OnlineCheckBackgroundWorker.IsBusy Then
                nextEnable = False
                backEnable = False
                cancelEnable = False
            End If

            m_LoadButton.Enabled = nextEnable
            m_BackButton.Enabled = backEnable
            m_CancelButton.Enabled = cancelEnable
        End Sub

        Private Sub DeviceDataGridView_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DeviceDataGridView.CellMouseUp
            updateButtonEnable()
        End Sub

        Private Sub DeviceDataGridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeviceDataGridView.KeyUp
            updateButtonEnable()
        End Sub

        Public Property ImportedDeviceList() As List(Of Bean) Implements IWizardPanel.ImportedDeviceList
            Get
                Dim ret As List(Of Bean) = New List(Of Bean)

                ' All rows are scanned, not only the selected ones; for example, with three rows
                ' where two connected, two copies are returned.
                For Each rowData As DataGridViewRow In DeviceDataGridView.Rows
                    Dim rowStatus As CRowStatus = DirectCast(rowData.Tag, CRowStatus)
                    If rowStatus.LoadResult Then
                        ret.Add(rowStatus.Device.Copy())
                    End If
                Next
                Return ret
            End Get
            Set(ByVal value As List(Of Bean))
                m_ImportedList = value
            End Set
        End Property

        Private Property IWizardPanel_RegisteredDeviceList As List(Of Bean)

        Private Property IWizardPanel_SelectedDeviceKeyList As System.Collections.Specialized.StringCollection

        Private Property IWizardPanel_Filename As String

        Private Property IWizardPanel_Password As String

        Private Function IWizardPanel_Validate() As Boolean
            Return Me.Validate()
        End Function

        Public Sub Reflesh() Implements IWizardPanel.Reflesh
            Dim Wizard As IWizard = DirectCast(Me.ParentForm, IWizard)
            ' The list is fetched from the parent wizard on every call, then the grid is rebuilt
            ' and the check restarted.
            m_ImportedList = Wizard.ImportedDeviceList

            updateList()
            updateButtonEnable()
            updateCountLabel()
            startConnectDevice()
        End Sub


        Private m_AddressNameList() As String
        Private Sub startConnectDevice()
            btnReflesh.Enabled = False
            btnAbort.Enabled = True

            m_BackButton.Enabled = False
            m_LoadButton.Enabled = False
            m_CancelButton.Enabled = False

            For Each rowData As DataGridViewRow In DeviceDataGridView.Rows
                Dim rowStatus As CRowStatus = DirectCast(rowData.Tag, CRowStatus)
                ' Every row is reset to not connected, so results from a previous run cannot
                ' enable Next.
                rowStatus.LoadResult = False
                Dim cell As System.Windows.Forms.DataGridViewCell = rowData.Cells(0)
                cell.Value = My.Resources.Resources.STATUS_WAITCONFIRM
            Next

            ' Address property names in priority order, separated by semicolons and read again
            ' before each run; DoWork uses them to choose the host address of a device that
            ' answered.
            m_AddressNameList = MyApp.AppContext.GetValueAsString("DeviceRegistAddressOrder").Split(";"c)

            ' btnReflesh was disabled above and is re-enabled only in RunWorkerCompleted, so the
            ' button cannot start a second run while this one is busy.
            OnlineCheckBackgroundWorker.RunWorkerAsync(m_ImportedList)
        End Sub

        Private Sub btnReflesh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReflesh.Click
            startConnectDevice()
        End Sub

        Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
            If OnlineCheckBackgroundWorker.IsBusy Then
                ' CancelAsync only sets CancellationPending; DoWork checks it between devices and
                ' between address names, and the wizard buttons stay disabled until
                ' RunWorkerCompleted.
                OnlineCheckBackgroundWorker.CancelAsync()
            End If
            btnAbort.Enabled = False
            updateButtonEnable()
        End Sub

        Private Sub OnlineCheckBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles OnlineCheckBackgroundWorker.DoWork
            Dim SNMPMANAGER As New CGetMibValueForImport()

            Dim device As DRADEVIO.bt.psa.v3.Library.Sdk2Snmp.Setting.CSNMPDevice = Nothing
            Try
                Dim deviceList As List(Of Bean) = CType(e.Argument, List(Of Bean))

                ' The saved setting list is converted once per run and shared by all devices,
                ' while SnmpSetting below is replaced for each device from a copy of its own SNMP
                ' Bean.
                SNMPMANAGER.SnmpSettingList = CSnmpDeviceConverter.DiscoverSettingListToSdkSettingList(m_SnmpSettingManager.SettingList)

                For Each deviceInfo As Bean In deviceList
                    device = Nothing
                    Dim snmpSettingBean = deviceInfo.GetValueAsBean("SNMP").Copy
                    SNMPMANAGER.SnmpSetting = CSnmpDeviceConverter.SnmpBeanToSnmpSetting(snmpSettingBean)
                    'check up the operation whether the user wants to abort or not
                    If OnlineCheckBackgroundWorker.CancellationPending Then
                        e.Cancel = True
                        Exit For
                    End If

                    ' Addresses are tried in a fixed order: HostAddress, then IPv4, IPv6Local and
                    ' IPv6Global, stopping at the first that returns a device; for example, if
                    ' HostAddress gives Nothing but IPv4 answers, both IPv6 lookups are skipped.
                    device = SNMPMANAGER.GetSnmpDevice(Convert.ToString(deviceInfo.GetValue("HostAddress")), False)

                    If device Is Nothing Then
                        device = SNMPMANAGER.GetSnmpDevice(Convert.ToString(deviceInfo.GetValue("IPv4")), False)
                    End If
                    If device Is Nothing Then
                        device = SNMPMANAGER.GetSnmpDevice(Convert.ToString(deviceInfo.GetValue("IPv6Local")), False)
                    End If
                    If device Is Nothing Then
                        device = SNMPMANAGER.GetSnmpDevice(Convert.ToString(deviceInfo.GetValue("IPv6Global")), False)
                    End If

                    Dim isUpdateSuccess As Boolean = False
                    ' A device that answered without a SysOID counts as failed.
                    If device Is Nothing OrElse device.SysOID Is Nothing Then
                        isUpdateSuccess = False
                    Else
                        isUpdateSuccess = True
                        ' SNMP values are written into deviceInfo itself, so the list passed to
                        ' the worker is changed in place.
                        CSnmpDeviceConverter.SnmpToBean(device, deviceInfo)
                        Dim _hostAddress As String
                        ' Names are tried in m_AddressNameList order; empty or missing values are
                        ' skipped, and the loop ends at the first one UpdateHostAddress accepts.
                        ' Cancelling here exits the whole method, so this device's row keeps its
                        ' waiting status.
                        For Each _propName As String In m_AddressNameList
                            If OnlineCheckBackgroundWorker.CancellationPending Then
                                e.Cancel = True
                                Exit Sub
                            End If
                            _hostAddress = deviceInfo.GetValueAsString(_propName)
                            If _hostAddress IsNot Nothing AndAlso "".Equals(_hostAddress) = False Then
                                If CHostAddressCheck.UpdateHostAddress(deviceInfo, _hostAddress) Then
                                    'Break for The address was found.
                                    Exit For
                                End If
                            End If
                        Next

                        'Get OpenApiVersion from Device
                        Call CGetOpenApiVersion.GetOpenApiVersion(deviceInfo)

                    End If

                    ' Invoke runs updateDeviceStatus on the UI thread and blocks the worker until
                    ' it finishes; it is skipped once the control is hidden.
                    If Me.Visible Then
                        Invoke(New updateDeviceStatusDelegate(AddressOf updateDeviceStatus), deviceInfo, isUpdateSuccess)
                    End If
                Next

            Catch ex As Exception
                '' do nothing, because of Dispose() is called.
            End Try

        End Sub


        Private Delegate Sub updateDeviceStatusDelegate(ByVal info As Bean, ByVal isSuccess As Boolean)
        ''' <summary>
        ''' Rows are matched to the checked device by Key rather than by position, so every row with
        ''' that Key gets the result; on success, the model name read over SNMP replaces the value
        ''' in column 4.
        ''' </summary>
        Private Sub updateDeviceStatus(ByVal info As Bean, ByVal isSuccess As Boolean)
            For Each rowData As DataGridViewRow In DeviceDataGridView.Rows
                Dim rowStatus As CRowStatus = DirectCast(rowData.Tag, CRowStatus)
                Dim keyUser As String = info.GetValueAsString("Key")
                Dim keyList As String = rowStatus.Device.GetValueAsString("Key")
                If keyUser.Equals(keyList) Then
                    If isSuccess Then
                        rowStatus.LoadResult = True
                        rowData.Cells(0).Value = My.Resources.Resources.STATUS_CONNECT_OK
                        rowData.Cells(4).Value = info.GetValueAsString("ModelName")
                    Else
                        rowStatus.LoadResult = False
                        rowData.Cells(0).Value = My.Resources.Resources.STATUS_CONNECT_ERROR
                    End If
                End If
            Next
        End Sub

        Private Sub OnlineCheckBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles OnlineCheckBackgroundWorker.RunWorkerCompleted
            btnReflesh.Enabled = True
            btnAbort.Enabled = False

            ' The worker is no longer busy here, so the wizard buttons follow the row results
            ' again.
            updateButtonEnable()
        End Sub

    End Class
End Namespace
