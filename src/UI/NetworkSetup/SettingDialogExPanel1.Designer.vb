Namespace UI.NetworkSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingDialogExPanel1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingDialogExPanel1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtDefaultGateway = New System.Windows.Forms.TextBox()
        Me.txtSubnetMask = New System.Windows.Forms.TextBox()
        Me.txtIpAddress_Setting = New System.Windows.Forms.TextBox()
        Me.rdoIpAddress_Manual = New System.Windows.Forms.RadioButton()
        Me.rdoIpAddress_Auto = New System.Windows.Forms.RadioButton()
        Me.txtsysLocation = New System.Windows.Forms.TextBox()
        Me.txtsysName = New System.Windows.Forms.TextBox()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.lblDefaultGateway = New System.Windows.Forms.Label()
        Me.lblSubnetmask = New System.Windows.Forms.Label()
        Me.lblIpAddress_After = New System.Windows.Forms.Label()
        Me.lblIpSettingMethod = New System.Windows.Forms.Label()
        Me.grpKeyInfo = New System.Windows.Forms.GroupBox()
        Me.txtMacAddress = New System.Windows.Forms.TextBox()
        Me.txtIpAddress = New System.Windows.Forms.TextBox()
        Me.txtModelName = New System.Windows.Forms.TextBox()
        Me.lblMacaddress = New System.Windows.Forms.Label()
        Me.lblIpAddress = New System.Windows.Forms.Label()
        Me.lblModelname = New System.Windows.Forms.Label()
        Me.grpBasic = New System.Windows.Forms.GroupBox()
        Me.lblSyslocation = New System.Windows.Forms.Label()
        Me.lblSysname = New System.Windows.Forms.Label()
        Me.grpSetting.SuspendLayout()
        Me.grpKeyInfo.SuspendLayout()
        Me.grpBasic.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDefaultGateway
        '
        resources.ApplyResources(Me.txtDefaultGateway, "txtDefaultGateway")
        Me.txtDefaultGateway.Name = "txtDefaultGateway"
        Me.ToolTip1.SetToolTip(Me.txtDefaultGateway, resources.GetString("txtDefaultGateway.ToolTip"))
        '
        'txtSubnetMask
        '
        resources.ApplyResources(Me.txtSubnetMask, "txtSubnetMask")
        Me.txtSubnetMask.Name = "txtSubnetMask"
        Me.ToolTip1.SetToolTip(Me.txtSubnetMask, resources.GetString("txtSubnetMask.ToolTip"))
        '
        'txtIpAddress_Setting
        '
        resources.ApplyResources(Me.txtIpAddress_Setting, "txtIpAddress_Setting")
        Me.txtIpAddress_Setting.Name = "txtIpAddress_Setting"
        Me.ToolTip1.SetToolTip(Me.txtIpAddress_Setting, resources.GetString("txtIpAddress_Setting.ToolTip"))
        '
        'rdoIpAddress_Manual
        '
        resources.ApplyResources(Me.rdoIpAddress_Manual, "rdoIpAddress_Manual")
        Me.rdoIpAddress_Manual.Name = "rdoIpAddress_Manual"
        Me.rdoIpAddress_Manual.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoIpAddress_Manual, resources.GetString("rdoIpAddress_Manual.ToolTip"))
        Me.rdoIpAddress_Manual.UseVisualStyleBackColor = True
        '
        'rdoIpAddress_Auto
        '
        resources.ApplyResources(Me.rdoIpAddress_Auto, "rdoIpAddress_Auto")
        Me.rdoIpAddress_Auto.Name = "rdoIpAddress_Auto"
        Me.rdoIpAddress_Auto.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rdoIpAddress_Auto, resources.GetString("rdoIpAddress_Auto.ToolTip"))
        Me.rdoIpAddress_Auto.UseVisualStyleBackColor = True
        '
        'txtsysLocation
        '
        resources.ApplyResources(Me.txtsysLocation, "txtsysLocation")
        Me.txtsysLocation.Name = "txtsysLocation"
        Me.ToolTip1.SetToolTip(Me.txtsysLocation, resources.GetString("txtsysLocation.ToolTip"))
        '
        'txtsysName
        '
        resources.ApplyResources(Me.txtsysName, "txtsysName")
        Me.txtsysName.Name = "txtsysName"
        Me.ToolTip1.SetToolTip(Me.txtsysName, resources.GetString("txtsysName.ToolTip"))
        '
        'grpSetting
        '
        resources.ApplyResources(Me.grpSetting, "grpSetting")
        Me.grpSetting.Controls.Add(Me.txtDefaultGateway)
        Me.grpSetting.Controls.Add(Me.txtSubnetMask)
        Me.grpSetting.Controls.Add(Me.txtIpAddress_Setting)
        Me.grpSetting.Controls.Add(Me.rdoIpAddress_Manual)
        Me.grpSetting.Controls.Add(Me.rdoIpAddress_Auto)
        Me.grpSetting.Controls.Add(Me.lblDefaultGateway)
        Me.grpSetting.Controls.Add(Me.lblSubnetmask)
        Me.grpSetting.Controls.Add(Me.lblIpAddress_After)
        Me.grpSetting.Controls.Add(Me.lblIpSettingMethod)
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.TabStop = False
        '
        'lblDefaultGateway
        '
        resources.ApplyResources(Me.lblDefaultGateway, "lblDefaultGateway")
        Me.lblDefaultGateway.Name = "lblDefaultGateway"
        '
        'lblSubnetmask
        '
        resources.ApplyResources(Me.lblSubnetmask, "lblSubnetmask")
        Me.lblSubnetmask.Name = "lblSubnetmask"
        '
        'lblIpAddress_After
        '
        resources.ApplyResources(Me.lblIpAddress_After, "lblIpAddress_After")
        Me.lblIpAddress_After.Name = "lblIpAddress_After"
        '
        'lblIpSettingMethod
        '
        resources.ApplyResources(Me.lblIpSettingMethod, "lblIpSettingMethod")
        Me.lblIpSettingMethod.Name = "lblIpSettingMethod"
        '
        'grpKeyInfo
        '
        resources.ApplyResources(Me.grpKeyInfo, "grpKeyInfo")
        Me.grpKeyInfo.Controls.Add(Me.txtMacAddress)
        Me.grpKeyInfo.Controls.Add(Me.txtIpAddress)
        Me.grpKeyInfo.Controls.Add(Me.txtModelName)
        Me.grpKeyInfo.Controls.Add(Me.lblMacaddress)
        Me.grpKeyInfo.Controls.Add(Me.lblIpAddress)
        Me.grpKeyInfo.Controls.Add(Me.lblModelname)
        Me.grpKeyInfo.Name = "grpKeyInfo"
        Me.grpKeyInfo.TabStop = False
        '
        'txtMacAddress
        '
        resources.ApplyResources(Me.txtMacAddress, "txtMacAddress")
        Me.txtMacAddress.Name = "txtMacAddress"
        Me.txtMacAddress.ReadOnly = True
        '
        'txtIpAddress
        '
        resources.ApplyResources(Me.txtIpAddress, "txtIpAddress")
        Me.txtIpAddress.Name = "txtIpAddress"
        Me.txtIpAddress.ReadOnly = True
        '
        'txtModelName
        '
        resources.ApplyResources(Me.txtModelName, "txtModelName")
        Me.txtModelName.Name = "txtModelName"
        Me.txtModelName.ReadOnly = True
        '
        'lblMacaddress
        '
        resources.ApplyResources(Me.lblMacaddress, "lblMacaddress")
        Me.lblMacaddress.Name = "lblMacaddress"
        '
        'lblIpAddress
        '
        resources.ApplyResources(Me.lblIpAddress, "lblIpAddress")
        Me.lblIpAddress.Name = "lblIpAddress"
        '
        'lblModelname
        '
        resources.ApplyResources(Me.lblModelname, "lblModelname")
        Me.lblModelname.Name = "lblModelname"
        '
        'grpBasic
        '
        resources.ApplyResources(Me.grpBasic, "grpBasic")
        Me.grpBasic.Controls.Add(Me.txtsysLocation)
        Me.grpBasic.Controls.Add(Me.txtsysName)
        Me.grpBasic.Controls.Add(Me.lblSyslocation)
        Me.grpBasic.Controls.Add(Me.lblSysname)
        Me.grpBasic.Name = "grpBasic"
        Me.grpBasic.TabStop = False
        '
        'lblSyslocation
        '
        resources.ApplyResources(Me.lblSyslocation, "lblSyslocation")
        Me.lblSyslocation.Name = "lblSyslocation"
        '
        'lblSysname
        '
        resources.ApplyResources(Me.lblSysname, "lblSysname")
        Me.lblSysname.Name = "lblSysname"
        '
        'SettingDialogExPanel1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.grpBasic)
        Me.Controls.Add(Me.grpSetting)
        Me.Controls.Add(Me.grpKeyInfo)
        Me.Name = "SettingDialogExPanel1"
        resources.ApplyResources(Me, "$this")
        Me.grpSetting.ResumeLayout(False)
        Me.grpSetting.PerformLayout()
        Me.grpKeyInfo.ResumeLayout(False)
        Me.grpKeyInfo.PerformLayout()
        Me.grpBasic.ResumeLayout(False)
        Me.grpBasic.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents txtDefaultGateway As System.Windows.Forms.TextBox
    Friend WithEvents txtSubnetMask As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress_Setting As System.Windows.Forms.TextBox
    Friend WithEvents rdoIpAddress_Manual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIpAddress_Auto As System.Windows.Forms.RadioButton
    Friend WithEvents lblDefaultGateway As System.Windows.Forms.Label
    Friend WithEvents lblSubnetmask As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress_After As System.Windows.Forms.Label
    Friend WithEvents lblIpSettingMethod As System.Windows.Forms.Label
    Friend WithEvents grpKeyInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtMacAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtModelName As System.Windows.Forms.TextBox
    Friend WithEvents lblMacaddress As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress As System.Windows.Forms.Label
    Friend WithEvents lblModelname As System.Windows.Forms.Label
    Friend WithEvents grpBasic As System.Windows.Forms.GroupBox
    Friend WithEvents txtsysLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtsysName As System.Windows.Forms.TextBox
    Friend WithEvents lblSyslocation As System.Windows.Forms.Label
    Friend WithEvents lblSysname As System.Windows.Forms.Label

End Class
End Namespace
