Namespace UI.DeviceRegist.Import
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImportDeviceWizardPanel2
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
    'Windows フォーム デザイナを使用して変更できます。  コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportDeviceWizardPanel2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.btnReflesh = New System.Windows.Forms.Button()
        Me.DeviceDataGridView = New System.Windows.Forms.DataGridView()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblDeviceList = New System.Windows.Forms.Label()
        Me.OperationPanel = New System.Windows.Forms.Panel()
        Me.OnlineCheckBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OperationPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAbort
        '
        resources.ApplyResources(Me.btnAbort, "btnAbort")
        Me.btnAbort.Name = "btnAbort"
        Me.ToolTip1.SetToolTip(Me.btnAbort, resources.GetString("btnAbort.ToolTip"))
        Me.btnAbort.UseVisualStyleBackColor = True
        '
        'btnReflesh
        '
        resources.ApplyResources(Me.btnReflesh, "btnReflesh")
        Me.btnReflesh.Name = "btnReflesh"
        Me.ToolTip1.SetToolTip(Me.btnReflesh, resources.GetString("btnReflesh.ToolTip"))
        Me.btnReflesh.UseVisualStyleBackColor = True
        '
        'DeviceDataGridView
        '
        Me.DeviceDataGridView.AllowUserToAddRows = False
        Me.DeviceDataGridView.AllowUserToDeleteRows = False
        Me.DeviceDataGridView.AllowUserToResizeRows = False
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
        resources.ApplyResources(Me.DeviceDataGridView, "DeviceDataGridView")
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
        'lblDeviceList
        '
        resources.ApplyResources(Me.lblDeviceList, "lblDeviceList")
        Me.lblDeviceList.Name = "lblDeviceList"
        '
        'OperationPanel
        '
        Me.OperationPanel.Controls.Add(Me.btnAbort)
        Me.OperationPanel.Controls.Add(Me.btnReflesh)
        resources.ApplyResources(Me.OperationPanel, "OperationPanel")
        Me.OperationPanel.Name = "OperationPanel"
        '
        'OnlineCheckBackgroundWorker
        '
        Me.OnlineCheckBackgroundWorker.WorkerSupportsCancellation = True
        '
        'ImportDeviceWizardPanel2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblDeviceList)
        Me.Controls.Add(Me.DeviceDataGridView)
        Me.Controls.Add(Me.OperationPanel)
        Me.Name = "ImportDeviceWizardPanel2"
        resources.ApplyResources(Me, "$this")
        CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OperationPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DeviceDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents lblDeviceList As System.Windows.Forms.Label
    Friend WithEvents OperationPanel As System.Windows.Forms.Panel
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents btnReflesh As System.Windows.Forms.Button
    Friend WithEvents OnlineCheckBackgroundWorker As System.ComponentModel.BackgroundWorker

End Class
End Namespace
