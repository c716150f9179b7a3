Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEditInfoPanel5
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FEditInfoPanel5))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtContextName = New System.Windows.Forms.TextBox()
        Me.txtDiscoveryUsername = New System.Windows.Forms.TextBox()
        Me.txtCommunity = New System.Windows.Forms.TextBox()
        Me.lblSnmpPortDescription = New System.Windows.Forms.Label()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.lblContext = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblCommunity = New System.Windows.Forms.Label()
        Me.SuspendLayout()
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
        'lblSnmpPortDescription
        '
        resources.ApplyResources(Me.lblSnmpPortDescription, "lblSnmpPortDescription")
        Me.lblSnmpPortDescription.Name = "lblSnmpPortDescription"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.Name = "lblPort"
        '
        'lblContext
        '
        resources.ApplyResources(Me.lblContext, "lblContext")
        Me.lblContext.Name = "lblContext"
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.Name = "lblUser"
        '
        'lblCommunity
        '
        resources.ApplyResources(Me.lblCommunity, "lblCommunity")
        Me.lblCommunity.Name = "lblCommunity"
        '
        'FEditInfoPanel5
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblSnmpPortDescription)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.txtContextName)
        Me.Controls.Add(Me.txtDiscoveryUsername)
        Me.Controls.Add(Me.txtCommunity)
        Me.Controls.Add(Me.lblPort)
        Me.Controls.Add(Me.lblContext)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblCommunity)
        Me.Name = "FEditInfoPanel5"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblSnmpPortDescription As System.Windows.Forms.Label
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents txtContextName As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscoveryUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtCommunity As System.Windows.Forms.TextBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents lblContext As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblCommunity As System.Windows.Forms.Label
End Class
End Namespace
