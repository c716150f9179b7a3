Imports System.ComponentModel
Imports System.Windows.Forms
Imports nsoftware.IPWorksSSNMP

Namespace UI.NetworkSetup
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingDialogEx
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingDialogEx))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeHeaderLabel = New System.Windows.Forms.Label()
        Me.SettingTargetTree = New System.Windows.Forms.TreeView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnApplySetting = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.Snmpmgr1 = New nsoftware.IPWorksSSNMP.Snmpmgr(Me.components)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeHeaderLabel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.SettingTargetTree)
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel1, CType(resources.GetObject("SplitContainer1.Panel1.ShowHelp"), Boolean))
        '
        'SplitContainer1.Panel2
        '
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1.Panel2, CType(resources.GetObject("SplitContainer1.Panel2.ShowHelp"), Boolean))
        Me.HelpProvider1.SetShowHelp(Me.SplitContainer1, CType(resources.GetObject("SplitContainer1.ShowHelp"), Boolean))
        '
        'TreeHeaderLabel
        '
        resources.ApplyResources(Me.TreeHeaderLabel, "TreeHeaderLabel")
        Me.TreeHeaderLabel.Name = "TreeHeaderLabel"
        Me.HelpProvider1.SetShowHelp(Me.TreeHeaderLabel, CType(resources.GetObject("TreeHeaderLabel.ShowHelp"), Boolean))
        '
        'SettingTargetTree
        '
        resources.ApplyResources(Me.SettingTargetTree, "SettingTargetTree")
        Me.SettingTargetTree.HideSelection = False
        Me.SettingTargetTree.Name = "SettingTargetTree"
        Me.SettingTargetTree.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("SettingTargetTree.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("SettingTargetTree.Nodes1"), System.Windows.Forms.TreeNode)})
        Me.HelpProvider1.SetShowHelp(Me.SettingTargetTree, CType(resources.GetObject("SettingTargetTree.ShowHelp"), Boolean))
        '
        'btnApplySetting
        '
        resources.ApplyResources(Me.btnApplySetting, "btnApplySetting")
        Me.btnApplySetting.Name = "btnApplySetting"
        Me.ToolTip1.SetToolTip(Me.btnApplySetting, resources.GetString("btnApplySetting.ToolTip"))
        Me.btnApplySetting.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnApplySetting)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lnkHelp)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        Me.HelpProvider1.SetShowHelp(Me.Panel1, CType(resources.GetObject("Panel1.ShowHelp"), Boolean))
        '
        'lnkHelp
        '
        resources.ApplyResources(Me.lnkHelp, "lnkHelp")
        Me.lnkHelp.Name = "lnkHelp"
        Me.HelpProvider1.SetShowHelp(Me.lnkHelp, CType(resources.GetObject("lnkHelp.ShowHelp"), Boolean))
        Me.lnkHelp.TabStop = True
        '
        'Snmpmgr1
        '
        Me.Snmpmgr1.About = "IP*Works! S/SNMP V9 [Build 5638]"
        '
        'SettingDialogEx
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SettingDialogEx"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SettingTargetTree As System.Windows.Forms.TreeView
    Friend WithEvents TreeHeaderLabel As System.Windows.Forms.Label
    Friend WithEvents btnApplySetting As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Snmpmgr1 As Snmpmgr
End Class
End Namespace
