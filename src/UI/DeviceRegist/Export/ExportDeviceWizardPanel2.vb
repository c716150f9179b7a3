' Second page of the export wizard, where the user enters the export file name and types a
' password twice. Filename and Password read and write the text boxes directly, so their values
' are whatever is currently typed. Validate reports a mismatch between the two password boxes with
' a message and returns focus to the first box. The device list properties are simply stored, and
' Reflesh does nothing on this page.
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DeviceManager.Utility.UIUtility

Namespace UI.DeviceRegist.Export

    Public Class ExportDeviceWizardPanel2
        Implements IWizardPanel

        ''' <summary>
        ''' The setters keep the caller's references rather than copies.
        ''' </summary>
        Private m_RegisteredDeviceList As List(Of Bean) = New List(Of Bean)
        Private m_SelectedDeviceKeyList As Specialized.StringCollection = New Specialized.StringCollection

        Private COUNT_LABEL As String = My.Resources.COMMON_COUNTLABEL_2

        Public Sub New()
            InitializeComponent()

        End Sub

#Region "Public property"

        Public Property RegisteredDeviceList As List(Of Bean) Implements IWizardPanel.RegisteredDeviceList
            Get
                Return Me.m_RegisteredDeviceList
            End Get
            Set(ByVal value As List(Of Bean))
                Me.m_RegisteredDeviceList = value
            End Set
        End Property

        Public Property SelectedDeviceKeyList As Specialized.StringCollection Implements IWizardPanel.SelectedDeviceKeyList
            Get
                Return Me.m_SelectedDeviceKeyList
            End Get
            Set(ByVal value As Specialized.StringCollection)
                Me.m_SelectedDeviceKeyList = value
            End Set
        End Property

        Public Property ImportedDeviceList As List(Of Bean) Implements IWizardPanel.ImportedDeviceList

#End Region

#Region "Public method"
        Public Sub Reflesh() Implements IWizardPanel.Reflesh

        End Sub
#End Region

#Region "private method"
#End Region

        Public Property Filename As String Implements IWizardPanel.Filename
            Get
                ' Backed by the text box, so there is no separate field and the value reflects
                ' current user input.
                Return txtFilename.Text
            End Get
            Set(ByVal value As String)
                txtFilename.Text = value
            End Set
        End Property

        Public Property Password As String Implements IWizardPanel.Password
            Get
                Return txtPassword.Text
            End Get
            Set(ByVal value As String)
                txtPassword.Text = value
                ' Both boxes receive the value, so a password set from code passes Validate
                ' without being retyped.
                txtPasswordConfirm.Text = value
            End Set
        End Property

        ''' <summary>
        ''' Returns validity of information.
        ''' </summary>
        ''' <returns>Valid : True / Invalid : False</returns>
        ''' <remarks></remarks>
        Public Function Validate() As Boolean Implements IWizardPanel.Validate
            ' String.Equals compares ordinally and is case-sensitive, so entries that differ only
            ' in letter case are rejected.
            If txtPassword.Text.Equals(txtPasswordConfirm.Text) = False Then
                MessageBox.Show(My.Resources.COMMON_INPUTERROR_PASSWORD_NOTSAME,
                                Application.ProductName,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Information)
                ' Focus returns to the first password box so the user can retype, and False is
                ' returned to the caller.
                txtPassword.Focus()
                Return False
            Else
                Return True
            End If
        End Function

        Private Sub ExportDeviceWizardPanel2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' 共通画面初期化
            CCommonUI.InitFormCommonUi(Me, ToolTip1)

            ' ラベル長初期化
            CCommonUI.InitLabel(
                      New Control() {lblPassword, lblPasswordConfirm} _
                      , Nothing
                      )

            ' 暗号キー説明
            Try
                ' The label's designer text is used as a format template filled with 32. If that
                ' text is not a valid format string, the exception is swallowed and the label
                ' keeps its original text.
                lblCryptoKeyComment.Text = String.Format(lblCryptoKeyComment.Text, 32)
            Catch ex As Exception

            End Try
        End Sub

    End Class
End Namespace
