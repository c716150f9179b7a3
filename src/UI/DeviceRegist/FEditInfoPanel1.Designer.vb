Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEditInfoPanel1
    Inherits System.Windows.Forms.UserControl

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FEditInfoPanel1))
        Me.pnlAdminPasswordSetting = New System.Windows.Forms.Panel()
        Me.pnlAdminPassword = New System.Windows.Forms.Panel()
        Me.txtAdminPassword = New System.Windows.Forms.TextBox()
        Me.lblAdminPassword_Acs = New System.Windows.Forms.Label()
        Me.txtAdminPassword_Confirm = New System.Windows.Forms.TextBox()
        Me.lblAdminPasswordConfirm_Acs = New System.Windows.Forms.Label()
        Me.chkSaveAdminPassword_Acs = New System.Windows.Forms.CheckBox()
        Me.cmbGroupName = New System.Windows.Forms.ComboBox()
        Me.txtSysName_No = New System.Windows.Forms.Label()
        Me.lbllblSysName = New System.Windows.Forms.Label()
        Me.txtModelName_No = New System.Windows.Forms.Label()
        Me.lblModelName = New System.Windows.Forms.Label()
        Me.txtRegisterName = New System.Windows.Forms.TextBox()
        Me.lblGroupName_Acs = New System.Windows.Forms.Label()
        Me.lblRegistName_Acs = New System.Windows.Forms.Label()
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.GetSystemInfoButton = New System.Windows.Forms.Button()
        Me.txtHostAddress = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnChangeHostAddress = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.pnlAdminPasswordSetting.SuspendLayout
        Me.pnlAdminPassword.SuspendLayout
        Me.SuspendLayout
        '
        'pnlAdminPasswordSetting
        '
        Me.pnlAdminPasswordSetting.Controls.Add(Me.pnlAdminPassword)
        Me.pnlAdminPasswordSetting.Controls.Add(Me.chkSaveAdminPassword_Acs)
        resources.ApplyResources(Me.pnlAdminPasswordSetting, "pnlAdminPasswordSetting")
        Me.pnlAdminPasswordSetting.Name = "pnlAdminPasswordSetting"
        '
        'pnlAdminPassword
        '
        Me.pnlAdminPassword.Controls.Add(Me.txtAdminPassword)
        Me.pnlAdminPassword.Controls.Add(Me.lblAdminPassword_Acs)
        Me.pnlAdminPassword.Controls.Add(Me.txtAdminPassword_Confirm)
        Me.pnlAdminPassword.Controls.Add(Me.lblAdminPasswordConfirm_Acs)
        resources.ApplyResources(Me.pnlAdminPassword, "pnlAdminPassword")
        Me.pnlAdminPassword.Name = "pnlAdminPassword"
        '
        'txtAdminPassword
        '
        resources.ApplyResources(Me.txtAdminPassword, "txtAdminPassword")
        Me.txtAdminPassword.Name = "txtAdminPassword"
        Me.ToolTip1.SetToolTip(Me.txtAdminPassword, resources.GetString("txtAdminPassword.ToolTip"))
        '
        'lblAdminPassword_Acs
        '
        resources.ApplyResources(Me.lblAdminPassword_Acs, "lblAdminPassword_Acs")
        Me.lblAdminPassword_Acs.Name = "lblAdminPassword_Acs"
        Me.lblAdminPassword_Acs.Tag = ""
        '
        'txtAdminPassword_Confirm
        '
        resources.ApplyResources(Me.txtAdminPassword_Confirm, "txtAdminPassword_Confirm")
        Me.txtAdminPassword_Confirm.Name = "txtAdminPassword_Confirm"
        Me.ToolTip1.SetToolTip(Me.txtAdminPassword_Confirm, resources.GetString("txtAdminPassword_Confirm.ToolTip"))
        '
        'lblAdminPasswordConfirm_Acs
        '
        resources.ApplyResources(Me.lblAdminPasswordConfirm_Acs, "lblAdminPasswordConfirm_Acs")
        Me.lblAdminPasswordConfirm_Acs.Name = "lblAdminPasswordConfirm_Acs"
        Me.lblAdminPasswordConfirm_Acs.Tag = ""
        '
        'chkSaveAdminPassword_Acs
        '
        resources.ApplyResources(Me.chkSaveAdminPassword_Acs, "chkSaveAdminPassword_Acs")
        Me.chkSaveAdminPassword_Acs.Name = "chkSaveAdminPassword_Acs"
        Me.ToolTip1.SetToolTip(Me.chkSaveAdminPassword_Acs, resources.GetString("chkSaveAdminPassword_Acs.ToolTip"))
        '
        'cmbGroupName
        '
        Me.cmbGroupName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbGroupName, "cmbGroupName")
        Me.cmbGroupName.Name = "cmbGroupName"
        Me.ToolTip1.SetToolTip(Me.cmbGroupName, resources.GetString("cmbGroupName.ToolTip"))
        '
        'txtSysName_No
        '
        Me.txtSysName_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtSysName_No, "txtSysName_No")
        Me.txtSysName_No.Name = "txtSysName_No"
        Me.txtSysName_No.UseMnemonic = false
        '
        'lbllblSysName
        '
        resources.ApplyResources(Me.lbllblSysName, "lbllblSysName")
        Me.lbllblSysName.Name = "lbllblSysName"
        Me.lbllblSysName.Tag = ""
        '
        'txtModelName_No
        '
        Me.txtModelName_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.txtModelName_No, "txtModelName_No")
        Me.txtModelName_No.Name = "txtModelName_No"
        Me.txtModelName_No.UseMnemonic = false
        '
        'lblModelName
        '
        resources.ApplyResources(Me.lblModelName, "lblModelName")
        Me.lblModelName.Name = "lblModelName"
        Me.lblModelName.Tag = ""
        '
        'txtRegisterName
        '
        resources.ApplyResources(Me.txtRegisterName, "txtRegisterName")
        Me.txtRegisterName.Name = "txtRegisterName"
        Me.ToolTip1.SetToolTip(Me.txtRegisterName, resources.GetString("txtRegisterName.ToolTip"))
        '
        'lblGroupName_Acs
        '
        resources.ApplyResources(Me.lblGroupName_Acs, "lblGroupName_Acs")
        Me.lblGroupName_Acs.Name = "lblGroupName_Acs"
        Me.lblGroupName_Acs.Tag = ""
        '
        'lblRegistName_Acs
        '
        resources.ApplyResources(Me.lblRegistName_Acs, "lblRegistName_Acs")
        Me.lblRegistName_Acs.Name = "lblRegistName_Acs"
        Me.lblRegistName_Acs.Tag = ""
        '
        'chkVisible
        '
        resources.ApplyResources(Me.chkVisible, "chkVisible")
        Me.chkVisible.Name = "chkVisible"
        Me.ToolTip1.SetToolTip(Me.chkVisible, resources.GetString("chkVisible.ToolTip"))
        '
        'GetSystemInfoButton
        '
        resources.ApplyResources(Me.GetSystemInfoButton, "GetSystemInfoButton")
        Me.GetSystemInfoButton.Name = "GetSystemInfoButton"
        Me.ToolTip1.SetToolTip(Me.GetSystemInfoButton, resources.GetString("GetSystemInfoButton.ToolTip"))
        Me.GetSystemInfoButton.UseVisualStyleBackColor = true
        '
        'txtHostAddress
        '
        resources.ApplyResources(Me.txtHostAddress, "txtHostAddress")
        Me.txtHostAddress.Name = "txtHostAddress"
        Me.txtHostAddress.ReadOnly = true
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = ""
        '
        'btnChangeHostAddress
        '
        resources.ApplyResources(Me.btnChangeHostAddress, "btnChangeHostAddress")
        Me.btnChangeHostAddress.Name = "btnChangeHostAddress"
        Me.ToolTip1.SetToolTip(Me.btnChangeHostAddress, resources.GetString("btnChangeHostAddress.ToolTip"))
        Me.btnChangeHostAddress.UseVisualStyleBackColor = true
        '
        'BackgroundWorker1
        '
        '
        'FEditInfoPanel1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.btnChangeHostAddress)
        Me.Controls.Add(Me.txtHostAddress)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GetSystemInfoButton)
        Me.Controls.Add(Me.pnlAdminPasswordSetting)
        Me.Controls.Add(Me.cmbGroupName)
        Me.Controls.Add(Me.txtSysName_No)
        Me.Controls.Add(Me.lbllblSysName)
        Me.Controls.Add(Me.txtModelName_No)
        Me.Controls.Add(Me.lblModelName)
        Me.Controls.Add(Me.txtRegisterName)
        Me.Controls.Add(Me.lblGroupName_Acs)
        Me.Controls.Add(Me.lblRegistName_Acs)
        Me.Controls.Add(Me.chkVisible)
        Me.Name = "FEditInfoPanel1"
        resources.ApplyResources(Me, "$this")
        Me.pnlAdminPasswordSetting.ResumeLayout(false)
        Me.pnlAdminPassword.ResumeLayout(false)
        Me.pnlAdminPassword.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents pnlAdminPasswordSetting As System.Windows.Forms.Panel
    Friend WithEvents pnlAdminPassword As System.Windows.Forms.Panel
    Friend WithEvents txtAdminPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAdminPassword_Confirm As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminPasswordConfirm_Acs As System.Windows.Forms.Label
    Friend WithEvents chkSaveAdminPassword_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents cmbGroupName As System.Windows.Forms.ComboBox
    Friend WithEvents txtSysName_No As System.Windows.Forms.Label
    Friend WithEvents lbllblSysName As System.Windows.Forms.Label
    Friend WithEvents txtModelName_No As System.Windows.Forms.Label
    Friend WithEvents lblModelName As System.Windows.Forms.Label
    Friend WithEvents txtRegisterName As System.Windows.Forms.TextBox
    Friend WithEvents lblGroupName_Acs As System.Windows.Forms.Label
    Friend WithEvents lblRegistName_Acs As System.Windows.Forms.Label
    Friend WithEvents chkVisible As System.Windows.Forms.CheckBox
    Friend WithEvents GetSystemInfoButton As System.Windows.Forms.Button
    Friend WithEvents txtHostAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnChangeHostAddress As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
End Namespace
