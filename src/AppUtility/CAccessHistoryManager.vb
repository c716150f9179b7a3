' Keeps a log of jobs: a job reported as started sits in a table of running entries keyed by its
' JobID, and when it ends it moves to a list of finished entries. At construction the finished
' list is loaded from an AES-encrypted file in the document folder. If that file is missing, the
' list is first read from a seed XML file in the system folder. Queries merge finished entries
' with running ones, either capped by count or filtered by start day. Disposing writes the merged
' history, running entries included, back to the encrypted file, so changes reach the file through
' Dispose.
Imports System
Imports System.IO
Imports System.Data
Imports System.Runtime.InteropServices
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanDefine
Imports DRADEVIO.bt.psda.Core.DataContainer.XmlProxy
Imports DRADEVIO.bt.psda.Core.DataContainer.BeanSerializer
Imports DRADEVIO.bt.psda.Core.DataContainer.StringUtility

Namespace AppUtility
Public Class CAccessHistoryManager
    Implements IDisposable

    ''' <summary>
    ''' Finished entries in the order they were appended; after construction it holds the list read
    ''' from the history bean.
    ''' </summary>
    Private m_AccessInfoList As New List(Of Bean)
    Private m_AccessInfoBean As Bean

    Private m_AccessInfoListBean As Bean
    Private m_AccessInfoListFileName As String

    Private m_SystemFolder As String
    Private m_DocumentFolder As String

    ''' <summary>
    ''' Entries that have started but not yet ended, keyed by JobID; a second start with the same
    ''' JobID replaces the earlier entry.
    ''' </summary>
    Private m_AccessInfoHashTable As New Hashtable

    Public ReadOnly Property AccessInfoBean() As Bean
        Get
            ' Returns a copy of the template bean, so callers can fill it in for OnAccess without
            ' altering the template.
            Return m_AccessInfoBean.Copy()
        End Get
    End Property

    Public ReadOnly Property AccessHistoryList() As List(Of Bean)
        Get
            Return m_AccessInfoListBean.GetValue("AccessHistoryList")
        End Get
    End Property

    ''' <summary>
    ''' The start and end calls must carry the same JobID. An end call for a JobID that never
    ''' started, or has already ended, is ignored. The bean passed at the end, not the one stored at
    ''' the start, is what goes into the finished list.
    ''' </summary>
    Public Sub OnAccess(ByVal accessInfo As Bean, ByVal onStart As Boolean)
        Dim jobid As String = accessInfo.GetValueAsString("JobID")
        Dim keystr As String = accessInfo.GetValueAsString("Key")

        If onStart = True Then
            accessInfo.SetValue("IsRunning", True)
            m_AccessInfoHashTable(jobid) = accessInfo
        Else
            If m_AccessInfoHashTable.ContainsKey(jobid) = True Then
                accessInfo.SetValue("IsRunning", False)

                m_AccessInfoList.Add(accessInfo)
                m_AccessInfoHashTable.Remove(jobid)
            End If
        End If
    End Sub

    Public Sub New(ByVal _AppContext As Bean)
        m_SystemFolder = _AppContext.GetValueAsString("AppSystemFolder")
        m_DocumentFolder = _AppContext.GetValueAsString("CoreDocumentFolder")

        m_AccessInfoBean = AppInit.AccessHistoryInitializer.CreateAccessHistoryBean(m_SystemFolder)
        m_AccessInfoListBean = AppInit.AccessHistoryInitializer.CreateAccessHistoryBeans(m_SystemFolder)

        ' The proxy built from AccessHistoryBeansDefine.xml describes the bean layout used both to
        ' parse the seed XML and to read the encrypted file.
        Dim customProxy As BeansProxy = ProxyLoader.CreateIntance(m_SystemFolder & "\AccessHistoryBeansDefine.xml")

        m_AccessInfoListFileName = m_DocumentFolder & "\AccessInfoListData.bin"

        ' On the first run the seed list is read from the system folder and immediately saved
        ' encrypted, so later runs take the Else branch.
        If File.Exists(m_AccessInfoListFileName) = False Then
            Dim beanListFilePath As String = m_SystemFolder & "\AccessInfoListData.xml"
            m_AccessInfoListBean = BeanLoader.LoadFromXml(beanListFilePath, customProxy, "AccessHistoryListBean")

            BeanLoader.SaveWithAES(m_AccessInfoListBean, m_AccessInfoListFileName)
        Else
            m_AccessInfoListBean = BeanLoader.LoadFromWithAES(m_AccessInfoListFileName, customProxy, "AccessHistoryListBean")
        End If

        m_AccessInfoList = m_AccessInfoListBean.GetValue("AccessHistoryList")
    End Sub

    ''' <summary>
    ''' Takes the newest maxCount finished entries in their stored order, appends every running
    ''' entry, then cuts the result to its first maxCount items, so finished entries win over
    ''' running ones. Example: with 5 finished, 2 running and maxCount 4, start is 1 and finished
    ''' items 1 to 4 are taken. Appending gives six items, and the final cut drops both running
    ''' entries.
    ''' </summary>
    Public Function GetAccessHistory(ByVal maxCount As Integer) As List(Of Bean)
        Dim historyList As New List(Of Bean)

        Dim StoreListLen As Integer = m_AccessInfoList.Count
        Dim HashLen As Integer = m_AccessInfoHashTable.Count

        Dim start As Integer = 0
        If m_AccessInfoList.Count > maxCount Then
            start = m_AccessInfoList.Count - maxCount
            ' GetRange returns a new list, so appending running entries below leaves
            ' m_AccessInfoList unchanged.
            historyList = m_AccessInfoList.GetRange(start, maxCount)
        Else
            historyList = m_AccessInfoList.GetRange(0, m_AccessInfoList.Count)
        End If

        For Each runningBean As Bean In m_AccessInfoHashTable.Values
            historyList.Add(runningBean)
        Next

        If historyList.Count > maxCount Then
            historyList = historyList.GetRange(0, maxCount)
        End If

        Return historyList
    End Function

    ''' <summary>
    ''' Both bounds are reduced to whole days. Entries whose StartDatetime falls between midnight of
    ''' the start day and midnight after the end day are returned, finished ones first and then
    ''' running ones.
    ''' </summary>
    Public Function GetAccessHistory(ByVal maxCount As Integer, ByVal start As Date, ByVal endto As Date) As List(Of Bean)

        Dim endTime As Date
        Dim historyList As New List(Of Bean)

        Dim StoreListLen As Integer = m_AccessInfoList.Count
        Dim HashLen As Integer = m_AccessInfoHashTable.Count

        Dim n As Integer = 0

        Dim startTime As Date = New Date(start.Year, start.Month, start.Day, 0, 0, 0)
        endTime = New Date(endto.Year, endto.Month, endto.Day, 0, 0, 0)
        ' Adding a day makes the whole end day count; because the test uses <=, an entry at
        ' exactly midnight of the following day is included too.
        endTime = endTime.AddDays(1)

        Dim accesshistory As Date

        For i As Integer = n To m_AccessInfoList.Count - 1
            accesshistory = m_AccessInfoList.Item(i).GetValueAsDateTime("StartDatetime")
            If (accesshistory >= startTime AndAlso accesshistory <= endTime) Then
                historyList.Add(m_AccessInfoList.Item(i))
            End If
        Next

        For Each runningBean As Bean In m_AccessInfoHashTable.Values
            accesshistory = runningBean.GetValueAsDateTime("StartDatetime")
            If (accesshistory >= startTime AndAlso accesshistory <= endTime) Then
                historyList.Add(runningBean)
            End If

        Next

        Return historyList
    End Function

    ''' <summary>
    ''' Writes the same bean markup the constructor reads, wrapping each entry's XML in a value
    ''' element of the AccessHistoryList property. Because the list comes from GetAccessHistory with
    ''' a cap of 100000, running entries are saved as well, still marked IsRunning True.
    ''' </summary>
    Private Sub saveAccessHistory()
        Dim sw As StreamWriter = Nothing
        Try
            Dim historyList As List(Of Bean) = GetAccessHistory(100000)

            sw = New StreamWriter(BeanLoader.GetStreamWithAES(m_AccessInfoListFileName))

            sw.WriteLine("<bean name=""" & "AccessHistoryListBean" & """>")
            sw.WriteLine("<property name=""AccessHistoryList"" type=""list"" itemBeanName=""AccessHistoryBean"">")

            For Each historyBean As Bean In historyList
                sw.WriteLine("<value>")
                sw.WriteLine(historyBean.GetXml())
                sw.WriteLine("</value>")
            Next

            sw.WriteLine("</property>")
            sw.WriteLine("</bean>")

        Catch ex As Exception
        Finally
            ' Runs even after a write error has been swallowed, so the encrypted stream is still
            ' closed; a failing Close is ignored as well.
            If sw IsNot Nothing Then
                Try
                    sw.Close()
                Catch ex As Exception
                End Try
                sw = Nothing
            End If
        End Try
    End Sub

    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call saves; later calls find disposedValue set and do nothing.
        If Not Me.disposedValue Then
            saveAccessHistory()
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' このコードは、破棄可能なパターンを正しく実装できるように Visual Basic によって追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

End Namespace
