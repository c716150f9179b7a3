Namespace UI.DeviceRegist.ImportFromPlugin
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ImportDeviceWizardPanel1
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
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportDeviceWizardPanel1))
            Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
            Me.OperationPanel = New System.Windows.Forms.Panel()
            Me.btnUnselect = New System.Windows.Forms.Button()
            Me.btnSelect = New System.Windows.Forms.Button()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.lblCount = New System.Windows.Forms.Label()
            Me.lblDeviceList = New System.Windows.Forms.Label()
            Me.DeviceDataGridView = New System.Windows.Forms.DataGridView()
            Me.OperationPanel.SuspendLayout()
            CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'OperationPanel
            '
            Me.OperationPanel.Controls.Add(Me.btnUnselect)
            Me.OperationPanel.Controls.Add(Me.btnSelect)
            resources.ApplyResources(Me.OperationPanel, "OperationPanel")
            Me.OperationPanel.Name = "OperationPanel"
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
            'DeviceDataGridView
            '
            Me.DeviceDataGridView.AllowUserToAddRows = False
            Me.DeviceDataGridView.AllowUserToDeleteRows = False
            Me.DeviceDataGridView.AllowUserToResizeRows = False
            resources.ApplyResources(Me.DeviceDataGridView, "DeviceDataGridView")
            Me.DeviceDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
            Me.DeviceDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.DeviceDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
            DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DeviceDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
            Me.DeviceDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.DeviceDataGridView.DefaultCellStyle = DataGridViewCellStyle5
            Me.DeviceDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
            Me.DeviceDataGridView.GridColor = System.Drawing.SystemColors.Window
            Me.DeviceDataGridView.Name = "DeviceDataGridView"
            Me.DeviceDataGridView.ReadOnly = True
            DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
            DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.DeviceDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
            Me.DeviceDataGridView.RowHeadersVisible = False
            DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Blue
            DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
            Me.DeviceDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle7
            Me.DeviceDataGridView.RowTemplate.Height = 21
            Me.DeviceDataGridView.RowTemplate.ReadOnly = True
            Me.DeviceDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.DeviceDataGridView.StandardTab = True
            '
            'ImportDeviceWizardPanel1
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            Me.Controls.Add(Me.lblCount)
            Me.Controls.Add(Me.DeviceDataGridView)
            Me.Controls.Add(Me.lblDeviceList)
            Me.Controls.Add(Me.OperationPanel)
            Me.Name = "ImportDeviceWizardPanel1"
            resources.ApplyResources(Me, "$this")
            Me.OperationPanel.ResumeLayout(False)
            CType(Me.DeviceDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub
        Friend WithEvents OperationPanel As System.Windows.Forms.Panel
        Friend WithEvents btnUnselect As System.Windows.Forms.Button
        Friend WithEvents btnSelect As System.Windows.Forms.Button
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents lblDeviceList As System.Windows.Forms.Label
        Friend WithEvents DeviceDataGridView As System.Windows.Forms.DataGridView
        Friend WithEvents lblCount As Label
    End Class
End Namespace
