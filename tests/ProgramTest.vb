Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports DRADEVIO.bt.psda.Core.DeviceManager
Imports DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.DataModel

''' <summary>Tests that set MainModule.MyApp or process-wide state run alone, after the others.</summary>
<CollectionDefinition("App", DisableParallelization:=True)>
Public Class AppCollection
End Class

''' <summary>
''' Starts the program (InitMyApplication) with LocalApplicationData redirected to a fresh temp
''' folder through XDG_DATA_HOME, which Mono reads on every GetFolderPath call.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly m_Folder As String = Path.Combine(Path.GetTempPath(), "ProgramTest_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly m_OldDataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
    Private ReadOnly m_OldApp As CMyApp = MainModule.MyApp
    Private Const SETTINGS_KEY As String = "SOFTWARE\DRADEVIO\PSDAV4\Core"
    Private ReadOnly m_Settings As New Dictionary(Of String, Dictionary(Of String, Object))

    Protected Sub New()
        ' The password lock and the online check live in the registry: each test starts without
        ' them, and Dispose puts back what was there.
        For Each name As String In {"protect", "onlinecheck"}
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(SETTINGS_KEY & "\" & name)
                If key IsNot Nothing Then m_Settings(name) = key.GetValueNames().ToDictionary(Function(n) n, Function(n) key.GetValue(n))
            End Using
            Registry.CurrentUser.DeleteSubKeyTree(SETTINGS_KEY & "\" & name, False)
        Next
        Directory.CreateDirectory(m_Folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", m_Folder)
        MainModule.MyApp = New CMyApp()
        ' Started only when the document folder is redirected, so the real user store is never touched.
        Dim started As Boolean = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) = m_Folder AndAlso MainModule.MyApp.InitMyApplication()
        If Not started Then Dispose()
        Assert.True(started)
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            open.Dispose()
        Next
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", m_OldDataHome)
        MainModule.MyApp = m_OldApp
        For Each name As String In {"protect", "onlinecheck"}
            Registry.CurrentUser.DeleteSubKeyTree(SETTINGS_KEY & "\" & name, False)
            If m_Settings.ContainsKey(name) Then
                Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(SETTINGS_KEY & "\" & name)
                    For Each pair In m_Settings(name)
                        key.SetValue(pair.Key, pair.Value)
                    Next
                End Using
            End If
        Next
        Directory.Delete(m_Folder, True)
    End Sub

    ''' <summary>
    ''' Starts the main window (its start-up message answered and forgotten), runs act on it with
    ''' the driver answering the dialogs it opens, and checks that every step was reached.
    ''' </summary>
    Friend Shared Sub RunMain(ByVal driver As FormDriver, ByVal act As Action(Of UI.MDIMain.MDIMainForm))
        Using main As New UI.MDIMain.MDIMainForm()
            main.Show()
            Application.DoEvents()
            driver.Messages.Clear()
            act(main)
            ' The idle-lock watcher outlives its window; a later test's window has its own.
            Dim watcher As AppUtility.CTimeOutWatcher = GetField(Of AppUtility.CTimeOutWatcher)(main, "myTimeOutWatcher")
            watcher.StopMonitor()
            Application.RemoveMessageFilter(watcher)
        End Using
        Assert.True(driver.Done, "not reached: " & driver.Pending & "; messages: " & String.Join(" | ", driver.Messages))
    End Sub

    ''' <summary>Saves the search range 127.0.0.0/29 (both stand-ins), as the search-range dialog does.</summary>
    Protected Shared Sub SearchRange()
        Dim manager As New CSnmpSettingManager(MainModule.MyApp.AppContext.GetValueAsString("CoreDocumentFolder") & "\searchsetting.bin")
        manager.Init()
        manager.SettingList.Add(New Hashtable() From {{"Mode", CSnmpSettingManager.SearchModeEnum.RANGE}, {"IpAddress", "127.0.0.0"},
            {"SubnetMask", "255.255.255.248"}, {"CommunityName", "public"}, {"DiscoveryUserName", ""}, {"ContextName", ""}, {"Port", 161}})
        manager.Save()
    End Sub

    ''' <summary>Calls a private command-line parser of CMyApp as the program does.</summary>
    Protected Shared Sub Parse(ByVal parser As String, ByVal ParamArray args() As String)
        GetType(CMyApp).GetMethod(parser, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(MainModule.MyApp, {New ObjectModel.ReadOnlyCollection(Of String)(args)})
    End Sub

    ''' <summary>Gives the program a command line as its start does: CMyApp's Startup reads -p, the main window's Load the rest.</summary>
    Protected Shared Sub StartWith(ByVal ParamArray args() As String)
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(MainModule.MyApp, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Parse("updateStartupPluginID", args)
    End Sub

    ''' <summary>Lets the window system's events through until the check holds or five seconds pass.</summary>
    Protected Shared Function WaitFor(ByVal check As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(5)
        Do Until check() OrElse Date.Now > until
            Application.DoEvents()
        Loop
        Return check()
    End Function

    ''' <summary>A list the stand-in plugin (loaded by the program) keeps of what its hooks were told.</summary>
    Protected Shared Function SamplePluginRecord(Of T)(ByVal name As String) As T
        Dim plugin As Type = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType("SamplePlugin.CSamplePlugin")).First(Function(p) p IsNot Nothing)
        Return DirectCast(plugin.GetField(name).GetValue(Nothing), T)
    End Function

    Protected Shared Function GetField(Of T)(ByVal target As Object, ByVal name As String) As T
        Return DirectCast(target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target), T)
    End Function
End Class

''' <summary>
''' Answers the program's dialogs as they come to the top, one step per dialog in the order given;
''' message boxes are answered with Answer and their text kept. A step runs posted, so one that
''' opens a further modal dialog leaves the timer free to answer that; a step waits for its
''' ready check, and for the step before to end or the top form to change. A dialog left waiting
''' for a minute is cancelled and named in Messages, so a broken job fails instead of hanging.
''' </summary>
Friend Class FormDriver
    Implements IDisposable

    Private ReadOnly m_Timer As New Timer With {.Interval = 100}
    Private ReadOnly m_Steps As New List(Of Tuple(Of Type, Func(Of Form, Boolean), Action(Of Form)))
    Private m_Fired As Form
    Private m_Deadline As Date = Date.Now.AddMinutes(1)
    Public ReadOnly Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes

    Public Sub New()
        AddHandler m_Timer.Tick, AddressOf Tick
        m_Timer.Start()
    End Sub

    ''' <summary>A file dialog (Mono's own form): types the path into its name box and presses its OK button.</summary>
    Public Function ThenFile(ByVal path As String) As FormDriver
        m_Steps.Add(Tuple.Create(Of Type, Func(Of Form, Boolean), Action(Of Form))(Nothing, Function(f) f.GetType().Name = "DialogForm",
            Sub(f)
                Dim controls As New List(Of Control)
                Dim visit As Action(Of Control) = Sub(c)
                                                      controls.Add(c)
                                                      For Each child As Control In c.Controls
                                                          visit(child)
                                                      Next
                                                  End Sub
                visit(f)
                controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                controls.OfType(Of Button)().First(Function(b) b.Text.Contains("Save") OrElse b.Text.Contains("Open")).PerformClick()
            End Sub))
        Return Me
    End Function

    Public Function [Then](Of T As Form)(ByVal action As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing) As FormDriver
        m_Steps.Add(Tuple.Create(Of Type, Func(Of Form, Boolean), Action(Of Form))(GetType(T),
            Function(f) ready Is Nothing OrElse ready(DirectCast(f, T)), Sub(f) action(DirectCast(f, T))))
        Return Me
    End Function

    ''' <summary>Puts a step before all the others.</summary>
    Public Sub First(Of T As Form)(ByVal action As Action(Of T))
        [Then](action)
        m_Steps.Insert(0, m_Steps.Last())
        m_Steps.RemoveAt(m_Steps.Count - 1)
    End Sub

    Public ReadOnly Property Done As Boolean
        Get
            Return m_Steps.Count = 0
        End Get
    End Property

    Public ReadOnly Property Pending As String
        Get
            Return String.Join(", ", m_Steps.Select(Function(s) If(s.Item1 Is Nothing, "file dialog", s.Item1.Name)))
        End Get
    End Property

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
        If top Is Nothing Then Return
        If Date.Now > m_Deadline AndAlso top.Modal Then
            Messages.Add("stuck: " & top.GetType().Name)
            top.DialogResult = DialogResult.Cancel
            m_Deadline = Date.Now.AddMinutes(1)
            Return
        End If
        If top.GetType().Name = "MessageBoxForm" Then
            m_Deadline = Date.Now.AddMinutes(1)
            Messages.Add(CStr(top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(top)))
            top.DialogResult = Answer
            m_Fired = Nothing
            Return
        End If
        If top IsNot m_Fired Then m_Fired = Nothing
        If m_Fired Is Nothing AndAlso m_Steps.Count > 0 AndAlso (m_Steps(0).Item1 Is Nothing OrElse m_Steps(0).Item1 Is top.GetType()) AndAlso m_Steps(0).Item2(top) Then
            m_Fired = top
            m_Deadline = Date.Now.AddMinutes(1)
            Dim action As Action(Of Form) = m_Steps(0).Item3
            m_Steps.RemoveAt(0)
            top.BeginInvoke(Sub()
                                Try
                                    action(top)
                                Catch ex As Exception
                                    Messages.Add(top.GetType().Name & ": " & ex.Message)
                                End Try
                                m_Fired = Nothing
                            End Sub)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Timer.Dispose()
    End Sub
End Class
