Imports System.Xml
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace XmlProxy

    ''' <summary>
    ''' The beans of one bean define file, each with its typed properties and defaults:
    ''' &lt;beans&gt;&lt;bean name=".."&gt;&lt;property name=".." type=".." default=".."/&gt;..&lt;/bean&gt;&lt;/beans&gt;,
    ''' where a bean property names its bean with beanName and a list property its items with itemBeanName.
    ''' </summary>
    Public Class BeansProxy
        Friend ReadOnly Defines As New Dictionary(Of String, List(Of BeanProperty))

        ''' <summary>
        ''' A bean with the defaults of its define: unset strings "", bean properties a new bean of
        ''' their define, lists empty. A name without a define gives a bean without properties.
        ''' </summary>
        Friend Function CreateBean(ByVal beanName As String) As Bean
            Dim result As New Bean(beanName)
            Dim props As List(Of BeanProperty) = Nothing
            If Defines.TryGetValue(beanName, props) Then
                For Each d As BeanProperty In props
                    Dim value As Object = d.Value
                    If d.Type = "bean" Then
                        value = CreateBean(d.BeanName)
                    ElseIf d.Type = "list" Then
                        value = New List(Of Bean)
                    End If
                    result.AddProperty(New BeanProperty(d.Name, d.Type, d.BeanName, value))
                Next
            End If
            Return result
        End Function
    End Class

    Public Class ProxyLoader
        Public Shared Function CreateIntance(ByVal beansDefineFilePath As String) As BeansProxy
            Dim doc As New XmlDocument
            doc.Load(beansDefineFilePath)
            Dim proxy As New BeansProxy
            For Each beanNode As XmlElement In doc.DocumentElement.SelectNodes("bean")
                Dim props As New List(Of BeanProperty)
                For Each p As XmlElement In beanNode.SelectNodes("property")
                    Dim type As String = p.GetAttribute("type")
                    If type = "" Then type = "string"
                    Dim beanName As String = p.GetAttribute(If(type = "list", "itemBeanName", "beanName"))
                    props.Add(New BeanProperty(p.GetAttribute("name"), type, beanName, p.GetAttribute("default")))
                Next
                proxy.Defines(beanNode.GetAttribute("name")) = props
            Next
            Return proxy
        End Function
    End Class

    Public Class BeanFactory
        ''' <summary>A new bean with the defaults of its define, or Nothing if the proxy has no such bean.</summary>
        Public Shared Function CreateInstanceByBeanName(ByVal proxy As BeansProxy, ByVal beanName As String) As Bean
            If Not proxy.Defines.ContainsKey(beanName) Then
                Return Nothing
            End If
            Return proxy.CreateBean(beanName)
        End Function
    End Class

End Namespace
