' Edits a network device's name, location and IPv4 settings over SNMP. The caller supplies the
' device bean and the current values through the properties, and the form shows them on load. The
' Apply handler validates the input, works out which groups changed and asks for confirmation. It
' then writes the name and location first, and the network settings only if they changed. Each
' write retries once with a community name typed into a prompt, and reads fall back from the
' default community names to one prompt. ModifySysName and ModifyNetwork tell the caller
' afterwards which groups were applied.
Imports System.Windows.Forms
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports System.Net
Imports DRADEVIO.bt.psda.Core.Library.SnmpLib
Imports DRADEVIO.bt.psda.Core.DeviceManager.UI.CommonUI
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Public Class SettingDialog

    ''' <summary>
    ''' These community names are tried in this order by getCurrentSysName before the user is asked;
    ''' the write default also seeds m_WriteCommunityName.
    ''' </summary>
    Private Const DEFAULT_READ_COMMUNITY As String = "public"
    Private Const DEFAULT_WRITE_COMMUNITY As String = "private"
    ''' <summary>
    ''' The community used for every SNMP write. It is replaced whenever a retry prompt returns a
    ''' name and is kept for later writes, so a name entered during setSysName is reused by
    ''' setNetwork.
    ''' </summary>
    Private m_WriteCommunityName As String = DEFAULT_WRITE_COMMUNITY
    ''' <summary>
    ''' The m_Get* fields hold the device's current values, filled by the property setters or by
    ''' getCurrentSetting. updateToGui shows them, and checkModifyNetwork compares the edited text
    ''' against them to decide what changed.
    ''' </summary>
    Private m_GetSysName As String = ""
    Private m_GetSysLocation As String = ""
    Private m_GetGateway As String = ""
    Private m_GetSubnet As String = ""
    Private m_GetBootProtocolAuto As Boolean
    Private m_DeviceManagementInfo As Bean
    ''' <summary>
    ''' checkModifyNetwork sets these flags, and they are cleared again when the user declines, the
    ''' write fails or an exception occurs. After the dialog they therefore report only changes that
    ''' were applied.
    ''' </summary>
    Private m_ModifySysName As Boolean = False
    Private m_ModifyNetwork As Boolean = False
    ''' <summary>
    ''' When False, a successful apply returns without showing the registration notice.
    ''' </summary>
    Public ShowRegistrationMessage As Boolean = True

    Public ReadOnly Property ModifySysName() As Boolean
        Get
            Return m_ModifySysName
        End Get
    End Property

    Public ReadOnly Property ModifyNetwork() As Boolean
        Get
            Return m_ModifyNetwork
        End Get
    End Property

    Public Property GetSysName() As String
        Set(ByVal value As String)
            m_GetSysName = value
        End Set
        Get
            Return m_GetSysName
        End Get
    End Property

    Public Property GetSysLocation() As String
        Set(ByVal value As String)
            m_GetSysLocation = value
        End Set
        Get
            Return m_GetSysLocation
        End Get
    End Property

    Public Property GetGateway() As String
        Set(ByVal value As String)
            m_GetGateway = value
        End Set
        Get
            Return m_GetGateway
        End Get
    End Property

    Public Property GetSubnet() As String
        Set(ByVal value As String)
            m_GetSubnet = value
        End Set
        Get
            Return m_GetSubnet
        End Get
    End Property

    Public Property GetBootProtocolAuto() As Boolean
        Set(ByVal value As Boolean)
            m_GetBootProtocolAuto = value
        End Set
        Get
            Return m_GetBootProtocolAuto
        End Get
    End Property

    ''' <summary>
    ''' Must be set before the form loads, because updateToGui and every SNMP call read IPv4,
    ''' sysObjectID and the SNMP sub-bean from it without a null check.
    ''' </summary>
    Public Property DeviceManagementInfo() As Bean
        Set(ByVal value As Bean)
            Me.m_DeviceManagementInfo = value
        End Set
        Get
            Return Me.m_DeviceManagementInfo
        End Get
    End Property

    ''' <summary>
    ''' Both flags are cleared first so that each click recomputes them. A location change counts as
    ''' a name change because setSysName writes both values together. The IP is compared with the
    ''' bean's IPv4 rather than a cached field. Example: with an automatic baseline, selecting
    ''' Manual without touching any field sets m_ModifyNetwork through the boot protocol branch
    ''' alone.
    ''' </summary>
    Private Sub checkModifyNetwork()
        m_ModifySysName = False
        m_ModifyNetwork = False

        'sysName
        If Not (m_GetSysName.Equals(txtsysName.Text)) Then
            m_ModifySysName = True
        End If

        'sysLocation
        If Not (m_GetSysLocation.Equals(txtsysLocation.Text)) Then
            m_ModifySysName = True
        End If

        'IPv4
        If Not (DeviceManagementInfo.GetValueAsString("IPv4").Equals(txtIpAddress_Setting.Text)) Then
            m_ModifyNetwork = True
        End If

        'Gateway
        If Not (m_GetGateway.Equals(txtDefaultGateway.Text)) Then
            m_ModifyNetwork = True
        End If

        'Subnet
        If Not (m_GetSubnet.Equals(txtSubnetMask.Text)) Then
            m_ModifyNetwork = True
        End If

        'BootProtocol
        If rdoIpAddress_Auto.Checked Then
            If Not m_GetBootProtocolAuto Then
                m_ModifyNetwork = True
            End If
        Else
            If m_GetBootProtocolAuto Then
                m_ModifyNetwork = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The order is validate, detect changes, confirm, then write. setSysName runs on every apply,
    ''' even when only the network changed. setNetwork runs only after it succeeds, so a failed name
    ''' write leaves the network untouched.
    ''' </summary>
    Private Sub btnApplySetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnApplySetting.Click

        If Not checkInputData() Then
            Exit Sub
        End If

        checkModifyNetwork()

        If CMessageBox.ShowYesNoWarning(My.Resources.NETWORKSETTING_CONFIRM_UPDATE) = System.Windows.Forms.DialogResult.No Then
            m_ModifySysName = False
            m_ModifyNetwork = False
            Exit Sub
        End If

        Dim result As Boolean = False

        Try
            ' Controls are locked while the SNMP calls run, which may also open the community
            ' prompt; the Finally block restores them.
            grpSetting.Enabled = False
            btnApplySetting.Enabled = False
            btnClose.Enabled = False

            If m_ModifyNetwork Then
                result = setSysName()

                If result Then
                    result = setNetwork()
                End If
            Else
                result = setSysName()
            End If

            If result Then
                If m_ModifyNetwork Then
                    btnApplySetting.Enabled = False

                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_COMPLETE_WITHSUCCESS, My.Resources.NETWORKSETTING_WARNING_RESTART)
                Else
                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_COMPLETE_WITHSUCCESS)
                End If

                If ShowRegistrationMessage Then
                    CMessageBox.ShowConfirm(My.Resources.NETWORKSETTING_WARNING_REGIST)
                Else
                    ' Returning here still runs the Finally block, which sets the final state of
                    ' the controls.
                    Return
                End If

            Else
                m_ModifySysName = False
                m_ModifyNetwork = False

                CMessageBox.ShowError(My.Resources.NETWORKSETTING_FAILS)
            End If

            Return

        Catch ex As Exception
            m_ModifySysName = False
            m_ModifyNetwork = False

            CMessageBox.ShowError(My.Resources.NETWORKSETTING_FAILS)
        Finally
            ' After a successful network change Apply stays disabled, and the settings group stays
            ' disabled after any success. After an exception result is still False, so
            ' the controls come back enabled.
            If result AndAlso m_ModifyNetwork Then
                btnApplySetting.Enabled = False
            Else
                btnApplySetting.Enabled = True
            End If
            grpSetting.Enabled = (Not result)
            btnClose.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Only the manual mode is validated; with automatic addressing the disabled fields are
    ''' ignored. All three blank checks run before any format check, and the first failing field
    ''' receives focus along with a single error message.
    ''' </summary>
    Private Function checkInputData() As Boolean

        If rdoIpAddress_Manual.Checked Then

            If txtIpAddress_Setting.Text Is Nothing OrElse txtIpAddress_Setting.Text.Equals("") Then
                txtIpAddress_Setting.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_REQUIRED)
                Return False
            ElseIf txtSubnetMask.Text Is Nothing OrElse txtSubnetMask.Text.Equals("") Then
                txtSubnetMask.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_REQUIRED)
                Return False
            ElseIf txtDefaultGateway.Text Is Nothing OrElse txtDefaultGateway.Text.Equals("") Then
                txtDefaultGateway.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_REQUIRED)
                Return False
            End If

            'IP address
            If Not checkIp(txtIpAddress_Setting.Text) Then
                txtIpAddress_Setting.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_IPADDRESS)
                Return False
            End If
            'Subnet mask
            If Not checkIp(txtSubnetMask.Text) Then
                txtSubnetMask.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_IPADDRESS)
                Return False
            End If
            'Default gateway
            If Not checkIp(txtDefaultGateway.Text) Then
                txtDefaultGateway.Focus()
                CMessageBox.ShowError(My.Resources.COMMON_INPUTERROR_IPADDRESS)
                Return False
            End If

        End If

        Return True

    End Function

    ''' <summary>
    ''' IPAddress.Parse alone accepts shorthand such as "10.1" and IPv6 text, so the split check
    ''' also requires four dot-separated parts of one to three non-blank characters. Example:
    ''' "192.168.1" parses but yields three parts, so it returns False. Null or malformed text makes
    ''' Parse throw, which falls through to False.
    ''' </summary>
    Private Function checkIp(ByVal target As String) As Boolean
        Dim pIp As System.Net.IPAddress
        Dim arry() As String
        Try
            pIp = System.Net.IPAddress.Parse(target)
            arry = target.Split("."c)

            If arry.Length <> 4 Then
                Return False
            End If
            For Each cha As String In arry
                If cha Is Nothing Then
                    Return False
                ElseIf cha.Trim.Equals("") Then
                    Return False
                ElseIf cha.Length > 3 Then
                    Return False
                End If
            Next
            Return True

        Catch ex As Exception
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Builds the write from the edited controls: auto mode sends only the boot protocol flag, and
    ''' manual mode adds the address, mask and gateway. On failure the user is asked for a community
    ''' name once. Cancelling yields an empty name and returns False; otherwise one retry is made
    ''' with the new name.
    ''' </summary>
    Private Function setNetwork() As Boolean

        Dim setIpSetting As New CSetIpSetting(m_DeviceManagementInfo.GetValueAsString("IPv4"), m_DeviceManagementInfo.GetValueAsString("sysObjectID"), m_WriteCommunityName)
        Dim CBeanSNMP As Bean
        CBeanSNMP = m_DeviceManagementInfo.GetValueAsBean("SNMP")

        If Not (CBeanSNMP Is Nothing) Then
            Dim udp As Integer = CBeanSNMP.GetValueAsInteger("SnmpUdpPort")
            ' Accepts 1 to 65534 only; zero, negative values or 65535 leave the command's own port
            ' unchanged.
            If udp > 0 AndAlso udp < 65535 Then
                setIpSetting.Port = udp
            End If
        End If

        If Me.rdoIpAddress_Auto.Checked Then
            setIpSetting.NewBootProtocolAuto = True
        Else
            setIpSetting.NewBootProtocolAuto = False
            setIpSetting.NewIP = Me.txtIpAddress_Setting.Text
            setIpSetting.NewSubnet = Me.txtSubnetMask.Text
            setIpSetting.NewGateway = Me.txtDefaultGateway.Text

        End If

        If (setIpSetting.Execute()) Then
            Return True
        Else
            m_WriteCommunityName = Me.inputCommunityName()
            If ("".Equals(m_WriteCommunityName)) Then
                Return False
            Else
                setIpSetting.WriteCommunityName = m_WriteCommunityName
                If (setIpSetting.Execute()) Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    Public Property WriteCommunityName() As String
        Set(ByVal value As String)
            Me.m_WriteCommunityName = value
        End Set
        Get
            Return m_WriteCommunityName
        End Get
    End Property

    ''' <summary>
    ''' Follows the same retry pattern as setNetwork: one try with the current community, then one
    ''' prompt and one retry. An empty prompt result aborts with False.
    ''' </summary>
    Private Function setSysName() As Boolean
        Dim result As Boolean = False
        If (Me.setSysName(m_WriteCommunityName)) Then
            result = True
        Else
            Me.m_WriteCommunityName = Me.inputCommunityName()
            If ("".Equals(m_WriteCommunityName)) Then
                Return False
            Else
                If (Me.setSysName(m_WriteCommunityName)) Then
                    result = True
                End If
            End If

        End If

        Return result
    End Function

    ''' <summary>
    ''' Sends the sysName and sysLocation text boxes in one command to the bean's IPv4 address,
    ''' using the same port rule as setNetwork.
    ''' </summary>
    Private Function setSysName(ByVal communityName As String) As Boolean
        Dim setSysNameSet As New CSysNameSet(m_DeviceManagementInfo.GetValueAsString("IPv4"), communityName, txtsysName.Text, txtsysLocation.Text)

        Dim CBeanSNMP As Bean
        CBeanSNMP = m_DeviceManagementInfo.GetValueAsBean("SNMP")

        If Not (CBeanSNMP Is Nothing) Then
            Dim udp As Integer = CBeanSNMP.GetValueAsInteger("SnmpUdpPort")
            If udp > 0 AndAlso udp < 65535 Then
                setSysNameSet.Port = udp
            End If
        End If


        Return setSysNameSet.Execute()

    End Function

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' updateToGui fills the fields from the bean and the m_Get* values. updateEnable then sets the
    ''' address boxes to match the selected radio button, even if setting it raised no
    ''' CheckedChanged.
    ''' </summary>
    Private Sub SettingDialog_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)

        CCommonUI.InitLabel(New Control() {lblSysname, lblSyslocation, lblIpSettingMethod, lblIpAddress_After,
        lblSubnetmask, lblDefaultGateway})

        updateToGui()
        updateEnable()

    End Sub

    ''' <summary>
    ''' Tries the read default, then the write default, then a user-entered name, stopping at the
    ''' first successful read. The community that worked is not stored.
    ''' </summary>
    Private Function getCurrentSysName() As Boolean

        If (Me.getCurrentSetting(DEFAULT_READ_COMMUNITY)) Then
            Return True
        End If

        If (Me.getCurrentSetting(DEFAULT_WRITE_COMMUNITY)) Then
            Return True
        End If

        '-----------------------------------------------
        '* Public/Private Community
        '-----------------------------------------------
        Dim communityName As String = Me.inputCommunityName()
        If (Not communityName.Equals("")) Then
            If (Me.getCurrentSetting(communityName)) Then
                Return True
            End If

        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns an empty string when the prompt is not closed with OK, and callers treat an empty
    ''' string as a cancel.
    ''' </summary>
    Private Function inputCommunityName() As String
        Dim communityName As String = ""

        Dim fWriteCommunitySetting As New FWriteCommunitySetting
        If (fWriteCommunitySetting.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            communityName = fWriteCommunitySetting.WriteCommunityName
        End If
        fWriteCommunitySetting.Dispose()


        Return communityName
    End Function

    ''' <summary>
    ''' On success, copies every value read into the m_Get* baseline. A False result or any
    ''' exception leaves the previous values in place and returns False.
    ''' </summary>
    Private Function getCurrentSetting(ByVal communityName As String) As Boolean
        Dim getSysNameGet As CSysNameGet = New CSysNameGet(m_DeviceManagementInfo.GetValueAsString("IPv4"), communityName, m_DeviceManagementInfo.GetValueAsString("sysObjectID"))

        Try
            If getSysNameGet.Execute Then
                Me.m_GetSysName = getSysNameGet.GetSysName
                Me.m_GetSysLocation = getSysNameGet.GetSysLocation
                Me.m_GetGateway = getSysNameGet.GetGateway
                Me.m_GetSubnet = getSysNameGet.GetSubnet
                Me.m_GetBootProtocolAuto = getSysNameGet.GetBootProtocolAuto
                Return True
            End If
            Return False
        Catch ex As Exception
        Finally
            getSysNameGet = Nothing
        End Try
        Return False
    End Function

    Private Sub updateToGui()

        Me.txtModelName.Text = m_DeviceManagementInfo.GetValueAsString("ModelName") 'Model name
        Me.txtIpAddress.Text = m_DeviceManagementInfo.GetValueAsString("IPv4")
        Me.txtIpAddress_Setting.Text = m_DeviceManagementInfo.GetValueAsString("IPv4")
        Me.txtMacAddress.Text = m_DeviceManagementInfo.GetValueAsString("MacAddress") 'MAC address
        Me.txtsysName.Text = m_DeviceManagementInfo.GetValueAsString("sysName") 'Device name
        Me.txtsysLocation.Text = Me.m_GetSysLocation
        ' Overwrites the bean's sysName written two lines above, so the box shows m_GetSysName.
        Me.txtsysName.Text = Me.m_GetSysName
        Me.txtDefaultGateway.Text = Me.m_GetGateway
        Me.txtSubnetMask.Text = Me.m_GetSubnet
        If (m_GetBootProtocolAuto) Then
            Me.rdoIpAddress_Auto.Checked = True
        Else
            Me.rdoIpAddress_Manual.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The address boxes are editable only in manual mode, which matches checkInputData validating
    ''' them only in that mode.
    ''' </summary>
    Private Sub updateEnable()
        If Me.rdoIpAddress_Auto.Checked Then
            Me.txtIpAddress_Setting.Enabled = False
            Me.txtSubnetMask.Enabled = False
            Me.txtDefaultGateway.Enabled = False
        Else
            Me.txtIpAddress_Setting.Enabled = True
            Me.txtSubnetMask.Enabled = True
            Me.txtDefaultGateway.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Switching between the radio buttons raises CheckedChanged on both, and either handler
    ''' refreshes the boxes from the Auto button's state.
    ''' </summary>
    Private Sub rdoIpAddress_Auto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoIpAddress_Auto.CheckedChanged
        Me.updateEnable()
    End Sub

    Private Sub rdoIpAddress_Manual_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoIpAddress_Manual.CheckedChanged
        Me.updateEnable()
    End Sub
End Class
