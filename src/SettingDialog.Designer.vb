<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingDialog
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingDialog))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnApplySetting = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.lblModelname = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMacAddress = New System.Windows.Forms.TextBox()
        Me.txtIpAddress = New System.Windows.Forms.TextBox()
        Me.txtModelName = New System.Windows.Forms.TextBox()
        Me.lblMacaddress = New System.Windows.Forms.Label()
        Me.lblIpAddress = New System.Windows.Forms.Label()
        Me.grpSetting = New System.Windows.Forms.GroupBox()
        Me.txtDefaultGateway = New System.Windows.Forms.TextBox()
        Me.txtSubnetMask = New System.Windows.Forms.TextBox()
        Me.txtIpAddress_Setting = New System.Windows.Forms.TextBox()
        Me.rdoIpAddress_Manual = New System.Windows.Forms.RadioButton()
        Me.rdoIpAddress_Auto = New System.Windows.Forms.RadioButton()
        Me.txtsysLocation = New System.Windows.Forms.TextBox()
        Me.txtsysName = New System.Windows.Forms.TextBox()
        Me.lblDefaultGateway = New System.Windows.Forms.Label()
        Me.lblSubnetmask = New System.Windows.Forms.Label()
        Me.lblIpAddress_After = New System.Windows.Forms.Label()
        Me.lblIpSettingMethod = New System.Windows.Forms.Label()
        Me.lblSyslocation = New System.Windows.Forms.Label()
        Me.lblSysname = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Snmpmgr1 = New nsoftware.IPWorksSSNMP.Snmpmgr(Me.components)
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnApplySetting)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.btnClose)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'btnApplySetting
        '
        resources.ApplyResources(Me.btnApplySetting, "btnApplySetting")
        Me.btnApplySetting.Name = "btnApplySetting"
        Me.ToolTip1.SetToolTip(Me.btnApplySetting, resources.GetString("btnApplySetting.ToolTip"))
        Me.btnApplySetting.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblModelname
        '
        resources.ApplyResources(Me.lblModelname, "lblModelname")
        Me.lblModelname.Name = "lblModelname"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMacAddress)
        Me.GroupBox1.Controls.Add(Me.txtIpAddress)
        Me.GroupBox1.Controls.Add(Me.txtModelName)
        Me.GroupBox1.Controls.Add(Me.lblMacaddress)
        Me.GroupBox1.Controls.Add(Me.lblIpAddress)
        Me.GroupBox1.Controls.Add(Me.lblModelname)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'grpSetting
        '
        Me.grpSetting.Controls.Add(Me.txtDefaultGateway)
        Me.grpSetting.Controls.Add(Me.txtSubnetMask)
        Me.grpSetting.Controls.Add(Me.txtIpAddress_Setting)
        Me.grpSetting.Controls.Add(Me.rdoIpAddress_Manual)
        Me.grpSetting.Controls.Add(Me.rdoIpAddress_Auto)
        Me.grpSetting.Controls.Add(Me.txtsysLocation)
        Me.grpSetting.Controls.Add(Me.txtsysName)
        Me.grpSetting.Controls.Add(Me.lblDefaultGateway)
        Me.grpSetting.Controls.Add(Me.lblSubnetmask)
        Me.grpSetting.Controls.Add(Me.lblIpAddress_After)
        Me.grpSetting.Controls.Add(Me.lblIpSettingMethod)
        Me.grpSetting.Controls.Add(Me.lblSyslocation)
        Me.grpSetting.Controls.Add(Me.lblSysname)
        resources.ApplyResources(Me.grpSetting, "grpSetting")
        Me.grpSetting.Name = "grpSetting"
        Me.grpSetting.TabStop = False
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
        'Snmpmgr1
        '
        Me.Snmpmgr1.About = "IP*Works! S/SNMP V9 [Build 5638]"
        '
        'SettingDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.grpSetting)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingDialog"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpSetting.ResumeLayout(False)
        Me.grpSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnApplySetting As System.Windows.Forms.Button
    Friend WithEvents lblModelname As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblMacaddress As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress As System.Windows.Forms.Label
    Friend WithEvents grpSetting As System.Windows.Forms.GroupBox
    Friend WithEvents lblDefaultGateway As System.Windows.Forms.Label
    Friend WithEvents lblSubnetmask As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress_After As System.Windows.Forms.Label
    Friend WithEvents lblIpSettingMethod As System.Windows.Forms.Label
    Friend WithEvents lblSyslocation As System.Windows.Forms.Label
    Friend WithEvents lblSysname As System.Windows.Forms.Label
    Friend WithEvents txtMacAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtModelName As System.Windows.Forms.TextBox
    Friend WithEvents txtDefaultGateway As System.Windows.Forms.TextBox
    Friend WithEvents txtSubnetMask As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress_Setting As System.Windows.Forms.TextBox
    Friend WithEvents rdoIpAddress_Manual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIpAddress_Auto As System.Windows.Forms.RadioButton
    Friend WithEvents txtsysLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtsysName As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Snmpmgr1 As nsoftware.IPWorksSSNMP.Snmpmgr
End Class
