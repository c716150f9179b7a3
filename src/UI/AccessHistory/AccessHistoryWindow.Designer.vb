Namespace UI.AccessHistory
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccessHistoryWindow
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccessHistoryWindow))
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.grpRangeSetting = New System.Windows.Forms.GroupBox()
		Me.btnUpdate = New System.Windows.Forms.Button()
		Me.endDateTime = New System.Windows.Forms.DateTimePicker()
		Me.lblEnd = New System.Windows.Forms.Label()
		Me.lblStart = New System.Windows.Forms.Label()
		Me.startDateTime = New System.Windows.Forms.DateTimePicker()
		Me.grpSelectOperation = New System.Windows.Forms.GroupBox()
		Me.rdoSetRange = New System.Windows.Forms.RadioButton()
		Me.rdoLatest = New System.Windows.Forms.RadioButton()
		Me.HistoryDataGridView = New System.Windows.Forms.DataGridView()
		Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
		Me.Panel1.SuspendLayout()
		Me.grpRangeSetting.SuspendLayout()
		Me.grpSelectOperation.SuspendLayout()
		CType(Me.HistoryDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.Controls.Add(Me.grpRangeSetting)
		Me.Panel1.Controls.Add(Me.grpSelectOperation)
		resources.ApplyResources(Me.Panel1, "Panel1")
		Me.Panel1.Name = "Panel1"
		'
		'grpRangeSetting
		'
		resources.ApplyResources(Me.grpRangeSetting, "grpRangeSetting")
		Me.grpRangeSetting.Controls.Add(Me.btnUpdate)
		Me.grpRangeSetting.Controls.Add(Me.endDateTime)
		Me.grpRangeSetting.Controls.Add(Me.lblEnd)
		Me.grpRangeSetting.Controls.Add(Me.lblStart)
		Me.grpRangeSetting.Controls.Add(Me.startDateTime)
		Me.grpRangeSetting.Name = "grpRangeSetting"
		Me.grpRangeSetting.TabStop = False
		'
		'btnUpdate
		'
		resources.ApplyResources(Me.btnUpdate, "btnUpdate")
		Me.btnUpdate.Name = "btnUpdate"
		Me.btnUpdate.UseVisualStyleBackColor = True
		'
		'endDateTime
		'
		resources.ApplyResources(Me.endDateTime, "endDateTime")
		Me.endDateTime.Name = "endDateTime"
		'
		'lblEnd
		'
		resources.ApplyResources(Me.lblEnd, "lblEnd")
		Me.lblEnd.Name = "lblEnd"
		'
		'lblStart
		'
		resources.ApplyResources(Me.lblStart, "lblStart")
		Me.lblStart.Name = "lblStart"
		'
		'startDateTime
		'
		resources.ApplyResources(Me.startDateTime, "startDateTime")
		Me.startDateTime.Name = "startDateTime"
		'
		'grpSelectOperation
		'
		resources.ApplyResources(Me.grpSelectOperation, "grpSelectOperation")
		Me.grpSelectOperation.Controls.Add(Me.rdoSetRange)
		Me.grpSelectOperation.Controls.Add(Me.rdoLatest)
		Me.grpSelectOperation.Name = "grpSelectOperation"
		Me.grpSelectOperation.TabStop = False
		'
		'rdoSetRange
		'
		resources.ApplyResources(Me.rdoSetRange, "rdoSetRange")
		Me.rdoSetRange.Name = "rdoSetRange"
		Me.rdoSetRange.UseVisualStyleBackColor = True
		'
		'rdoLatest
		'
		resources.ApplyResources(Me.rdoLatest, "rdoLatest")
		Me.rdoLatest.Checked = True
		Me.rdoLatest.Name = "rdoLatest"
		Me.rdoLatest.TabStop = True
		Me.rdoLatest.UseVisualStyleBackColor = True
		'
		'HistoryDataGridView
		'
		Me.HistoryDataGridView.AllowUserToAddRows = False
		Me.HistoryDataGridView.AllowUserToDeleteRows = False
		Me.HistoryDataGridView.AllowUserToResizeRows = False
		Me.HistoryDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
		Me.HistoryDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.HistoryDataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
		DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.HistoryDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
		Me.HistoryDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.HistoryDataGridView.DefaultCellStyle = DataGridViewCellStyle2
		resources.ApplyResources(Me.HistoryDataGridView, "HistoryDataGridView")
		Me.HistoryDataGridView.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
		Me.HistoryDataGridView.GridColor = System.Drawing.SystemColors.Window
		Me.HistoryDataGridView.MultiSelect = False
		Me.HistoryDataGridView.Name = "HistoryDataGridView"
		Me.HistoryDataGridView.ReadOnly = True
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.HistoryDataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
		Me.HistoryDataGridView.RowHeadersVisible = False
		DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Blue
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
		Me.HistoryDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
		Me.HistoryDataGridView.RowTemplate.Height = 21
		Me.HistoryDataGridView.RowTemplate.ReadOnly = True
		Me.HistoryDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.HistoryDataGridView.StandardTab = True
		'
		'ImageList2
		'
		Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
		Me.ImageList2.Images.SetKeyName(0, "status_enable.ico")
		Me.ImageList2.Images.SetKeyName(1, "status_warning.ico")
		Me.ImageList2.Images.SetKeyName(2, "status_running.ico")
		'
		'AccessHistoryWindow
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.HistoryDataGridView)
		Me.Controls.Add(Me.Panel1)
		Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
		Me.Name = "AccessHistoryWindow"
		Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
		Me.Panel1.ResumeLayout(False)
		Me.grpRangeSetting.ResumeLayout(False)
		Me.grpSelectOperation.ResumeLayout(False)
		Me.grpSelectOperation.PerformLayout()
		CType(Me.HistoryDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents grpRangeSetting As System.Windows.Forms.GroupBox
	Friend WithEvents btnUpdate As System.Windows.Forms.Button
	Friend WithEvents endDateTime As System.Windows.Forms.DateTimePicker
	Friend WithEvents lblEnd As System.Windows.Forms.Label
	Friend WithEvents lblStart As System.Windows.Forms.Label
	Friend WithEvents startDateTime As System.Windows.Forms.DateTimePicker
	Friend WithEvents grpSelectOperation As System.Windows.Forms.GroupBox
	Friend WithEvents rdoSetRange As System.Windows.Forms.RadioButton
	Friend WithEvents rdoLatest As System.Windows.Forms.RadioButton
	Friend WithEvents HistoryDataGridView As System.Windows.Forms.DataGridView
	Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
End Namespace
