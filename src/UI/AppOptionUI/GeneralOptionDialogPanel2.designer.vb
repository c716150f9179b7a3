Namespace UI.AppOptionUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GeneralOptionDialogPanel2
    Inherits System.Windows.Forms.UserControl

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GeneralOptionDialogPanel2))
        Me.pnlProtectSetting = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.bnChangePassword = New System.Windows.Forms.Button()
        Me.btnChangeTimeout = New System.Windows.Forms.Button()
        Me.lblTimeOutValue_No = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkPasswordLock_Acs = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pnlProtectSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlProtectSetting
        '
        Me.pnlProtectSetting.Controls.Add(Me.Label2)
        Me.pnlProtectSetting.Controls.Add(Me.bnChangePassword)
        Me.pnlProtectSetting.Controls.Add(Me.btnChangeTimeout)
        Me.pnlProtectSetting.Controls.Add(Me.lblTimeOutValue_No)
        Me.pnlProtectSetting.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.pnlProtectSetting, "pnlProtectSetting")
        Me.pnlProtectSetting.Name = "pnlProtectSetting"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'bnChangePassword
        '
        resources.ApplyResources(Me.bnChangePassword, "bnChangePassword")
        Me.bnChangePassword.Name = "bnChangePassword"
        Me.ToolTip1.SetToolTip(Me.bnChangePassword, resources.GetString("bnChangePassword.ToolTip"))
        Me.bnChangePassword.UseVisualStyleBackColor = True
        '
        'btnChangeTimeout
        '
        resources.ApplyResources(Me.btnChangeTimeout, "btnChangeTimeout")
        Me.btnChangeTimeout.Name = "btnChangeTimeout"
        Me.ToolTip1.SetToolTip(Me.btnChangeTimeout, resources.GetString("btnChangeTimeout.ToolTip"))
        Me.btnChangeTimeout.UseVisualStyleBackColor = True
        '
        'lblTimeOutValue_No
        '
        Me.lblTimeOutValue_No.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblTimeOutValue_No, "lblTimeOutValue_No")
        Me.lblTimeOutValue_No.Name = "lblTimeOutValue_No"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chkPasswordLock_Acs
        '
        resources.ApplyResources(Me.chkPasswordLock_Acs, "chkPasswordLock_Acs")
        Me.chkPasswordLock_Acs.Name = "chkPasswordLock_Acs"
        Me.ToolTip1.SetToolTip(Me.chkPasswordLock_Acs, resources.GetString("chkPasswordLock_Acs.ToolTip"))
        Me.chkPasswordLock_Acs.UseVisualStyleBackColor = True
        '
        'GeneralOptionDialogPanel2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.pnlProtectSetting)
        Me.Controls.Add(Me.chkPasswordLock_Acs)
        Me.Name = "GeneralOptionDialogPanel2"
        resources.ApplyResources(Me, "$this")
        Me.pnlProtectSetting.ResumeLayout(False)
        Me.pnlProtectSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlProtectSetting As System.Windows.Forms.Panel
    Friend WithEvents btnChangeTimeout As System.Windows.Forms.Button
    Friend WithEvents lblTimeOutValue_No As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkPasswordLock_Acs As System.Windows.Forms.CheckBox
    Friend WithEvents bnChangePassword As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ToolTip
End Class
End Namespace
