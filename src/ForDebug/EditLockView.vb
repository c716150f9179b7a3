' Shows a debug view of the main form's device lock table, refreshed every 500 ms. Load starts the
' timer and adds the three grid columns, each tick rebuilds all rows from the lock table, and
' closing the form stops the timer so no further ticks read the table.
Namespace ForDebug
    Public Class EditLockView

        Private Sub EditLockView_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            Timer1.Stop()
        End Sub

        Private Sub EditLockView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            startTimer()
            InitDebugPanel()

        End Sub

        Private Sub InitDebugPanel()
            LockDataGrid.Columns.Add("Number", "No.")
            LockDataGrid.Columns.Add("Key", "Key")
            LockDataGrid.Columns.Add("action", "action")
            ' Indexes 1 and 2 are the Key and action columns added just above.
            LockDataGrid.Columns(1).Width = 200
            LockDataGrid.Columns(2).Width = 200

        End Sub

        Public Sub Reflesh()

        End Sub

        Private Sub startTimer()
            Timer1.Interval = 500
            Timer1.Start()
        End Sub

        ''' <summary>
        ''' The lock table maps each key to an inner Hashtable whose values are Beans, and every
        ''' bean becomes one row numbered from 1, showing the outer key and
        ''' "pluginid.extensionid.actionid" (pluginid p, extensionid e, actionid a gives "p.e.a").
        ''' Hashtable enumeration order is not fixed, so rows can reorder between ticks.
        ''' </summary>
        Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
            Dim table As Hashtable = MainModule.MyApp.GetMdiMainForm().DeviceLockManager.LockDeviceTable
            Dim cnt As Integer = 0
            Dim lockdeviceatbles As Hashtable
            Dim bean As DataContainer.BeanDefine.Bean
            Dim actionkey As String
            LockDataGrid.SuspendLayout()
            LockDataGrid.Rows.Clear()
            For Each key As String In table.Keys
                lockdeviceatbles = CType(table(key), Hashtable)
                For Each itemkey As String In lockdeviceatbles.Keys
                    cnt += 1
                    bean = CType(lockdeviceatbles(itemkey), DataContainer.BeanDefine.Bean)
                    actionkey = String.Format("{0}.{1}.{2}", bean.GetValueAsString("pluginid"), bean.GetValueAsString("extensionid"), bean.GetValueAsString("actionid"))
                    LockDataGrid.Rows.Add(cnt, key, actionkey)
                Next
            Next
            LockDataGrid.ResumeLayout()

        End Sub
    End Class
End Namespace
