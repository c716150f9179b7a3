' Models entries of the IPv4 routing table and a typed list of them. CRoute keeps every route
' attribute as a string, empty by default, with a field-by-field Copy and a typed Equals.
' CRouteCollection wraps CollectionBase with typed accessors, a shallow Copy and an
' order-sensitive Equals that calls CRoute.Equals for each position. Both classes carry XmlType
' attributes so they serialize under the Network namespace.
Namespace Utility.Routing
    ''' <summary>
    ''' 経路情報
    ''' </summary>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlType(Namespace:="Network")> Public Class CRoute
        ''' <summary>
        ''' Every property starts as an empty string rather than Nothing. Equals needs this, since
        ''' it calls String.Equals on each of this instance's values.
        ''' </summary>
        Public Property Caption As String = ""
        Public Property Description As String = ""
        Public Property Destination As String = ""
        Public Property Information As String = ""
        Public Property InstallDate As String = ""
        ''' <summary>
        ''' Numeric values such as the interface index and the metrics are kept as the text
        ''' Convert.ToString produced, and Equals compares them as text.
        ''' </summary>
        Public Property InterfaceIndex As String = ""
        Public Property Mask As String = ""
        Public Property Metric1 As String = ""
        Public Property Metric2 As String = ""
        Public Property Metric3 As String = ""
        Public Property Metric4 As String = ""
        Public Property Metric5 As String = ""
        Public Property Name As String = ""
        Public Property NextHop As String = ""
        Public Property Protocol As String = ""
        Public Property Status As String = ""
        Public Property TypeInfo As String = ""

        ''' <summary>
        ''' コンストラクタ 
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' 複製する
        ''' </summary>
        ''' <remarks></remarks>
        Public Function Copy() As CRoute
            ' Copies all seventeen properties onto a new instance. Strings are immutable, so the
            ' copy shares nothing that can change.
            Dim objInfo As New CRoute
            With objInfo
                .Caption = Me.Caption
                .Description = Me.Description
                .Destination = Me.Destination
                .Information = Me.Information
                .InstallDate = Me.InstallDate
                .InterfaceIndex = Me.InterfaceIndex
                .Mask = Me.Mask
                .Metric1 = Me.Metric1
                .Metric2 = Me.Metric2
                .Metric3 = Me.Metric3
                .Metric4 = Me.Metric4
                .Metric5 = Me.Metric5
                .Name = Me.Name
                .NextHop = Me.NextHop
                .Protocol = Me.Protocol
                .Status = Me.Status
                .TypeInfo = Me.TypeInfo
            End With
            Return objInfo
        End Function
        ''' <summary>
        ''' 等価性評価
        ''' </summary>
        ''' <param name="objInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Equals(ByVal objInfo As CRoute) As Boolean
            ' Compares each property ordinally and case-sensitively in declaration order and
            ' returns at the first mismatch; a Nothing argument throws NullReferenceException.
            ' Because it is a typed overload, the collection's IndexOf, Contains and Remove do not
            ' use it; they go through Object.Equals.
            With objInfo
                If Me.Caption.Equals(.Caption) = False Then Return False
                If Me.Description.Equals(.Description) = False Then Return False
                If Me.Destination.Equals(.Destination) = False Then Return False
                If Me.Information.Equals(.Information) = False Then Return False
                If Me.InstallDate.Equals(.InstallDate) = False Then Return False
                If Me.InterfaceIndex.Equals(.InterfaceIndex) = False Then Return False
                If Me.Mask.Equals(.Mask) = False Then Return False
                If Me.Metric1.Equals(.Metric1) = False Then Return False
                If Me.Metric2.Equals(.Metric2) = False Then Return False
                If Me.Metric3.Equals(.Metric3) = False Then Return False
                If Me.Metric4.Equals(.Metric4) = False Then Return False
                If Me.Metric5.Equals(.Metric5) = False Then Return False
                If Me.Name.Equals(.Name) = False Then Return False
                If Me.NextHop.Equals(.NextHop) = False Then Return False
                If Me.Protocol.Equals(.Protocol) = False Then Return False
                If Me.Status.Equals(.Status) = False Then Return False
                If Me.TypeInfo.Equals(.TypeInfo) = False Then Return False
            End With
            Return True
        End Function
    End Class


    ''' <summary>
    ''' 経路情報コレクション 
    ''' </summary>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlType(Namespace:="Network")> Public Class CRouteCollection
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' インデクサ 
        ''' </summary>
        ''' <param name="index"></param>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Default Public Property Item(ByVal index As Integer) As CRoute
            Get
                ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException from the
                ' underlying list.
                Return CType(List.Item(index), CRoute)
            End Get
            Set(ByVal value As CRoute)
                List.Item(index) = value
            End Set
        End Property
        Public Function Add(ByVal value As CRoute) As Integer
            ' Returns the position of the new item. CollectionBase rejects Nothing with
            ' ArgumentNullException, and XmlSerializer calls this method to refill the collection
            ' when deserializing.
            Return (List.Add(value))
        End Function
        Public Function IndexOf(ByVal value As CRoute) As Integer
            ' Matching uses Object.Equals, which CRoute does not override. Only the very same
            ' instance is found, not an equal copy, and -1 means absent.
            Return (List.IndexOf(value))
        End Function
        Public Sub Insert(ByVal index As Integer, ByVal value As CRoute)
            List.Insert(index, value)
        End Sub
        Public Sub Remove(ByVal value As CRoute)
            ' Only the same instance is removed. CollectionBase throws ArgumentException when that
            ' instance is not in the list.
            List.Remove(value)
        End Sub
        Public Function Contains(ByVal value As CRoute) As Boolean
            Return (List.Contains(value))
        End Function

        Public Function Copy() As CRouteCollection
            ' This is a shallow copy: the new collection holds the same CRoute objects, so editing
            ' an item through either collection shows in both. CRoute.Copy gives independent
            ' items.
            Dim objInfo As New CRouteCollection

            For index As Integer = 0 To Me.Count - 1
                objInfo.Add(Me.Item(index))
            Next

            Return objInfo
        End Function

        Public Function Equals(ByVal objInfo As CRouteCollection) As Boolean
            ' Nothing compares unequal instead of throwing.
            If objInfo Is Nothing Then Return False
            If objInfo.Count <> Me.Count Then Return False

            For index As Integer = 0 To Me.Count - 1
                ' The comparison is position by position, so the same routes in a different order
                ' give False. For example, two lists holding routes A, B and B, A fail at index 0.
                If objInfo(index).Equals(Me.Item(index)) = False Then
                    Return False
                End If
            Next

            Return True
        End Function
    End Class

End Namespace
