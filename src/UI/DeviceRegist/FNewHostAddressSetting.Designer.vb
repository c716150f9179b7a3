Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FNewHostAddressSetting
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーに必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーに必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FNewHostAddressSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lblHostAddress = New System.Windows.Forms.Label()
        Me.txtHostAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxDetail = New System.Windows.Forms.GroupBox()
        Me.lblSnmpPortDescription = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtContextName = New System.Windows.Forms.TextBox()
        Me.txtDiscoveryUsername = New System.Windows.Forms.TextBox()
        Me.txtCommunity = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblContext = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblCommunity = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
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
        Me.btnOK.Name = "btnOK"
        Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'lblHostAddress
        '
        resources.ApplyResources(Me.lblHostAddress, "lblHostAddress")
        Me.lblHostAddress.Name = "lblHostAddress"
        '
        'txtHostAddress
        '
        resources.ApplyResources(Me.txtHostAddress, "txtHostAddress")
        Me.txtHostAddress.Name = "txtHostAddress"
        Me.ToolTip1.SetToolTip(Me.txtHostAddress, resources.GetString("txtHostAddress.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'GroupBoxDetail
        '
        Me.GroupBoxDetail.Controls.Add(Me.lblSnmpPortDescription)
        Me.GroupBoxDetail.Controls.Add(Me.txtPort)
        Me.GroupBoxDetail.Controls.Add(Me.txtContextName)
        Me.GroupBoxDetail.Controls.Add(Me.txtDiscoveryUsername)
        Me.GroupBoxDetail.Controls.Add(Me.txtCommunity)
        Me.GroupBoxDetail.Controls.Add(Me.Label8)
        Me.GroupBoxDetail.Controls.Add(Me.lblPort)
        Me.GroupBoxDetail.Controls.Add(Me.lblContext)
        Me.GroupBoxDetail.Controls.Add(Me.lblUser)
        Me.GroupBoxDetail.Controls.Add(Me.lblCommunity)
        resources.ApplyResources(Me.GroupBoxDetail, "GroupBoxDetail")
        Me.GroupBoxDetail.Name = "GroupBoxDetail"
        Me.GroupBoxDetail.TabStop = False
        '
        'lblSnmpPortDescription
        '
        resources.ApplyResources(Me.lblSnmpPortDescription, "lblSnmpPortDescription")
        Me.lblSnmpPortDescription.Name = "lblSnmpPortDescription"
        '
        'txtPort
        '
        resources.ApplyResources(Me.txtPort, "txtPort")
        Me.txtPort.Name = "txtPort"
        Me.ToolTip1.SetToolTip(Me.txtPort, resources.GetString("txtPort.ToolTip"))
        '
        'txtContextName
        '
        resources.ApplyResources(Me.txtContextName, "txtContextName")
        Me.txtContextName.Name = "txtContextName"
        Me.ToolTip1.SetToolTip(Me.txtContextName, resources.GetString("txtContextName.ToolTip"))
        '
        'txtDiscoveryUsername
        '
        resources.ApplyResources(Me.txtDiscoveryUsername, "txtDiscoveryUsername")
        Me.txtDiscoveryUsername.Name = "txtDiscoveryUsername"
        Me.ToolTip1.SetToolTip(Me.txtDiscoveryUsername, resources.GetString("txtDiscoveryUsername.ToolTip"))
        '
        'txtCommunity
        '
        resources.ApplyResources(Me.txtCommunity, "txtCommunity")
        Me.txtCommunity.Name = "txtCommunity"
        Me.ToolTip1.SetToolTip(Me.txtCommunity, resources.GetString("txtCommunity.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.Name = "lblPort"
        Me.HelpProvider1.SetShowHelp(Me.lblPort, CType(resources.GetObject("lblPort.ShowHelp"), Boolean))
        '
        'lblContext
        '
        resources.ApplyResources(Me.lblContext, "lblContext")
        Me.lblContext.Name = "lblContext"
        Me.HelpProvider1.SetShowHelp(Me.lblContext, CType(resources.GetObject("lblContext.ShowHelp"), Boolean))
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        Me.HelpProvider1.SetShowHelp(Me.lblUser, CType(resources.GetObject("lblUser.ShowHelp"), Boolean))
        '
        'lblCommunity
        '
        resources.ApplyResources(Me.lblCommunity, "lblCommunity")
        Me.lblCommunity.Name = "lblCommunity"
        Me.HelpProvider1.SetShowHelp(Me.lblCommunity, CType(resources.GetObject("lblCommunity.ShowHelp"), Boolean))
        '
        'FNewHostAddressSetting
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBoxDetail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHostAddress)
        Me.Controls.Add(Me.lblHostAddress)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FNewHostAddressSetting"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBoxDetail.ResumeLayout(False)
        Me.GroupBoxDetail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblHostAddress As System.Windows.Forms.Label
    Friend WithEvents txtHostAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBoxDetail As System.Windows.Forms.GroupBox
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtContextName As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscoveryUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunity As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblCommunity As System.Windows.Forms.Label
    Friend WithEvents lblSnmpPortDescription As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
End Namespace
