Namespace ForDebug
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DebugWindow
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントをクリーンアップするために dispose をオーバーライドします。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainTab = New System.Windows.Forms.TabControl()
        Me.DebugPluginTabPage = New System.Windows.Forms.TabPage()
        Me.pluginDebugGrid = New System.Windows.Forms.DataGridView()
        Me.DebugViewPage = New System.Windows.Forms.TabPage()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.LockDataGrid = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.HistoryDataGrid = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImportHookTabPage = New System.Windows.Forms.TabPage()
        Me.ImportHookPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.MainTab.SuspendLayout()
        Me.DebugPluginTabPage.SuspendLayout()
        CType(Me.pluginDebugGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DebugViewPage.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.LockDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImportHookTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainTab
        '
        Me.MainTab.Controls.Add(Me.DebugPluginTabPage)
        Me.MainTab.Controls.Add(Me.DebugViewPage)
        Me.MainTab.Controls.Add(Me.ImportHookTabPage)
        Me.MainTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTab.Location = New System.Drawing.Point(0, 0)
        Me.MainTab.Name = "MainTab"
        Me.MainTab.SelectedIndex = 0
        Me.MainTab.ShowToolTips = True
        Me.MainTab.Size = New System.Drawing.Size(626, 377)
        Me.MainTab.TabIndex = 3
        '
        'DebugPluginTabPage
        '
        Me.DebugPluginTabPage.Controls.Add(Me.pluginDebugGrid)
        Me.DebugPluginTabPage.Location = New System.Drawing.Point(4, 21)
        Me.DebugPluginTabPage.Name = "DebugPluginTabPage"
        Me.DebugPluginTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DebugPluginTabPage.Size = New System.Drawing.Size(618, 352)
        Me.DebugPluginTabPage.TabIndex = 3
        Me.DebugPluginTabPage.Text = "load plugin for Debug"
        Me.DebugPluginTabPage.ToolTipText = "読込まれたプラグインを表示します。（デバッグ用）"
        Me.DebugPluginTabPage.UseVisualStyleBackColor = True
        '
        'pluginDebugGrid
        '
        Me.pluginDebugGrid.AllowUserToAddRows = False
        Me.pluginDebugGrid.AllowUserToDeleteRows = False
        Me.pluginDebugGrid.AllowUserToOrderColumns = True
        Me.pluginDebugGrid.AllowUserToResizeRows = False
        Me.pluginDebugGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.pluginDebugGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pluginDebugGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pluginDebugGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.pluginDebugGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.pluginDebugGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.pluginDebugGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pluginDebugGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.pluginDebugGrid.GridColor = System.Drawing.SystemColors.Window
        Me.pluginDebugGrid.Location = New System.Drawing.Point(3, 3)
        Me.pluginDebugGrid.MultiSelect = False
        Me.pluginDebugGrid.Name = "pluginDebugGrid"
        Me.pluginDebugGrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pluginDebugGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.pluginDebugGrid.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.pluginDebugGrid.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.pluginDebugGrid.RowTemplate.Height = 21
        Me.pluginDebugGrid.RowTemplate.ReadOnly = True
        Me.pluginDebugGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.pluginDebugGrid.Size = New System.Drawing.Size(612, 346)
        Me.pluginDebugGrid.StandardTab = True
        Me.pluginDebugGrid.TabIndex = 7
        '
        'DebugViewPage
        '
        Me.DebugViewPage.Controls.Add(Me.SplitContainer3)
        Me.DebugViewPage.Location = New System.Drawing.Point(4, 21)
        Me.DebugViewPage.Name = "DebugViewPage"
        Me.DebugViewPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DebugViewPage.Size = New System.Drawing.Size(618, 352)
        Me.DebugViewPage.TabIndex = 4
        Me.DebugViewPage.Text = "Debug Log"
        Me.DebugViewPage.UseVisualStyleBackColor = True
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.LockDataGrid)
        Me.SplitContainer3.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.HistoryDataGrid)
        Me.SplitContainer3.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer3.Size = New System.Drawing.Size(612, 346)
        Me.SplitContainer3.SplitterDistance = 165
        Me.SplitContainer3.TabIndex = 0
        '
        'LockDataGrid
        '
        Me.LockDataGrid.AllowUserToAddRows = False
        Me.LockDataGrid.AllowUserToDeleteRows = False
        Me.LockDataGrid.AllowUserToOrderColumns = True
        Me.LockDataGrid.AllowUserToResizeRows = False
        Me.LockDataGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.LockDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LockDataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LockDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.LockDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LockDataGrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.LockDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LockDataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.LockDataGrid.GridColor = System.Drawing.SystemColors.Window
        Me.LockDataGrid.Location = New System.Drawing.Point(0, 12)
        Me.LockDataGrid.MultiSelect = False
        Me.LockDataGrid.Name = "LockDataGrid"
        Me.LockDataGrid.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LockDataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.LockDataGrid.RowHeadersVisible = False
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        Me.LockDataGrid.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.LockDataGrid.RowTemplate.Height = 21
        Me.LockDataGrid.RowTemplate.ReadOnly = True
        Me.LockDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.LockDataGrid.Size = New System.Drawing.Size(608, 149)
        Me.LockDataGrid.StandardTab = True
        Me.LockDataGrid.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(608, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "装置ロックテーブル"
        '
        'HistoryDataGrid
        '
        Me.HistoryDataGrid.AllowUserToAddRows = False
        Me.HistoryDataGrid.AllowUserToDeleteRows = False
        Me.HistoryDataGrid.AllowUserToOrderColumns = True
        Me.HistoryDataGrid.AllowUserToResizeRows = False
        Me.HistoryDataGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.HistoryDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.HistoryDataGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HistoryDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.HistoryDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.HistoryDataGrid.DefaultCellStyle = DataGridViewCellStyle10
        Me.HistoryDataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryDataGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.HistoryDataGrid.GridColor = System.Drawing.SystemColors.Window
        Me.HistoryDataGrid.Location = New System.Drawing.Point(0, 12)
        Me.HistoryDataGrid.MultiSelect = False
        Me.HistoryDataGrid.Name = "HistoryDataGrid"
        Me.HistoryDataGrid.ReadOnly = True
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.HistoryDataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.HistoryDataGrid.RowHeadersVisible = False
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.White
        Me.HistoryDataGrid.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.HistoryDataGrid.RowTemplate.Height = 21
        Me.HistoryDataGrid.RowTemplate.ReadOnly = True
        Me.HistoryDataGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.HistoryDataGrid.Size = New System.Drawing.Size(608, 161)
        Me.HistoryDataGrid.StandardTab = True
        Me.HistoryDataGrid.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(608, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "装置アクセス履歴"
        '
        'ImportHookTabPage
        '
        Me.ImportHookTabPage.Controls.Add(Me.ImportHookPanel)
        Me.ImportHookTabPage.Location = New System.Drawing.Point(4, 21)
        Me.ImportHookTabPage.Name = "ImportHookTabPage"
        Me.ImportHookTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ImportHookTabPage.Size = New System.Drawing.Size(618, 352)
        Me.ImportHookTabPage.TabIndex = 5
        Me.ImportHookTabPage.Text = "Import Hook"
        Me.ImportHookTabPage.UseVisualStyleBackColor = True
        '
        'ImportHookPanel
        '
        Me.ImportHookPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ImportHookPanel.Location = New System.Drawing.Point(3, 3)
        Me.ImportHookPanel.Name = "ImportHookPanel"
        Me.ImportHookPanel.Size = New System.Drawing.Size(612, 346)
        Me.ImportHookPanel.TabIndex = 0
        '
        'DebugWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(626, 377)
        Me.Controls.Add(Me.MainTab)
        Me.Name = "DebugWindow"
        Me.Text = "DebugWindow"
        Me.MainTab.ResumeLayout(False)
        Me.DebugPluginTabPage.ResumeLayout(False)
        CType(Me.pluginDebugGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DebugViewPage.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.LockDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImportHookTabPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainTab As System.Windows.Forms.TabControl
    Friend WithEvents DebugPluginTabPage As System.Windows.Forms.TabPage
    Friend WithEvents pluginDebugGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DebugViewPage As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents LockDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents HistoryDataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImportHookTabPage As System.Windows.Forms.TabPage
    Friend WithEvents ImportHookPanel As System.Windows.Forms.FlowLayoutPanel
End Class
End Namespace
