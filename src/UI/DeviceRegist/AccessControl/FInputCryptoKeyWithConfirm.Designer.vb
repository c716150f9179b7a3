Namespace UI.DeviceRegist.AccessControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInputCryptoKeyWithConfirm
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPasssword_Acs As System.Windows.Forms.Label
    Friend WithEvents txtPasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents lblPasswordConfirm_Acs As System.Windows.Forms.Label
    Friend WithEvents lblCryptoKeyComment As System.Windows.Forms.Label
    Friend WithEvents lblEditPasswordConfirm_Acs As System.Windows.Forms.Label
    Friend WithEvents lblEditPasssword_Acs As System.Windows.Forms.Label
    Friend WithEvents lblEditCryptoKeyComment As System.Windows.Forms.Label
    Friend WithEvents txtEditPasswordConfirm As System.Windows.Forms.TextBox
    Friend WithEvents txtEditPassword As System.Windows.Forms.TextBox

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FInputCryptoKeyWithConfirm))
        Me.lblPasssword_Acs = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPasswordConfirm = New System.Windows.Forms.TextBox()
        Me.txtEditPasswordConfirm = New System.Windows.Forms.TextBox()
        Me.txtEditPassword = New System.Windows.Forms.TextBox()
        Me.lblPasswordConfirm_Acs = New System.Windows.Forms.Label()
        Me.lblCryptoKeyComment = New System.Windows.Forms.Label()
        Me.lblEditPasswordConfirm_Acs = New System.Windows.Forms.Label()
        Me.lblEditPasssword_Acs = New System.Windows.Forms.Label()
        Me.lblEditCryptoKeyComment = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblPasssword_Acs
        '
        resources.ApplyResources(Me.lblPasssword_Acs, "lblPasssword_Acs")
        Me.lblPasssword_Acs.Name = "lblPasssword_Acs"
        Me.lblPasssword_Acs.Tag = "29596"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.ToolTip1.SetToolTip(Me.txtPassword, resources.GetString("txtPassword.ToolTip"))
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Tag = "02274"
        Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Tag = "02124"
        Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lnkHelp, "lnkHelp")
        Me.lnkHelp.Name = "lnkHelp"
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        '
        'txtPasswordConfirm
        '
        resources.ApplyResources(Me.txtPasswordConfirm, "txtPasswordConfirm")
        Me.txtPasswordConfirm.Name = "txtPasswordConfirm"
        Me.ToolTip1.SetToolTip(Me.txtPasswordConfirm, resources.GetString("txtPasswordConfirm.ToolTip"))
        '
        'txtEditPasswordConfirm
        '
        resources.ApplyResources(Me.txtEditPasswordConfirm, "txtEditPasswordConfirm")
        Me.txtEditPasswordConfirm.Name = "txtEditPasswordConfirm"
        Me.ToolTip1.SetToolTip(Me.txtEditPasswordConfirm, resources.GetString("txtEditPasswordConfirm.ToolTip"))
        '
        'txtEditPassword
        '
        resources.ApplyResources(Me.txtEditPassword, "txtEditPassword")
        Me.txtEditPassword.Name = "txtEditPassword"
        Me.ToolTip1.SetToolTip(Me.txtEditPassword, resources.GetString("txtEditPassword.ToolTip"))
        '
        'lblPasswordConfirm_Acs
        '
        resources.ApplyResources(Me.lblPasswordConfirm_Acs, "lblPasswordConfirm_Acs")
        Me.lblPasswordConfirm_Acs.Name = "lblPasswordConfirm_Acs"
        Me.lblPasswordConfirm_Acs.Tag = "29596"
        '
        'lblCryptoKeyComment
        '
        resources.ApplyResources(Me.lblCryptoKeyComment, "lblCryptoKeyComment")
        Me.lblCryptoKeyComment.Name = "lblCryptoKeyComment"
        '
        'lblEditPasswordConfirm_Acs
        '
        resources.ApplyResources(Me.lblEditPasswordConfirm_Acs, "lblEditPasswordConfirm_Acs")
        Me.lblEditPasswordConfirm_Acs.Name = "lblEditPasswordConfirm_Acs"
        Me.lblEditPasswordConfirm_Acs.Tag = "29596"
        '
        'lblEditPasssword_Acs
        '
        resources.ApplyResources(Me.lblEditPasssword_Acs, "lblEditPasssword_Acs")
        Me.lblEditPasssword_Acs.Name = "lblEditPasssword_Acs"
        Me.lblEditPasssword_Acs.Tag = "29596"
        '
        'lblEditCryptoKeyComment
        '
        resources.ApplyResources(Me.lblEditCryptoKeyComment, "lblEditCryptoKeyComment")
        Me.lblEditCryptoKeyComment.Name = "lblEditCryptoKeyComment"
        '
        'FInputCryptoKeyWithConfirm
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblEditCryptoKeyComment)
        Me.Controls.Add(Me.txtEditPasswordConfirm)
        Me.Controls.Add(Me.lblEditPasswordConfirm_Acs)
        Me.Controls.Add(Me.txtEditPassword)
        Me.Controls.Add(Me.lblEditPasssword_Acs)
        Me.Controls.Add(Me.lblCryptoKeyComment)
        Me.Controls.Add(Me.txtPasswordConfirm)
        Me.Controls.Add(Me.lblPasswordConfirm_Acs)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPasssword_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FInputCryptoKeyWithConfirm"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Tag = "03095"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
