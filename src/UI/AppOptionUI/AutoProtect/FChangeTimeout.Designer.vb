Namespace UI.AppOptionUI.AutoProtect
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FChangeTimeout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FChangeTimeout))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lnkHelp = New System.Windows.Forms.LinkLabel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmbTimeOut = New System.Windows.Forms.ComboBox
        Me.txtOldPassword = New System.Windows.Forms.TextBox
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.lblPassword = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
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
        'cmbTimeOut
        '
        Me.cmbTimeOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTimeOut.FormattingEnabled = True
        resources.ApplyResources(Me.cmbTimeOut, "cmbTimeOut")
        Me.cmbTimeOut.Name = "cmbTimeOut"
        Me.ToolTip1.SetToolTip(Me.cmbTimeOut, resources.GetString("cmbTimeOut.ToolTip"))
        '
        'txtOldPassword
        '
        resources.ApplyResources(Me.txtOldPassword, "txtOldPassword")
        Me.txtOldPassword.Name = "txtOldPassword"
        Me.ToolTip1.SetToolTip(Me.txtOldPassword, resources.GetString("txtOldPassword.ToolTip"))
        '
        'lblTimeout
        '
        resources.ApplyResources(Me.lblTimeout, "lblTimeout")
        Me.lblTimeout.Name = "lblTimeout"
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.Name = "lblPassword"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FChangeTimeout
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbTimeOut)
        Me.Controls.Add(Me.txtOldPassword)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FChangeTimeout"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmbTimeOut As System.Windows.Forms.ComboBox
    Friend WithEvents txtOldPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As ToolTip
    Public WithEvents HelpProvider1 As HelpProvider
End Class
End Namespace
