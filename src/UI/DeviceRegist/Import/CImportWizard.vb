' Holds per-row state for a device import grid and decides whether one device duplicates another.
' CRowStatus pairs a device bean with a selection flag, a flag for clashing with a registered
' device, and a load-result flag. CUtility.IsDuplicate walks a list and, for each bean, compares
' MacAddress, HostAddress and IPv4 in that order, so one matching field is enough. A field that is
' Nothing or empty on either side never counts as a match.
Imports DRADEVIO.bt.psda.Core.DataContainer

Namespace UI.DeviceRegist.Import
#Region " containers. "

    ''' <summary>
    ''' This object define row info for only data grid.
    ''' </summary>
    ''' <remarks> </remarks>
    Public Class CRowStatus
        Private m_IsSelected As Boolean         'importing target.
        Private m_IsRegistered As Boolean       'duplicated with registered.
        Private m_Device As BeanDefine.Bean     'object mapping.

        ''' <summary>
        ''' Left out of the constructor, so each row starts with False until LoadResult is set.
        ''' </summary>
        Private m_LoadResult As Boolean

        ''' <summary>
        ''' Sets the selection flag, the registered flag and the device; LoadResult keeps its
        ''' default.
        ''' </summary>
        Public Sub New(ByVal _isSelected As Boolean, ByVal _IsRegistered As Boolean, ByVal _device As BeanDefine.Bean)
            Me.m_IsSelected = _isSelected
            Me.m_IsRegistered = _IsRegistered
            Me.m_Device = _device
        End Sub

#Region " Property. "
        Public Property IsSelected() As Boolean
            Get
                Return Me.m_IsSelected
            End Get
            Set(ByVal value As Boolean)
                Me.m_IsSelected = value
            End Set
        End Property

        Public Property IsRegistered() As Boolean
            Get
                Return Me.m_IsRegistered
            End Get
            Set(ByVal value As Boolean)
                Me.m_IsRegistered = value
            End Set
        End Property

        Public Property Device() As BeanDefine.Bean
            Get
                Return Me.m_Device
            End Get
            Set(ByVal value As BeanDefine.Bean)
                Me.m_Device = value
            End Set
        End Property

        Public Property LoadResult() As Boolean
            Get
                Return Me.m_LoadResult
            End Get
            Set(ByVal value As Boolean)
                Me.m_LoadResult = value
            End Set
        End Property

#End Region

    End Class
#End Region

#Region " Wizard utilities. "

    ''' <summary>
    ''' Shared helpers for the import wizard with no instance state; the public overloads build on
    ''' the private field-level comparison.
    ''' </summary>
    Public Class CUtility

        ''' <summary> 指定されたDeviceが既存のList内に存在するかを検索 </summary>
        ''' <param name="target">検索対象となるDevice</param>
        ''' <param name="sourceList">検索対象となるListオブジェクト</param>
        ''' <returns>True=存在する場合　FALSE=存在しない場合</returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function IsDuplicate(ByVal target As BeanDefine.Bean, ByVal sourceList As List(Of BeanDefine.Bean)) As Boolean
            ' Returns at the first duplicate bean; an empty list returns False.
            For Each bean As BeanDefine.Bean In sourceList
                If IsDuplicate(target, bean) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' 2つのデバイスオブジェクトが一致するか比較する。ItemName項目の値を比較する。
        ''' </summary>
        ''' <param name="source">比較対象</param>
        ''' <param name="dest">比較対象</param>
        ''' <returns>値が一致と判断された場合True。
        ''' そのほかの場合、またはItemNameで指定された項目が不正な場合はFalse。</returns>
        ''' <remarks></remarks>
        Public Overloads Shared Function IsDuplicate(ByVal source As BeanDefine.Bean, ByVal dest As BeanDefine.Bean) As Boolean
            ' Checked in order with early return; for example, two devices with different
            ' MacAddress values but the same IPv4 return True at the third check.
            If IsDuplicate(source, dest, "MacAddress") Then
                Return True
            End If

            If IsDuplicate(source, dest, "HostAddress") Then
                Return True
            End If

            If IsDuplicate(source, dest, "IPv4") Then
                Return True
            End If

            Return False
        End Function

        ''' <summary>
        ''' 2つのデバイスオブジェクトが一致するか比較する。ItemName項目の値を比較する。
        ''' </summary>
        ''' <param name="source">比較対象</param>
        ''' <param name="dest">比較対象</param>
        ''' <param name="itemName">比較対象</param>
        ''' <returns>値が一致と判断された場合True。
        ''' そのほかの場合、またはItemNameで指定された項目が不正な場合はFalse。</returns>
        ''' <remarks></remarks>
        Private Overloads Shared Function IsDuplicate(ByVal source As BeanDefine.Bean, ByVal dest As BeanDefine.Bean, ByVal itemName As String) As Boolean
            Dim s As String = source.GetValueAsString(itemName)
            Dim d As String = dest.GetValueAsString(itemName)

            ' Both guards keep two devices that both lack a value, such as two empty HostAddress
            ' fields, from being reported as duplicates.
            If s Is Nothing OrElse String.Empty.Equals(s) Then Return False
            If d Is Nothing OrElse String.Empty.Equals(d) Then Return False

            ' String.Equals compares ordinally and case-sensitively, so values differing only in
            ' letter case, like "ab" and "AB", do not match.
            If s.Equals(d) Then
                Return True
            End If

            Return False
        End Function



    End Class
#End Region

End Namespace
