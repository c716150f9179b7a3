Namespace UI.NetworkSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingDialogExPanel2
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingDialogExPanel2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtIpv6Router = New System.Windows.Forms.TextBox()
        Me.txtIpv6Local = New System.Windows.Forms.TextBox()
        Me.txtIpv6Global = New System.Windows.Forms.TextBox()
        Me.txtIpv6PrefixLength = New System.Windows.Forms.TextBox()
        Me.rdoIpAddress_Manual = New System.Windows.Forms.RadioButton()
        Me.rdoIpAddress_Auto = New System.Windows.Forms.RadioButton()
        Me.lblIpv6RouerterAddress = New System.Windows.Forms.Label()
        Me.lblIpv6Local = New System.Windows.Forms.Label()
        Me.lblIpv6Global = New System.Windows.Forms.Label()
        Me.lblIpv6Auto = New System.Windows.Forms.Label()
        Me.grpKeyInfo = New System.Windows.Forms.GroupBox()
        Me.txtMacAddress = New System.Windows.Forms.TextBox()
        Me.txtIpAddress = New System.Windows.Forms.TextBox()
        Me.txtModelName = New System.Windows.Forms.TextBox()
        Me.lblMacaddress = New System.Windows.Forms.Label()
        Me.lblIpAddress = New System.Windows.Forms.Label()
        Me.lblModelname = New System.Windows.Forms.Label()
        Me.grpIpv6Setting = New System.Windows.Forms.GroupBox()
        Me.lblPrefixRange = New System.Windows.Forms.Label()
        Me.lblIpv6PrefixLength = New System.Windows.Forms.Label()
        Me.grpKeyInfo.SuspendLayout()
        Me.grpIpv6Setting.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtIpv6Router
        '
        resources.ApplyResources(Me.txtIpv6Router, "txtIpv6Router")
        Me.txtIpv6Router.Name = "txtIpv6Router"
        Me.ToolTip1.SetToolTip(Me.txtIpv6Router, resources.GetString("txtIpv6Router.ToolTip"))
        '
        'txtIpv6Local
        '
        resources.ApplyResources(Me.txtIpv6Local, "txtIpv6Local")
        Me.txtIpv6Local.Name = "txtIpv6Local"
        Me.txtIpv6Local.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtIpv6Local, resources.GetString("txtIpv6Local.ToolTip"))
        '
        'txtIpv6Global
        '
        resources.ApplyResources(Me.txtIpv6Global, "txtIpv6Global")
        Me.txtIpv6Global.Name = "txtIpv6Global"
        Me.ToolTip1.SetToolTip(Me.txtIpv6Global, resources.GetString("txtIpv6Global.ToolTip"))
        '
        'txtIpv6PrefixLength
        '
        resources.ApplyResources(Me.txtIpv6PrefixLength, "txtIpv6PrefixLength")
        Me.txtIpv6PrefixLength.Name = "txtIpv6PrefixLength"
        Me.ToolTip1.SetToolTip(Me.txtIpv6PrefixLength, resources.GetString("txtIpv6PrefixLength.ToolTip"))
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
        'lblIpv6RouerterAddress
        '
        resources.ApplyResources(Me.lblIpv6RouerterAddress, "lblIpv6RouerterAddress")
        Me.lblIpv6RouerterAddress.Name = "lblIpv6RouerterAddress"
        '
        'lblIpv6Local
        '
        resources.ApplyResources(Me.lblIpv6Local, "lblIpv6Local")
        Me.lblIpv6Local.Name = "lblIpv6Local"
        '
        'lblIpv6Global
        '
        resources.ApplyResources(Me.lblIpv6Global, "lblIpv6Global")
        Me.lblIpv6Global.Name = "lblIpv6Global"
        '
        'lblIpv6Auto
        '
        resources.ApplyResources(Me.lblIpv6Auto, "lblIpv6Auto")
        Me.lblIpv6Auto.Name = "lblIpv6Auto"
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
        'grpIpv6Setting
        '
        resources.ApplyResources(Me.grpIpv6Setting, "grpIpv6Setting")
        Me.grpIpv6Setting.Controls.Add(Me.rdoIpAddress_Manual)
        Me.grpIpv6Setting.Controls.Add(Me.rdoIpAddress_Auto)
        Me.grpIpv6Setting.Controls.Add(Me.lblPrefixRange)
        Me.grpIpv6Setting.Controls.Add(Me.lblIpv6PrefixLength)
        Me.grpIpv6Setting.Controls.Add(Me.txtIpv6PrefixLength)
        Me.grpIpv6Setting.Controls.Add(Me.lblIpv6Auto)
        Me.grpIpv6Setting.Controls.Add(Me.txtIpv6Global)
        Me.grpIpv6Setting.Controls.Add(Me.txtIpv6Router)
        Me.grpIpv6Setting.Controls.Add(Me.lblIpv6Global)
        Me.grpIpv6Setting.Controls.Add(Me.lblIpv6RouerterAddress)
        Me.grpIpv6Setting.Controls.Add(Me.lblIpv6Local)
        Me.grpIpv6Setting.Controls.Add(Me.txtIpv6Local)
        Me.grpIpv6Setting.Name = "grpIpv6Setting"
        Me.grpIpv6Setting.TabStop = False
        '
        'lblPrefixRange
        '
        resources.ApplyResources(Me.lblPrefixRange, "lblPrefixRange")
        Me.lblPrefixRange.Name = "lblPrefixRange"
        '
        'lblIpv6PrefixLength
        '
        resources.ApplyResources(Me.lblIpv6PrefixLength, "lblIpv6PrefixLength")
        Me.lblIpv6PrefixLength.Name = "lblIpv6PrefixLength"
        '
        'SettingDialogExPanel2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.grpIpv6Setting)
        Me.Controls.Add(Me.grpKeyInfo)
        Me.Name = "SettingDialogExPanel2"
        resources.ApplyResources(Me, "$this")
        Me.grpKeyInfo.ResumeLayout(False)
        Me.grpKeyInfo.PerformLayout()
        Me.grpIpv6Setting.ResumeLayout(False)
        Me.grpIpv6Setting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtIpv6Router As System.Windows.Forms.TextBox
    Friend WithEvents lblIpv6RouerterAddress As System.Windows.Forms.Label
    Friend WithEvents txtIpv6Local As System.Windows.Forms.TextBox
    Friend WithEvents lblIpv6Local As System.Windows.Forms.Label
    Friend WithEvents txtIpv6Global As System.Windows.Forms.TextBox
    Friend WithEvents lblIpv6Global As System.Windows.Forms.Label
    Friend WithEvents lblIpv6Auto As System.Windows.Forms.Label
    Friend WithEvents grpKeyInfo As System.Windows.Forms.GroupBox
    Friend WithEvents txtMacAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtIpAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtModelName As System.Windows.Forms.TextBox
    Friend WithEvents lblMacaddress As System.Windows.Forms.Label
    Friend WithEvents lblIpAddress As System.Windows.Forms.Label
    Friend WithEvents lblModelname As System.Windows.Forms.Label
    Friend WithEvents grpIpv6Setting As System.Windows.Forms.GroupBox
    Friend WithEvents lblIpv6PrefixLength As System.Windows.Forms.Label
    Friend WithEvents txtIpv6PrefixLength As System.Windows.Forms.TextBox
    Friend WithEvents lblPrefixRange As System.Windows.Forms.Label
    Friend WithEvents rdoIpAddress_Manual As System.Windows.Forms.RadioButton
    Friend WithEvents rdoIpAddress_Auto As System.Windows.Forms.RadioButton


End Class
End Namespace
