' Shows and edits a device record's network identity on a device registration panel: DNS and SMB
' host names, IPv4, global and local IPv6, and MAC address. The host calls SetTargetData to bind a
' record, which copies its values into the text boxes. It later calls UpdateTargetData to write
' the text boxes back into a record. The button queries the device over SNMP at the bound record's
' HostAddress and replaces the address fields with what the device reports.
Imports DRADEVIO.bt.psa.v3.Library
Imports DRADEVIO.bt.psda.Core.PluginAppInterface


Namespace UI.DeviceRegist
Friend Class FEditInfoPanel2
    Implements pluginInterface.IDeviceRegistPanel

    ''' <summary>
    ''' Record bound by SetTargetData; it is read both for display and for the HostAddress that the
    ''' SNMP query uses.
    ''' </summary>
    Private m_EditInfo As DataContainer.BeanDefine.Bean

    ''' <summary>
    ''' Filling again on load covers a record that was bound before the form loaded.
    ''' </summary>
    Private Sub FEditInfoPanel2_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        DeviceManager.Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        updateToGui()
    End Sub

    Private Sub updateToGui()
        ' With no record bound, the text boxes keep their current contents.
        If m_EditInfo Is Nothing Then
            Return
        End If

        Me.txtDnsHostName.Text = m_EditInfo.GetValueAsString("DnsHostName")
        Me.txtSmbHostName.Text = m_EditInfo.GetValueAsString("SmbHostName")
        Me.txtIPv4.Text = m_EditInfo.GetValueAsString("IPv4")
        Me.txtIPv6Global.Text = m_EditInfo.GetValueAsString("IPv6Global")
        Me.txtIPv6Local.Text = m_EditInfo.GetValueAsString("IPv6Local")
        Me.txtMacAddress.Text = m_EditInfo.GetValueAsString("MacAddress")
        ' Records flagged as locally file managed cannot be refreshed over SNMP. A False flag
        ' leaves the button state as it is rather than enabling it.
        If (m_EditInfo.GetValueAsBoolean("IsLocalFileManagement") = True) Then
            GetAddressButton.Enabled = False
        End If
    End Sub

    Public Sub SetTargetData(ByVal target As DataContainer.BeanDefine.Bean) Implements pluginInterface.IDeviceRegistPanel.SetTargetData
        m_EditInfo = target
        updateToGui()
    End Sub

    ''' <summary>
    ''' Writes back every text box, changed or not, and never rejects input; isClosing is not
    ''' consulted.
    ''' </summary>
    Public Function UpdateTargetData(ByVal target As DataContainer.BeanDefine.Bean, ByVal isClosing As Boolean) As Boolean Implements pluginInterface.IDeviceRegistPanel.UpdateTargetData
        target.SetValue("DnsHostName", Me.txtDnsHostName.Text)
        target.SetValue("SmbHostName", Me.txtSmbHostName.Text)
        target.SetValue("IPv4", Me.txtIPv4.Text)
        target.SetValue("IPv6Global", Me.txtIPv6Global.Text)
        target.SetValue("IPv6Local", Me.txtIPv6Local.Text)
        target.SetValue("MacAddress", Me.txtMacAddress.Text)

        Return True
    End Function

    ''' <summary>
    ''' No validation is done, so no message or control is reported.
    ''' </summary>
    Public Function GetErrorMessage() As String Implements pluginInterface.IDeviceRegistPanel.GetErrorMessage
        Return ""
    End Function

    Public Function GetErrorControl() As System.Windows.Forms.Control Implements pluginInterface.IDeviceRegistPanel.GetErrorControl
        Return Nothing
    End Function


    Private Sub GetAddressButton_Click(sender As Object, e As EventArgs) Handles GetAddressButton.Click
        Dim addressHelper As New Sdk2Snmp.CGetDeviceMibValue2
        Dim device As Sdk2Snmp.Setting.CSNMPDevice = Nothing
        Dim ipaddress As String = m_EditInfo.GetValueAsString("HostAddress")
        ' A failure in the query leaves the fields at their previous values and is reported to the user.
        Try
            ' A Nothing result gets the same warning as an exception, and the fields stay
            ' unchanged.
            device = addressHelper.GetSnmpDevice(ipaddress, False)
            If device Is Nothing Then
                MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            ' Invoke runs updateHostAddress synchronously on the form's thread; a hidden form
            ' skips the update.
            If Visible = True Then
                Invoke(New updateDeviceStatusDelegate(AddressOf updateHostAddress), device)
            End If
        Catch ex As Exception
            MessageBox.Show(My.Resources.STATUS_ERROR_CONNECTTOMFP, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Delegate Sub updateDeviceStatusDelegate(ByVal device As Sdk2Snmp.Setting.CSNMPDevice)
    Private Sub updateHostAddress(ByVal device As Sdk2Snmp.Setting.CSNMPDevice)
        txtDnsHostName.Text = device.DnsHostName
        txtSmbHostName.Text = device.SmbHostName
        txtIPv4.Text = device.IPv4Address
        txtIPv6Global.Text = device.IPv6Global
        txtIPv6Local.Text = device.IPv6Local
        ' The MAC address is filled in only when the box is empty, so an existing value is kept; a
        ' dotted form such as "aa.bb.cc" becomes "aa:bb:cc".
        If txtMacAddress.Text Is Nothing OrElse String.Empty.Equals(txtMacAddress.Text) = True Then
            If device.MacAddress IsNot Nothing AndAlso String.Empty.Equals(device.MacAddress) = False Then
                txtMacAddress.Text = device.MacAddress.Replace("."c, ":"c)
            End If
        End If
    End Sub

End Class
End Namespace
