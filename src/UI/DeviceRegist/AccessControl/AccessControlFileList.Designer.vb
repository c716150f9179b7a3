Namespace UI.DeviceRegist.AccessControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccessControlFileList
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccessControlFileList))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnClose_Acs = New System.Windows.Forms.Button()
        Me.btnRemove_Acs = New System.Windows.Forms.Button()
        Me.imlButton = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEdit_AcsD = New System.Windows.Forms.Button()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuAppend_cmu = New System.Windows.Forms.MenuItem()
        Me.mnuEdit_cmu = New System.Windows.Forms.MenuItem()
        Me.mnuDelete_cmu = New System.Windows.Forms.MenuItem()
        Me.btnSaveAs_AcsD = New System.Windows.Forms.Button()
        Me.btnImport_AcsD = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnNew_AcsD = New System.Windows.Forms.Button()
        Me.lblTopDiscription_Acs = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.DeviceDataGridView = New System.Windows.Forms.DataGridView()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose_Acs
        '
        Me.btnClose_Acs.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnClose_Acs, "btnClose_Acs")
        Me.btnClose_Acs.Name = "btnClose_Acs"
        Me.ToolTip1.SetToolTip(Me.btnClose_Acs, resources.GetString("btnClose_Acs.ToolTip"))
        '
        'btnRemove_Acs
        '
        resources.ApplyResources(Me.btnRemove_Acs, "btnRemove_Acs")
        Me.btnRemove_Acs.Name = "btnRemove_Acs"
        Me.btnRemove_Acs.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnRemove_Acs, resources.GetString("btnRemove_Acs.ToolTip"))
        '
        'imlButton
        '
        Me.imlButton.ImageStream = CType(resources.GetObject("imlButton.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlButton.TransparentColor = System.Drawing.Color.Transparent
        Me.imlButton.Images.SetKeyName(0, "")
        Me.imlButton.Images.SetKeyName(1, "")
        Me.imlButton.Images.SetKeyName(2, "")
        '
        'btnEdit_AcsD
        '
        resources.ApplyResources(Me.btnEdit_AcsD, "btnEdit_AcsD")
        Me.btnEdit_AcsD.Name = "btnEdit_AcsD"
        Me.btnEdit_AcsD.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnEdit_AcsD, resources.GetString("btnEdit_AcsD.ToolTip"))
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAppend_cmu, Me.mnuEdit_cmu, Me.mnuDelete_cmu})
        '
        'mnuAppend_cmu
        '
        Me.mnuAppend_cmu.Index = 0
        resources.ApplyResources(Me.mnuAppend_cmu, "mnuAppend_cmu")
        '
        'mnuEdit_cmu
        '
        Me.mnuEdit_cmu.Index = 1
        resources.ApplyResources(Me.mnuEdit_cmu, "mnuEdit_cmu")
        '
        'mnuDelete_cmu
        '
        Me.mnuDelete_cmu.Index = 2
        resources.ApplyResources(Me.mnuDelete_cmu, "mnuDelete_cmu")
        '
        'btnSaveAs_AcsD
        '
        resources.ApplyResources(Me.btnSaveAs_AcsD, "btnSaveAs_AcsD")
        Me.btnSaveAs_AcsD.Name = "btnSaveAs_AcsD"
        Me.btnSaveAs_AcsD.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnSaveAs_AcsD, resources.GetString("btnSaveAs_AcsD.ToolTip"))
        '
        'btnImport_AcsD
        '
        resources.ApplyResources(Me.btnImport_AcsD, "btnImport_AcsD")
        Me.btnImport_AcsD.Name = "btnImport_AcsD"
        Me.btnImport_AcsD.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnImport_AcsD, resources.GetString("btnImport_AcsD.ToolTip"))
        '
        'btnNew_AcsD
        '
        resources.ApplyResources(Me.btnNew_AcsD, "btnNew_AcsD")
        Me.btnNew_AcsD.Name = "btnNew_AcsD"
        Me.btnNew_AcsD.Tag = ""
        Me.ToolTip1.SetToolTip(Me.btnNew_AcsD, resources.GetString("btnNew_AcsD.ToolTip"))
        '
        'lblTopDiscription_Acs
        '
        resources.ApplyResources(Me.lblTopDiscription_Acs, "lblTopDiscription_Acs")
        Me.lblTopDiscription_Acs.Name = "lblTopDiscription_Acs"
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lnkHelp)
        Me.Panel1.Controls.Add(Me.btnClose_Acs)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnSaveAs_AcsD)
        Me.Panel2.Controls.Add(Me.btnImport_AcsD)
        Me.Panel2.Controls.Add(Me.btnRemove_Acs)
        Me.Panel2.Controls.Add(Me.btnNew_AcsD)
        Me.Panel2.Controls.Add(Me.btnEdit_AcsD)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'DeviceDataGridView
        '
        Me.DeviceDataGridView.AllowUserToAddRows = False
        Me.DeviceDataGridView.AllowUserToDeleteRows = False
        Me.DeviceDataGridView.AllowUserToResizeRows = False
        resources.ApplyResources(Me.DeviceDataGridView, "DeviceDataGridView")
        Me.DeviceDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DeviceDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DeviceDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DeviceDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DeviceDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DeviceDataGridView.DefaultCellStyle = DataGridViewCellStyle2
        Me.DeviceDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DeviceDataGridView.GridColor = System.Drawing.SystemColors.Window
        Me.DeviceDataGridView.Name = "DeviceDataGridView"
        Me.DeviceDataGridView.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DeviceDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DeviceDataGridView.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.DeviceDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DeviceDataGridView.RowTemplate.Height = 21
        Me.DeviceDataGridView.RowTemplate.ReadOnly = True
        Me.DeviceDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DeviceDataGridView.StandardTab = True
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.Name = "lblCount"
        '
        'AccessControlFileList
        '
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnClose_Acs
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.DeviceDataGridView)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblTopDiscription_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccessControlFileList"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents btnClose_Acs As System.Windows.Forms.Button
    Friend WithEvents btnRemove_Acs As System.Windows.Forms.Button
    Friend WithEvents btnEdit_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnSaveAs_AcsD As System.Windows.Forms.Button
    Friend WithEvents btnImport_AcsD As System.Windows.Forms.Button
    Friend WithEvents lblTopDiscription_Acs As System.Windows.Forms.Label
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents imlButton As System.Windows.Forms.ImageList
    Public WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Public WithEvents mnuAppend_cmu As System.Windows.Forms.MenuItem
    Public WithEvents mnuEdit_cmu As System.Windows.Forms.MenuItem
    Public WithEvents mnuDelete_cmu As System.Windows.Forms.MenuItem

    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents DeviceDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents btnNew_AcsD As System.Windows.Forms.Button
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
