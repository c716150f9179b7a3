' Dialog for editing the name of a registration group. The caller sets RegistGroup, then Load
' shows its GroupName in the text box. OK checks the text and writes it back, and the caller reads
' RegistGroup to get the edited group. RegistGroup must be set before the form loads, because
' updateDisplay reads m_RegistGroup.
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility

Namespace UI.DeviceRegist.DeviceGroup
Public Class FEditGroup


    ''' <summary>
    ''' 登録するグループデータを保持
    ''' </summary>
    Dim m_RegistGroup As AppOption.RegistGroup.CRegistGroup

    ''' <summary>
    ''' 画面の表示を更新する
    ''' </summary>
    Private Sub updateDisplay()

        Me.txtRegistGroupName.Text = m_RegistGroup.GroupName


    End Sub

    ''' <summary>
    ''' データを更新する
    ''' </summary>
    Private Sub updateData()

        m_RegistGroup.GroupName = Me.txtRegistGroupName.Text

    End Sub

    ''' <summary>
    ''' 登録するグループデータをセット
    ''' </summary>
    Public Property RegistGroup() As AppOption.RegistGroup.CRegistGroup
        Get
            ' The getter is how the caller obtains the edited data after OK; both directions pass
            ' through Copy instead of handing the field over directly.
            Return Me.m_RegistGroup.Copy
        End Get
        Set(value As AppOption.RegistGroup.CRegistGroup)
            Me.m_RegistGroup = value.Copy
        End Set
    End Property

    Private Sub FEditGroup_Load(sender As Object, e As EventArgs) Handles Me.Load
        UIUtility.CCommonUI.InitFormCommonUi(Me, Me.ToolTip1)
        Dim arrLabel() As Control = {Me.lblGroupname}
        UIUtility.CCommonUI.InitLabel(arrLabel, New Control() {})

        'ラベル、画面項目の表示データを設定
        updateDisplay()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        ' Only an empty name is rejected; a name made of spaces passes.
        If Me.txtRegistGroupName.Text.Equals("") Then
            MessageBox.Show(My.Resources.COMMON_INPUTERROR_REQUIRED, _
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            'フォーカスを設定する
            Me.txtRegistGroupName.Focus()
            ' None keeps a modal dialog open so the user can correct the name.
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            Exit Sub
        End If

        ' データを更新
        updateData()

        ' OK closes the modal dialog; updateData has already run, so the getter now returns the
        ' new name.
        Me.DialogResult = DialogResult.OK

    End Sub

End Class

End Namespace
