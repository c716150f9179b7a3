Namespace UI.DeviceRegist
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FEditInfoPanel2
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FEditInfoPanel2))
        Me.txtMacAddress = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIPv6Local = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtIPv6Global = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtIPv4 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSmbHostName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDnsHostName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GetAddressButton = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtMacAddress
        '
        resources.ApplyResources(Me.txtMacAddress, "txtMacAddress")
        Me.txtMacAddress.Name = "txtMacAddress"
        Me.txtMacAddress.ReadOnly = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = ""
        '
        'txtIPv6Local
        '
        resources.ApplyResources(Me.txtIPv6Local, "txtIPv6Local")
        Me.txtIPv6Local.Name = "txtIPv6Local"
        Me.txtIPv6Local.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.Label5.Tag = ""
        '
        'txtIPv6Global
        '
        resources.ApplyResources(Me.txtIPv6Global, "txtIPv6Global")
        Me.txtIPv6Global.Name = "txtIPv6Global"
        Me.txtIPv6Global.ReadOnly = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.Label4.Tag = ""
        '
        'txtIPv4
        '
        resources.ApplyResources(Me.txtIPv4, "txtIPv4")
        Me.txtIPv4.Name = "txtIPv4"
        Me.txtIPv4.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = ""
        '
        'txtSmbHostName
        '
        resources.ApplyResources(Me.txtSmbHostName, "txtSmbHostName")
        Me.txtSmbHostName.Name = "txtSmbHostName"
        Me.txtSmbHostName.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.Label2.Tag = ""
        '
        'txtDnsHostName
        '
        resources.ApplyResources(Me.txtDnsHostName, "txtDnsHostName")
        Me.txtDnsHostName.Name = "txtDnsHostName"
        Me.txtDnsHostName.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = ""
        '
        'GetAddressButton
        '
        resources.ApplyResources(Me.GetAddressButton, "GetAddressButton")
        Me.GetAddressButton.Name = "GetAddressButton"
        Me.ToolTip1.SetToolTip(Me.GetAddressButton, resources.GetString("GetAddressButton.ToolTip"))
        Me.GetAddressButton.UseVisualStyleBackColor = True
        '
        'FEditInfoPanel2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.GetAddressButton)
        Me.Controls.Add(Me.txtMacAddress)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtIPv6Local)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtIPv6Global)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtIPv4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtSmbHostName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDnsHostName)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FEditInfoPanel2"
        resources.ApplyResources(Me, "$this")
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMacAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtIPv6Local As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtIPv6Global As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtIPv4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSmbHostName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDnsHostName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GetAddressButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
End Namespace
