Namespace UI.AppOptionUI.AutoProtect
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInitialSetting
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FInitialSetting))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblDescription2 = New System.Windows.Forms.Label
        Me.pnlProtectSetting = New System.Windows.Forms.Panel
        Me.lblConfirmPassword_Acs = New System.Windows.Forms.Label
        Me.txtPasswordRetype = New System.Windows.Forms.TextBox
        Me.lblPasswordDescription = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblPassword_Acs = New System.Windows.Forms.Label
        Me.lblTimeout_Acs = New System.Windows.Forms.Label
        Me.cmbTimeOut = New System.Windows.Forms.ComboBox
        Me.rbtProtectOff_Acs = New System.Windows.Forms.RadioButton
        Me.rbtProtectOn_Acs = New System.Windows.Forms.RadioButton
        Me.lblDescription = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1.SuspendLayout()
        Me.pnlProtectSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkHelp)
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
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOK.Name = "btnOK"
        Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblDescription2
        '
        resources.ApplyResources(Me.lblDescription2, "lblDescription2")
        Me.lblDescription2.Name = "lblDescription2"
        Me.lblDescription2.Tag = "02408"
        '
        'pnlProtectSetting
        '
        Me.pnlProtectSetting.Controls.Add(Me.lblConfirmPassword_Acs)
        Me.pnlProtectSetting.Controls.Add(Me.txtPasswordRetype)
        Me.pnlProtectSetting.Controls.Add(Me.lblPasswordDescription)
        Me.pnlProtectSetting.Controls.Add(Me.txtPassword)
        Me.pnlProtectSetting.Controls.Add(Me.lblPassword_Acs)
        Me.pnlProtectSetting.Controls.Add(Me.lblTimeout_Acs)
        Me.pnlProtectSetting.Controls.Add(Me.cmbTimeOut)
        resources.ApplyResources(Me.pnlProtectSetting, "pnlProtectSetting")
        Me.pnlProtectSetting.Name = "pnlProtectSetting"
        '
        'lblConfirmPassword_Acs
        '
        resources.ApplyResources(Me.lblConfirmPassword_Acs, "lblConfirmPassword_Acs")
        Me.lblConfirmPassword_Acs.Name = "lblConfirmPassword_Acs"
        Me.lblConfirmPassword_Acs.Tag = "02520"
        '
        'txtPasswordRetype
        '
        resources.ApplyResources(Me.txtPasswordRetype, "txtPasswordRetype")
        Me.txtPasswordRetype.Name = "txtPasswordRetype"
        Me.ToolTip1.SetToolTip(Me.txtPasswordRetype, resources.GetString("txtPasswordRetype.ToolTip"))
        '
        'lblPasswordDescription
        '
        resources.ApplyResources(Me.lblPasswordDescription, "lblPasswordDescription")
        Me.lblPasswordDescription.Name = "lblPasswordDescription"
        Me.lblPasswordDescription.Tag = "02035"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.ToolTip1.SetToolTip(Me.txtPassword, resources.GetString("txtPassword.ToolTip"))
        '
        'lblPassword_Acs
        '
        resources.ApplyResources(Me.lblPassword_Acs, "lblPassword_Acs")
        Me.lblPassword_Acs.Name = "lblPassword_Acs"
        Me.lblPassword_Acs.Tag = "02522"
        '
        'lblTimeout_Acs
        '
        resources.ApplyResources(Me.lblTimeout_Acs, "lblTimeout_Acs")
        Me.lblTimeout_Acs.Name = "lblTimeout_Acs"
        Me.lblTimeout_Acs.Tag = "29157"
        '
        'cmbTimeOut
        '
        Me.cmbTimeOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbTimeOut, "cmbTimeOut")
        Me.cmbTimeOut.Name = "cmbTimeOut"
        Me.ToolTip1.SetToolTip(Me.cmbTimeOut, resources.GetString("cmbTimeOut.ToolTip"))
        '
        'rbtProtectOff_Acs
        '
        resources.ApplyResources(Me.rbtProtectOff_Acs, "rbtProtectOff_Acs")
        Me.rbtProtectOff_Acs.Name = "rbtProtectOff_Acs"
        Me.rbtProtectOff_Acs.Tag = "02603"
        Me.ToolTip1.SetToolTip(Me.rbtProtectOff_Acs, resources.GetString("rbtProtectOff_Acs.ToolTip"))
        '
        'rbtProtectOn_Acs
        '
        Me.rbtProtectOn_Acs.Checked = True
        resources.ApplyResources(Me.rbtProtectOn_Acs, "rbtProtectOn_Acs")
        Me.rbtProtectOn_Acs.Name = "rbtProtectOn_Acs"
        Me.rbtProtectOn_Acs.TabStop = True
        Me.rbtProtectOn_Acs.Tag = "02604"
        Me.ToolTip1.SetToolTip(Me.rbtProtectOn_Acs, resources.GetString("rbtProtectOn_Acs.ToolTip"))
        '
        'lblDescription
        '
        resources.ApplyResources(Me.lblDescription, "lblDescription")
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Tag = "02402"
        '
        'FInitialSetting
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnOK
        Me.ControlBox = False
        Me.Controls.Add(Me.lblDescription2)
        Me.Controls.Add(Me.pnlProtectSetting)
        Me.Controls.Add(Me.rbtProtectOff_Acs)
        Me.Controls.Add(Me.rbtProtectOn_Acs)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FInitialSetting"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlProtectSetting.ResumeLayout(False)
        Me.pnlProtectSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
    Friend WithEvents pnlProtectSetting As System.Windows.Forms.Panel
    Friend WithEvents lblConfirmPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtPasswordRetype As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordDescription As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword_Acs As System.Windows.Forms.Label
    Friend WithEvents lblTimeout_Acs As System.Windows.Forms.Label
    Friend WithEvents cmbTimeOut As System.Windows.Forms.ComboBox
    Friend WithEvents rbtProtectOff_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents rbtProtectOn_Acs As System.Windows.Forms.RadioButton
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
