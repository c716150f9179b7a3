Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAdminPasswordSetting
  Inherits System.Windows.Forms.Form

  'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Windows フォーム デザイナーで必要です。
  Private components As System.ComponentModel.IContainer

  'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
  'Windows フォーム デザイナーを使用して変更できます。  
  'コード エディターを使って変更しないでください。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAdminPasswordSetting))
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.pnlAdminPasswordSetting = New System.Windows.Forms.Panel
    Me.pnlPassword = New System.Windows.Forms.Panel
    Me.chkSaveAdminPassword_Acs = New System.Windows.Forms.CheckBox
    Me.pnlAdminPassword = New System.Windows.Forms.Panel
    Me.txtAdminPassword = New System.Windows.Forms.TextBox
    Me.lblAdminPassword_Acs = New System.Windows.Forms.Label
    Me.txtAdminPassword_Confirm = New System.Windows.Forms.TextBox
    Me.lblAdminPasswordConfirm_Acs = New System.Windows.Forms.Label
    Me.chkSetAdminpassword = New System.Windows.Forms.CheckBox
    Me.DeviceDataGridView = New System.Windows.Forms.DataGridView
    Me.Panel1 = New System.Windows.Forms.Panel
    Me.lnkHelp = New System.Windows.Forms.LinkLabel
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnOK = New System.Windows.Forms.Button
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cmbGroupName = New System.Windows.Forms.ComboBox
    Me.lblDeviceList = New System.Windows.Forms.Label
    Me.pnlGroupNameSetting = New System.Windows.Forms.Panel
    Me.pnlGroupName = New System.Windows.Forms.Panel
    Me.lblGroupName = New System.Windows.Forms.Label
    Me.chkSetGroupname = New System.Windows.Forms.CheckBox
    Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
    Me.pnlAdminPasswordSetting.SuspendLayout()
    Me.pnlPassword.SuspendLayout()
    Me.pnlAdminPassword.SuspendLayout()
    CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel1.SuspendLayout()
    Me.pnlGroupNameSetting.SuspendLayout()
    Me.pnlGroupName.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlAdminPasswordSetting
    '
    Me.pnlAdminPasswordSetting.Controls.Add(Me.pnlPassword)
    Me.pnlAdminPasswordSetting.Controls.Add(Me.chkSetAdminpassword)
    resources.ApplyResources(Me.pnlAdminPasswordSetting, "pnlAdminPasswordSetting")
    Me.pnlAdminPasswordSetting.Name = "pnlAdminPasswordSetting"
    '
    'pnlPassword
    '
    Me.pnlPassword.Controls.Add(Me.chkSaveAdminPassword_Acs)
    Me.pnlPassword.Controls.Add(Me.pnlAdminPassword)
    resources.ApplyResources(Me.pnlPassword, "pnlPassword")
    Me.pnlPassword.Name = "pnlPassword"
    '
    'chkSaveAdminPassword_Acs
    '
    resources.ApplyResources(Me.chkSaveAdminPassword_Acs, "chkSaveAdminPassword_Acs")
    Me.chkSaveAdminPassword_Acs.Name = "chkSaveAdminPassword_Acs"
    Me.ToolTip1.SetToolTip(Me.chkSaveAdminPassword_Acs, resources.GetString("chkSaveAdminPassword_Acs.ToolTip"))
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
    '
    'lblAdminPasswordConfirm_Acs
    '
    resources.ApplyResources(Me.lblAdminPasswordConfirm_Acs, "lblAdminPasswordConfirm_Acs")
    Me.lblAdminPasswordConfirm_Acs.Name = "lblAdminPasswordConfirm_Acs"
    Me.lblAdminPasswordConfirm_Acs.Tag = ""
    '
    'chkSetAdminpassword
    '
    resources.ApplyResources(Me.chkSetAdminpassword, "chkSetAdminpassword")
    Me.chkSetAdminpassword.Name = "chkSetAdminpassword"
    Me.HelpProvider1.SetShowHelp(Me.chkSetAdminpassword, CType(resources.GetObject("chkSetAdminpassword.ShowHelp"), Boolean))
    Me.ToolTip1.SetToolTip(Me.chkSetAdminpassword, resources.GetString("chkSetAdminpassword.ToolTip"))
    '
    'DeviceDataGridView
    '
    Me.DeviceDataGridView.AllowUserToAddRows = False
    Me.DeviceDataGridView.AllowUserToDeleteRows = False
    Me.DeviceDataGridView.AllowUserToResizeRows = False
    Me.DeviceDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
    Me.DeviceDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DeviceDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DeviceDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.DeviceDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DeviceDataGridView.DefaultCellStyle = DataGridViewCellStyle2
    Me.DeviceDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
    Me.DeviceDataGridView.GridColor = System.Drawing.SystemColors.Window
    resources.ApplyResources(Me.DeviceDataGridView, "DeviceDataGridView")
    Me.DeviceDataGridView.Name = "DeviceDataGridView"
    Me.DeviceDataGridView.ReadOnly = True
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DeviceDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.DeviceDataGridView.RowHeadersVisible = False
    DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.ButtonFace
    DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
    Me.DeviceDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
    Me.DeviceDataGridView.RowTemplate.Height = 21
    Me.DeviceDataGridView.RowTemplate.ReadOnly = True
    Me.DeviceDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DeviceDataGridView.StandardTab = True
    '
    'Panel1
    '
    Me.Panel1.Controls.Add(Me.lnkHelp)
    Me.Panel1.Controls.Add(Me.btnCancel)
    Me.Panel1.Controls.Add(Me.btnOK)
    resources.ApplyResources(Me.Panel1, "Panel1")
    Me.Panel1.Name = "Panel1"
    '
    'lnkHelp
    '
    resources.ApplyResources(Me.lnkHelp, "lnkHelp")
    Me.lnkHelp.Name = "lnkHelp"
    Me.lnkHelp.TabStop = True
    '
    'btnCancel
    '
    resources.ApplyResources(Me.btnCancel, "btnCancel")
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Name = "btnCancel"
    Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnOK
    '
    resources.ApplyResources(Me.btnOK, "btnOK")
    Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.btnOK.Name = "btnOK"
    Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
    Me.btnOK.UseVisualStyleBackColor = True
    '
    'cmbGroupName
    '
    Me.cmbGroupName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cmbGroupName, "cmbGroupName")
    Me.cmbGroupName.Name = "cmbGroupName"
    Me.ToolTip1.SetToolTip(Me.cmbGroupName, resources.GetString("cmbGroupName.ToolTip"))
    '
    'lblDeviceList
    '
    resources.ApplyResources(Me.lblDeviceList, "lblDeviceList")
    Me.lblDeviceList.Name = "lblDeviceList"
    Me.lblDeviceList.Tag = ""
    '
    'pnlGroupNameSetting
    '
    Me.pnlGroupNameSetting.Controls.Add(Me.pnlGroupName)
    Me.pnlGroupNameSetting.Controls.Add(Me.chkSetGroupname)
    resources.ApplyResources(Me.pnlGroupNameSetting, "pnlGroupNameSetting")
    Me.pnlGroupNameSetting.Name = "pnlGroupNameSetting"
    '
    'pnlGroupName
    '
    Me.pnlGroupName.Controls.Add(Me.cmbGroupName)
    Me.pnlGroupName.Controls.Add(Me.lblGroupName)
    resources.ApplyResources(Me.pnlGroupName, "pnlGroupName")
    Me.pnlGroupName.Name = "pnlGroupName"
    '
    'lblGroupName
    '
    resources.ApplyResources(Me.lblGroupName, "lblGroupName")
    Me.lblGroupName.Name = "lblGroupName"
    Me.lblGroupName.Tag = ""
    '
    'chkSetGroupname
    '
    resources.ApplyResources(Me.chkSetGroupname, "chkSetGroupname")
    Me.chkSetGroupname.Name = "chkSetGroupname"
    '
    'FAdminPasswordSetting
    '
    Me.AcceptButton = Me.btnOK
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.CancelButton = Me.btnCancel
    resources.ApplyResources(Me, "$this")
    Me.Controls.Add(Me.pnlGroupNameSetting)
    Me.Controls.Add(Me.lblDeviceList)
    Me.Controls.Add(Me.Panel1)
    Me.Controls.Add(Me.DeviceDataGridView)
    Me.Controls.Add(Me.pnlAdminPasswordSetting)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FAdminPasswordSetting"
    Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
    Me.ShowInTaskbar = False
    Me.pnlAdminPasswordSetting.ResumeLayout(False)
    Me.pnlPassword.ResumeLayout(False)
    Me.pnlAdminPassword.ResumeLayout(False)
    Me.pnlAdminPassword.PerformLayout()
    CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel1.ResumeLayout(False)
    Me.Panel1.PerformLayout()
    Me.pnlGroupNameSetting.ResumeLayout(False)
    Me.pnlGroupName.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents pnlAdminPasswordSetting As System.Windows.Forms.Panel
  Friend WithEvents pnlAdminPassword As System.Windows.Forms.Panel
  Friend WithEvents txtAdminPassword As System.Windows.Forms.TextBox
  Friend WithEvents lblAdminPassword_Acs As System.Windows.Forms.Label
  Friend WithEvents txtAdminPassword_Confirm As System.Windows.Forms.TextBox
  Friend WithEvents lblAdminPasswordConfirm_Acs As System.Windows.Forms.Label
  Friend WithEvents chkSaveAdminPassword_Acs As System.Windows.Forms.CheckBox
  Friend WithEvents DeviceDataGridView As System.Windows.Forms.DataGridView
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents lblDeviceList As System.Windows.Forms.Label
  Friend WithEvents pnlGroupNameSetting As System.Windows.Forms.Panel
  Friend WithEvents pnlGroupName As System.Windows.Forms.Panel
  Friend WithEvents lblGroupName As System.Windows.Forms.Label
  Friend WithEvents chkSetGroupname As System.Windows.Forms.CheckBox
  Friend WithEvents cmbGroupName As System.Windows.Forms.ComboBox
  Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
  Friend WithEvents chkSetAdminpassword As System.Windows.Forms.CheckBox
  Friend WithEvents pnlPassword As System.Windows.Forms.Panel
End Class
End Namespace
