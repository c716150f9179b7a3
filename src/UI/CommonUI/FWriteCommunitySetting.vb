Imports System.Text.RegularExpressions

Namespace UI.CommonUI
Public Class FWriteCommunitySetting

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf FWriteCommunitySetting_Load
        AddHandler Me.btnOK.Click, AddressOf btnOK_Click
    End Sub

#Region "Property"
    ''' <summary>
    '''  Access community name
    ''' </summary>
    Public ReadOnly Property WriteCommunityName() As String
        Get
            Return Me.txtWriteCommunityName.Text
        End Get
    End Property
#End Region

#Region "Button Events"

    Private Sub FWriteCommunitySetting_Load(ByVal sender As Object, ByVal e As EventArgs)
        Utility.UIUtility.CCommonUI.InitFormCommonUi(Me, ToolTip1)
        setLabelResource(lblCommunitName_Acs)
    End Sub

    ''' <summary>
    '''  Closes with OK only for a non-empty name of ASCII letters, digits and symbols.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim message As String = Nothing
        If txtWriteCommunityName.Text.Length = 0 Then
            message = My.Resources.COMMON_INPUTERROR_REQUIRED
        ElseIf Not isMatchPattern(txtWriteCommunityName.Text) Then
            message = My.Resources.COMMON_INPUTERROR_NOTASCII
        End If
        If message IsNot Nothing Then
            Me.DialogResult = DialogResult.None
            txtWriteCommunityName.Focus()
            MessageBox.Show(message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    '''  Close the dialog, when click cancel button.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

#Region "Private Method"

    ''' <summary>
    '''  match the pattern
    ''' </summary>
    Private Function isMatchPattern(ByVal targetString As String) As Boolean
        Dim match As Match

        Dim matchPattern As String
        ' Allows letters, digits and ASCII symbols; spaces and non-ASCII characters are rejected.
        matchPattern = "[0-9a-zA-Z!""#$%&'()*+,\-./:;<=>?@\[\\\]^_`{|}~]*"

        ' Anchored so the whole string must match, and the * lets an empty string pass. "public"
        ' passes, "pub lic" fails.
        match = Regex.Match(targetString, "^" + matchPattern + "$")
        Return match.Success
    End Function

    ''' <summary>
    '''  If the lbl.Text is not end with ":", Add the end symbol.
    ''' </summary>
    Private Sub setLabelResource(ByVal lbl As Label)

        ' The check keeps repeated calls from stacking colons.
        If Not lbl.Text.EndsWith(":") Then
            lbl.Text &= ":"
        End If
    End Sub

#End Region
End Class
End Namespace
