Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditDeviceForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditDeviceForm))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.trvCatetory = New System.Windows.Forms.TreeView()
        Me.lblSettingList = New System.Windows.Forms.Label()
        Me.pnlSetting = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        Me.btnCancel.UseVisualStyleBackColor = True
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
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.trvCatetory)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblSettingList)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlSetting)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel3)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'trvCatetory
        '
        resources.ApplyResources(Me.trvCatetory, "trvCatetory")
        Me.trvCatetory.FullRowSelect = True
        Me.trvCatetory.HideSelection = False
        Me.trvCatetory.Name = "trvCatetory"
        Me.HelpProvider1.SetShowHelp(Me.trvCatetory, CType(resources.GetObject("trvCatetory.ShowHelp"), Boolean))
        '
        'lblSettingList
        '
        resources.ApplyResources(Me.lblSettingList, "lblSettingList")
        Me.lblSettingList.Name = "lblSettingList"
        Me.HelpProvider1.SetShowHelp(Me.lblSettingList, CType(resources.GetObject("lblSettingList.ShowHelp"), Boolean))
        '
        'pnlSetting
        '
        resources.ApplyResources(Me.pnlSetting, "pnlSetting")
        Me.pnlSetting.Name = "pnlSetting"
        Me.HelpProvider1.SetShowHelp(Me.pnlSetting, CType(resources.GetObject("pnlSetting.ShowHelp"), Boolean))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        Me.HelpProvider1.SetShowHelp(Me.Panel3, CType(resources.GetObject("Panel3.ShowHelp"), Boolean))
        '
        'EditDeviceForm
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EditDeviceForm"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents trvCatetory As System.Windows.Forms.TreeView
    Friend WithEvents lblSettingList As System.Windows.Forms.Label
    Friend WithEvents pnlSetting As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
End Class
End Namespace
