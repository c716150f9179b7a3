Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine

Namespace AppUtility
''' <summary>
''' The locks plugin jobs hold on devices while they edit them: device Key to a Hashtable of
''' lock beans by JobID.
''' </summary>
Public Class CDeviceLockManager
    ''' <summary>
    ''' Read once here and passed to the lock-info initializer each time GetLockObject builds a
    ''' fresh lock bean.
    ''' </summary>
    Private m_SystemFolder As String
    ''' <summary>
    ''' Device Key to an inner Hashtable of JobID to lock bean; UnlockDevice drops an inner table
    ''' once it is empty, so CanEdit can treat a missing entry as an unlocked device.
    ''' </summary>
    Private m_LockDeviceTable As New Hashtable

    Public Sub New(ByVal appContext As Bean)
        m_SystemFolder = appContext.GetValueAsString("AppSystemFolder")
    End Sub

    Public Function GetLockObject() As Bean
        Return AppInit.LockInfoInitializer.CreateLockInfoBean(m_SystemFolder)
    End Function

    Public Function LockDevice(ByVal lockObject As Bean) As Boolean
        Dim key As String = lockObject.GetValueAsString("Key")
        If Not m_LockDeviceTable.ContainsKey(key) Then
            m_LockDeviceTable(key) = New Hashtable
        End If
        ' A second lock by the same job on the same device replaces the first rather than adding
        ' one, and the call returns True in every case.
        CType(m_LockDeviceTable(key), Hashtable)(lockObject.GetValueAsString("JobID")) = lockObject
        Return True
    End Function

    Public Function UnlockDevice(ByVal lockObject As Bean) As Boolean
        Dim key As String = lockObject.GetValueAsString("Key")
        Dim jobID As String = lockObject.GetValueAsString("JobID")
        Dim locks As Hashtable = CType(m_LockDeviceTable(key), Hashtable)
        ' The Hashtable indexer gives Nothing for a missing key, so an unknown device or a job
        ' holding no lock on it returns False and changes nothing.
        If locks Is Nothing OrElse Not locks.ContainsKey(jobID) Then
            Return False
        End If
        locks.Remove(jobID)
        If locks.Count = 0 Then
            m_LockDeviceTable.Remove(key)
        End If
        Return True
    End Function

    ''' <summary>
    ''' False while a job other than jobID holds a lock on the device.
    ''' </summary>
    Public Function CanEdit(ByVal jobID As String, ByVal key As String) As Boolean
        Dim locks As Hashtable = CType(m_LockDeviceTable(key), Hashtable)
        If locks Is Nothing Then
            Return True
        End If
        ' Locks held only by jobID itself, or no locks, allow editing; for example, locks by "A"
        ' and "B" checked for "A" meet "B" and give False.
        For Each lockJobID As String In locks.Keys
            If Not lockJobID.Equals(jobID) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the live table itself, so changes made through it skip the empty-table cleanup in
    ''' UnlockDevice.
    ''' </summary>
    Public ReadOnly Property LockDeviceTable() As Hashtable
        Get
            Return m_LockDeviceTable
        End Get
    End Property
End Class
End Namespace
