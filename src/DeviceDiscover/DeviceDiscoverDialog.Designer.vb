Namespace DeviceDiscover
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeviceDiscoverDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DeviceDiscoverDialog))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.DeviceDataGridView = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnselectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblDeviceList = New System.Windows.Forms.Label()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbTimeout = New System.Windows.Forms.ComboBox()
        Me.lblTimeout = New System.Windows.Forms.Label()
        Me.btnUnselect = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnReflesh = New System.Windows.Forms.Button()
        Me.btnSearchSetting = New System.Windows.Forms.Button()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.btnOK)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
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
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblCount)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DeviceDataGridView)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDeviceList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDetail)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbTimeout)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblTimeout)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnUnselect)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSelect)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnReflesh)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnSearchSetting)
        '
        'lblCount
        '
        resources.ApplyResources(Me.lblCount, "lblCount")
        Me.lblCount.Name = "lblCount"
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
        Me.DeviceDataGridView.ContextMenuStrip = Me.ContextMenuStrip1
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectMenuItem, Me.UnselectMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'SelectMenuItem
        '
        Me.SelectMenuItem.Name = "SelectMenuItem"
        resources.ApplyResources(Me.SelectMenuItem, "SelectMenuItem")
        '
        'UnselectMenuItem
        '
        Me.UnselectMenuItem.Name = "UnselectMenuItem"
        resources.ApplyResources(Me.UnselectMenuItem, "UnselectMenuItem")
        '
        'lblDeviceList
        '
        resources.ApplyResources(Me.lblDeviceList, "lblDeviceList")
        Me.lblDeviceList.Name = "lblDeviceList"
        '
        'btnDetail
        '
        resources.ApplyResources(Me.btnDetail, "btnDetail")
        Me.btnDetail.Name = "btnDetail"
        Me.HelpProvider1.SetShowHelp(Me.btnDetail, CType(resources.GetObject("btnDetail.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.btnDetail, resources.GetString("btnDetail.ToolTip"))
        Me.btnDetail.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'cmbTimeout
        '
        Me.cmbTimeout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeout.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTimeout, "cmbTimeout")
        Me.cmbTimeout.Name = "cmbTimeout"
        Me.ToolTip1.SetToolTip(Me.cmbTimeout, resources.GetString("cmbTimeout.ToolTip"))
        '
        'lblTimeout
        '
        resources.ApplyResources(Me.lblTimeout, "lblTimeout")
        Me.lblTimeout.Name = "lblTimeout"
        '
        'btnUnselect
        '
        resources.ApplyResources(Me.btnUnselect, "btnUnselect")
        Me.btnUnselect.Name = "btnUnselect"
        Me.ToolTip1.SetToolTip(Me.btnUnselect, resources.GetString("btnUnselect.ToolTip"))
        Me.btnUnselect.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.Name = "btnSelect"
        Me.ToolTip1.SetToolTip(Me.btnSelect, resources.GetString("btnSelect.ToolTip"))
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnReflesh
        '
        resources.ApplyResources(Me.btnReflesh, "btnReflesh")
        Me.btnReflesh.Name = "btnReflesh"
        Me.ToolTip1.SetToolTip(Me.btnReflesh, resources.GetString("btnReflesh.ToolTip"))
        Me.btnReflesh.UseVisualStyleBackColor = True
        '
        'btnSearchSetting
        '
        resources.ApplyResources(Me.btnSearchSetting, "btnSearchSetting")
        Me.btnSearchSetting.Name = "btnSearchSetting"
        Me.ToolTip1.SetToolTip(Me.btnSearchSetting, resources.GetString("btnSearchSetting.ToolTip"))
        Me.btnSearchSetting.UseVisualStyleBackColor = True
        '
        'BackgroundWorker1
        '
        '
        'DeviceDiscoverDialog
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DeviceDiscoverDialog"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents DeviceDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblDeviceList As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbTimeout As System.Windows.Forms.ComboBox
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents btnUnselect As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnReflesh As System.Windows.Forms.Button
    Friend WithEvents btnSearchSetting As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnselectMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDetail As System.Windows.Forms.Button
End Class
End Namespace
