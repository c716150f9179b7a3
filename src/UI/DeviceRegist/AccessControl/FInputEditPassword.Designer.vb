Namespace UI.DeviceRegist.AccessControl
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FInputEditPassword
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

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Private WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lnkHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblPassword_Acs As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FInputEditPassword))
        Me.lblPassword_Acs = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lnkHelp = New System.Windows.Forms.LinkLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblPassword_Acs
        '
        resources.ApplyResources(Me.lblPassword_Acs, "lblPassword_Acs")
        Me.lblPassword_Acs.Name = "lblPassword_Acs"
        Me.HelpProvider1.SetShowHelp(Me.lblPassword_Acs, CType(resources.GetObject("lblPassword_Acs.ShowHelp"), Boolean))
        Me.lblPassword_Acs.Tag = "29596"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.HelpProvider1.SetShowHelp(Me.txtPassword, CType(resources.GetObject("txtPassword.ShowHelp"), Boolean))
        Me.ToolTip1.SetToolTip(Me.txtPassword, resources.GetString("txtPassword.ToolTip"))
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.HelpProvider1.SetShowHelp(Me.btnOK, CType(resources.GetObject("btnOK.ShowHelp"), Boolean))
        Me.btnOK.Tag = "02274"
        Me.ToolTip1.SetToolTip(Me.btnOK, resources.GetString("btnOK.ToolTip"))
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.HelpProvider1.SetShowHelp(Me.btnCancel, CType(resources.GetObject("btnCancel.ShowHelp"), Boolean))
        Me.btnCancel.Tag = "02124"
        Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.Name = "lblPassword"
        Me.HelpProvider1.SetShowHelp(Me.lblPassword, CType(resources.GetObject("lblPassword.ShowHelp"), Boolean))
        Me.lblPassword.Tag = ""
        '
        'lnkHelp
        '
        Me.lnkHelp.BackColor = System.Drawing.Color.Transparent
        Me.lnkHelp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.lnkHelp, "lnkHelp")
        Me.lnkHelp.Name = "lnkHelp"
        Me.HelpProvider1.SetShowHelp(Me.lnkHelp, CType(resources.GetObject("lnkHelp.ShowHelp"), Boolean))
        Me.lnkHelp.TabStop = True
        Me.lnkHelp.Tag = "02611"
        '
        'FInputEditPassword
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.lnkHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword_Acs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, resources.GetString("$this.HelpKeyword"))
        Me.HelpProvider1.SetHelpNavigator(Me, CType(resources.GetObject("$this.HelpNavigator"), System.Windows.Forms.HelpNavigator))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FInputEditPassword"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Tag = "03095"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
