Namespace UI.CommonUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAdminPasswordSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FAdminPasswordSetting))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlAdminPasswordSetting = New System.Windows.Forms.Panel()
        Me.pnlAdminPassword = New System.Windows.Forms.Panel()
        Me.txtAdminPassword = New System.Windows.Forms.TextBox()
        Me.lblAdminPassword_Acs = New System.Windows.Forms.Label()
        Me.txtAdminPassword_Confirm = New System.Windows.Forms.TextBox()
        Me.lblAdminPasswordConfirm_Acs = New System.Windows.Forms.Label()
        Me.chkSaveAdminPassword_Acs = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        Me.pnlAdminPasswordSetting.SuspendLayout()
        Me.pnlAdminPassword.SuspendLayout()
        Me.SuspendLayout()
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
        Me.chkSaveAdminPassword_Acs.Checked = True
        Me.chkSaveAdminPassword_Acs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaveAdminPassword_Acs.Name = "chkSaveAdminPassword_Acs"
        Me.ToolTip1.SetToolTip(Me.chkSaveAdminPassword_Acs, resources.GetString("chkSaveAdminPassword_Acs.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FAdminPasswordSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlAdminPasswordSetting)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAdminPasswordSetting"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlAdminPasswordSetting.ResumeLayout(False)
        Me.pnlAdminPasswordSetting.PerformLayout()
        Me.pnlAdminPassword.ResumeLayout(False)
        Me.pnlAdminPassword.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents pnlAdminPasswordSetting As System.Windows.Forms.Panel
    Friend WithEvents pnlAdminPassword As System.Windows.Forms.Panel
    Friend WithEvents txtAdminPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtAdminPassword_Confirm As System.Windows.Forms.TextBox
    Friend WithEvents lblAdminPasswordConfirm_Acs As System.Windows.Forms.Label
    Friend WithEvents chkSaveAdminPassword_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
