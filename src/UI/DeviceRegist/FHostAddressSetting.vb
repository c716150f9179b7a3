' Dialog that collects an SNMP-style host setting (host address, community, user, context, port)
' and hands the entered text back to its caller through properties. On load it runs shared UI
' setup. The OK handler validates the fields in a fixed order, focusing the first bad one and
' showing a warning. It sets DialogResult to OK only when every check passes, so callers should
' read the properties, especially Port, only after an OK result.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.DeviceRegist
Public Class FHostAddressSetting

    ''' <summary>
    ''' The only writable property, so a caller can prefill the host address before showing the
    ''' dialog; the other values are read back from the text boxes.
    ''' </summary>
    Public Property HostAddress As String
        Set(value As String)
            Me.txtHostAddress.Text = value
        End Set
        Get
            Return Me.txtHostAddress.Text
        End Get
    End Property

    Public ReadOnly Property Community As String
        Get
            Return Me.txtCommunity.Text
        End Get
    End Property

    Public ReadOnly Property V3User As String
        Get
            Return Me.txtUserName.Text
        End Get
    End Property

    Public ReadOnly Property V3Context As String
        Get
            Return Me.txtContext.Text
        End Get
    End Property

    Public ReadOnly Property Port As Integer
        Get
            ' Converts the raw text on each read, so this relies on the OK handler's port check
            ' having passed first.
            Return Convert.ToInt32(Me.txtPortNumber.Text)
        End Get
    End Property

    ''' <summary>
    ''' Checks run top to bottom and stop at the first failure, so the user fixes one field at a
    ''' time. Whitespace-only host addresses count as missing because the text is trimmed before
    ''' comparing.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'ホストアドレス必須項目チェック
        If Me.txtHostAddress.Text Is Nothing OrElse "".Equals(Me.txtHostAddress.Text.Trim) Then
            Me.txtHostAddress.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        'コミュニティ名ASCIIチェック
        If Me.txtCommunity.Text IsNot Nothing AndAlso Not UIUtility.CCheckUtil.IsAscii(Me.txtCommunity.Text) Then
            Me.txtCommunity.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If Me.txtUserName.Text IsNot Nothing AndAlso Not UIUtility.CCheckUtil.IsAscii(Me.txtUserName.Text) Then
            Me.txtUserName.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        If Me.txtContext.Text IsNot Nothing AndAlso Not UIUtility.CCheckUtil.IsAscii(Me.txtContext.Text) Then
            Me.txtContext.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_NOTASCII, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        'ポート番号必須項目チェック,数値チェック,範囲チェック
        Dim check = UIUtility.CCheckUtil.IsPortNo(Me.txtPortNumber.Text)
        ' Code 1 gets the required-field message; codes 2 and 3 share the general input error. Any
        ' other value is treated as valid.
        If check = 1 Then
            Me.txtPortNumber.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        ElseIf check = 2 Then
            Me.txtPortNumber.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        ElseIf check = 3 Then
            Me.txtPortNumber.Focus()
            MessageBox.Show(My.Resources.COMMON_INPUTERROR, System.Windows.Forms.Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' With ShowDialog, setting DialogResult closes the form; every failure path returns first
        ' and leaves it open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FHostAddressSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        ' The second array holds the host address and port labels, which are the two fields the OK
        ' handler treats as required.
        UIUtility.CCommonUI.InitLabel(
      {
        Me.lblHostAddress,
        Me.lblCommunity,
        Me.lblUser,
        Me.lblContext,
        Me.lblPort
      },
      {
        Me.lblHostAddress,
        Me.lblPort
      }
  )
    End Sub

End Class
End Namespace
