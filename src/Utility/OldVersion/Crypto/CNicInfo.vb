Namespace Utility.OldVersion.Crypto
''' <summary>
''' Pairs a network adapter's WMI Index with its MAC text, so KeyControl can order adapters by
''' Index.
''' </summary>
Public Class CNicInfo
    Public Index As Integer
    Public MacAddress As String

    Public Sub New(ByVal index As Integer, ByVal MacAddress As String)
        Me.Index = index
        Me.MacAddress = MacAddress
    End Sub

End Class
End Namespace
