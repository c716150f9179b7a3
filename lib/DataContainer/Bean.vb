Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Text
Imports System.Xml

Namespace BeanDefine

    ''' <summary>
    ''' One property of a bean: its type (string, boolean, integer, datetime, bean or list), the bean
    ''' name of a bean property or of the items of a list property, and its value in that type.
    ''' </summary>
    Friend Class BeanProperty
        Public Name As String
        Public Type As String
        Public BeanName As String
        Public Value As Object

        Public Sub New(ByVal name As String, ByVal type As String, ByVal beanName As String, ByVal value As Object)
            Me.Name = name
            Me.Type = type
            Me.BeanName = beanName
            Me.Value = Bean.ConvertTo(value, type)
        End Sub
    End Class

    ''' <summary>
    ''' A named set of typed properties. Beans come from XmlProxy.BeanFactory (defaults of a bean
    ''' define), from BeanSerializer.BeanLoader or from Copy. A property the define does not list is
    ''' added on its first SetValue, typed by the value given.
    ''' </summary>
    Public Class Bean
        Private m_Name As String
        Private m_Table As New Dictionary(Of String, BeanProperty)
        Private m_List As New List(Of BeanProperty)

        Friend Sub New(ByVal name As String)
            m_Name = name
        End Sub

        Friend ReadOnly Property Name() As String
            Get
                Return m_Name
            End Get
        End Property

        Friend Function GetProperty(ByVal name As String) As BeanProperty
            Dim p As BeanProperty = Nothing
            m_Table.TryGetValue(name, p)
            Return p
        End Function

        Friend Sub AddProperty(ByVal p As BeanProperty)
            m_Table.Add(p.Name, p)
            m_List.Add(p)
        End Sub

        ''' <summary>
        ''' Stores the value converted to the property's type, e.g. "161" on an integer property
        ''' stores 161 and an Integer on a string property stores its text.
        ''' </summary>
        Public Sub SetValue(ByVal name As String, ByVal value As Object)
            Dim p As BeanProperty = GetProperty(name)
            If p IsNot Nothing Then
                p.Value = ConvertTo(value, p.Type)
                Return
            End If
            Dim type As String = "string"
            Dim nested As Bean = TryCast(value, Bean)
            If TypeOf value Is Boolean Then
                type = "boolean"
            ElseIf TypeOf value Is Integer Then
                type = "integer"
            ElseIf TypeOf value Is Date Then
                type = "datetime"
            ElseIf nested IsNot Nothing Then
                type = "bean"
            ElseIf TypeOf value Is List(Of Bean) Then
                type = "list"
                Dim items As List(Of Bean) = DirectCast(value, List(Of Bean))
                If items.Count > 0 Then nested = items(0)
            End If
            AddProperty(New BeanProperty(name, type, If(nested Is Nothing, "", nested.Name), value))
        End Sub

        ''' <summary>The stored value, or Nothing for a name the bean does not have.</summary>
        Public Function GetValue(ByVal name As String) As Object
            Dim p As BeanProperty = GetProperty(name)
            If p Is Nothing Then
                Return Nothing
            End If
            Return p.Value
        End Function

        Public Function GetValueAsString(ByVal name As String) As String
            Return ToText(GetValue(name))
        End Function

        Public Function GetValueAsBoolean(ByVal name As String) As Boolean
            Return ConvertTo(GetValue(name), "boolean")
        End Function

        Public Function GetValueAsInteger(ByVal name As String) As Integer
            Return ConvertTo(GetValue(name), "integer")
        End Function

        Public Function GetValueAsDateTime(ByVal name As String) As Date
            Return ConvertTo(GetValue(name), "datetime")
        End Function

        Public Function GetValueAsBean(ByVal name As String) As Bean
            Return TryCast(GetValue(name), Bean)
        End Function

        Public Function GetPropertyNames() As StringCollection
            Dim names As New StringCollection
            For Each p As BeanProperty In m_List
                names.Add(p.Name)
            Next
            Return names
        End Function

        ''' <summary>A deep copy: nested beans and the beans of lists are copied too.</summary>
        Public Function Copy() As Bean
            Dim result As New Bean(m_Name)
            For Each p As BeanProperty In m_List
                Dim value As Object = p.Value
                If TypeOf value Is Bean Then
                    value = DirectCast(value, Bean).Copy()
                ElseIf TypeOf value Is List(Of Bean) Then
                    value = DirectCast(value, List(Of Bean)).ConvertAll(Function(item) If(item Is Nothing, Nothing, item.Copy()))
                End If
                result.AddProperty(New BeanProperty(p.Name, p.Type, p.BeanName, value))
            Next
            Return result
        End Function

        ''' <summary>
        ''' The instance XML read by BeanLoader: &lt;bean name=".."&gt; with one &lt;property name=".."
        ''' type=".."&gt; per property holding its text, a nested &lt;bean&gt; (type bean) or
        ''' &lt;value&gt;&lt;bean&gt;..&lt;/bean&gt;&lt;/value&gt; items (type list).
        ''' </summary>
        Public Function GetXml() As String
            Dim sb As New StringBuilder
            Dim settings As New XmlWriterSettings
            settings.OmitXmlDeclaration = True
            settings.ConformanceLevel = ConformanceLevel.Fragment
            settings.NewLineHandling = NewLineHandling.Entitize
            Using writer As XmlWriter = XmlWriter.Create(sb, settings)
                WriteXml(writer)
            End Using
            Return sb.ToString()
        End Function

        Private Sub WriteXml(ByVal writer As XmlWriter)
            writer.WriteStartElement("bean")
            writer.WriteAttributeString("name", m_Name)
            For Each p As BeanProperty In m_List
                writer.WriteStartElement("property")
                writer.WriteAttributeString("name", p.Name)
                writer.WriteAttributeString("type", p.Type)
                If p.Type = "bean" Then
                    writer.WriteAttributeString("beanName", p.BeanName)
                    If p.Value IsNot Nothing Then DirectCast(p.Value, Bean).WriteXml(writer)
                ElseIf p.Type = "list" Then
                    writer.WriteAttributeString("itemBeanName", p.BeanName)
                    For Each item As Bean In DirectCast(p.Value, List(Of Bean))
                        writer.WriteStartElement("value")
                        item.WriteXml(writer)
                        writer.WriteEndElement()
                    Next
                Else
                    writer.WriteString(ToText(p.Value))
                End If
                writer.WriteEndElement()
            Next
            writer.WriteEndElement()
        End Sub

        ''' <summary>Text of a value; Nothing gives "", a date its invariant round-trip form.</summary>
        Friend Shared Function ToText(ByVal value As Object) As String
            If value Is Nothing Then
                Return ""
            End If
            If TypeOf value Is Date Then
                Return DirectCast(value, Date).ToString("o", CultureInfo.InvariantCulture)
            End If
            Return Convert.ToString(value, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A value converted to a property type. Text that does not parse gives 0, False or
        ''' Date.MinValue; a list property never holds Nothing.
        ''' </summary>
        Friend Shared Function ConvertTo(ByVal value As Object, ByVal type As String) As Object
            Select Case type
                Case "boolean"
                    If TypeOf value Is Boolean Then Return value
                    Dim b As Boolean
                    Boolean.TryParse(ToText(value).Trim(), b)
                    Return b
                Case "integer"
                    If TypeOf value Is Integer Then Return value
                    Dim i As Integer
                    Integer.TryParse(ToText(value).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, i)
                    Return i
                Case "datetime"
                    If TypeOf value Is Date Then Return value
                    Dim d As Date
                    Date.TryParse(ToText(value).Trim(), CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, d)
                    Return d
                Case "bean"
                    Return TryCast(value, Bean)
                Case "list"
                    Return If(TryCast(value, List(Of Bean)), New List(Of Bean))
                Case Else
                    Return ToText(value)
            End Select
        End Function

    End Class

End Namespace
