Imports Microsoft.Win32
Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Utility
    ''' <summary>
    ''' Win32 helpers for raising windows and for saving the main window's class name under the
    ''' current user's registry.
    ''' </summary>
    Public Class CWinApi
        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウィンドウステータス定数（Windows APIより）
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Enum ShowWindowEnum
            ''' <summary>
            ''' Values equal the Win32 SW_ constants and are passed unchanged as nCmdShow to
            ''' ShowWindowAsync. Do not renumber them.
            ''' </summary>
            SW_HIDE = 0
            SW_NORMAL = 1
            SW_SHOWMINIMIZED = 2
            SW_MAXIMIZE = 3
            SW_SHOWNOACTIVATE = 4
            SW_SHOW = 5
            SW_MINIMIZE = 6
            SW_SHOWMINNOACTIVE = 7
            SW_SHOWNA = 8
            SW_RESTORE = 9
            SW_SHOWDEFAULT = 10
            SW_MAX = 11
        End Enum

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ボタンクリック位置用定数（Windows APIより）
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Private Const BM_CLICK As Integer = &HF5
        Private Const WM_LBUTTONDOWN As Integer = &H201 'マウスのクリックを表すメッセージ

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' レジストリ登録用キー
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Private Const MY_REG_KEY As String = "System"

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' レジストリ登録用項目
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Private Const MY_CLASS_NAME As String = "ClassName"

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウインドウを手前に表示
        ''' </summary>
        ''' <param name="hWnd">ウインドウハンドル</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウィンドウを指定されたウィンドウステータスに表示（Windows APIより）
        ''' </summary>
        ''' <param name="hWnd">ウィンドウハンドル</param>
        ''' <param name="nCmdShow">ウィンドウステータス</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Private Shared Function ShowWindowAsync(ByVal hWnd As IntPtr, ByVal nCmdShow As ShowWindowEnum) As Boolean
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウィンドウが最小化されている場合、trueを返す（Windows APIより）
        ''' </summary>
        ''' <param name="hWnd">ウィンドウハンドル</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Private Shared Function IsIconic(ByVal hWnd As IntPtr) As Boolean
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウィンドウのクラス名を取得する（Windows APIより）
        ''' </summary>
        ''' <param name="hWnd">ウィンドウハンドル</param>
        ''' <param name="lpClassName">クラス名を設定するテキストバッファ</param>
        ''' <param name="nMaxCount">テキストバッファへコピーする文字数の最大数</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Public Shared Function GetClassName(ByVal hWnd As IntPtr, _
                                            ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' 指定されたクラス名およびウィンドウ名がウィンドウを参照するハンドルを取得する（Windows APIより）
        ''' </summary>
        ''' <param name="lpClassName">クラス名 (null 未使用)</param>
        ''' <param name="lpWindowName">ウィンドウ名</param>
        ''' <returns>ウィンドウハンドル</returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' 指定された文字列と一致するクラス名およびウィンドウ名を持つウィンドウを参照するウィンドウハンドルを取得します。
        ''' </summary>
        ''' <param name="hwndParent">親ウィンドウのハンドル; null は, デスクトップウィンドウを含む、親ウィンドウのすべてのレベルを検索する</param>
        ''' <param name="hwndChildAfter">検索を開始する子ウィンドウのハンドル; null は、親ウィンドウの一番上の子ウィンドウから検索する</param>
        ''' <param name="lpClassName">クラス名 (null 未使用)</param>
        ''' <param name="lpWindowName">ウィンドウ名</param>
        ''' <returns>ウィンドウハンドル</returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll")> _
        Public Shared Function FindWindowEx(ByVal hwndParent As IntPtr, ByVal hwndChildAfter As Integer, _
                                            ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウィンドウメッセージの発行
        ''' </summary>
        ''' <param name="hWnd">ウィンドウハンドル</param>
        ''' <param name="Msg">メッセージ</param>
        ''' <param name="wParam">追加の情報</param>
        ''' <param name="lParam">追加の情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Boolean
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks>
        ''' </remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Sub New()

        End Sub

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' ウインドウを手前に表示
        ''' </summary>
        ''' <param name="hWnd">ウインドウハンドル</param>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Shared Function WakeupWindow(ByVal hWnd As IntPtr) As Boolean
            ' SetForegroundWindow does not un-minimize a window, so an iconic window is restored
            ' first. ShowWindowAsync only posts the request and returns without waiting, so the
            ' restore may finish after the foreground call.
            If IsIconic(hWnd) Then
                ShowWindowAsync(hWnd, ShowWindowEnum.SW_RESTORE)
            End If
            ' The result is whatever SetForegroundWindow returns. Windows can refuse a foreground
            ' change, and then this returns False even though the restore was requested.
            Return SetForegroundWindow(hWnd)
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' クラス名を指定して該当ウィンドウを手前に表示
        ''' </summary>
        ''' <param name="_ClassName">クラス名</param>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Shared Function WakeupWindow(ByVal _ClassName As String) As Boolean
            ' Looks up the top-level window whose class is _ClassName. The window raised is that
            ' window.
            Dim hWnd As IntPtr

            ' FindWindow returns IntPtr.Zero when no window has the given class.
            hWnd = FindWindow(_ClassName, Nothing)
            ' A zero handle means the window was not found. In that case no window is touched and
            ' False is returned.
            If hWnd <> IntPtr.Zero Then
                If IsIconic(hWnd) Then
                    ShowWindowAsync(hWnd, ShowWindowEnum.SW_RESTORE)
                End If
                Return SetForegroundWindow(hWnd)
            Else
                Return False
            End If
        End Function

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' 対象のハンドルをサーチしてレジストリに保存
        ''' </summary>
        ''' <param name="hWnd">ウィンドウハンドル</param>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Shared Sub SaveMainClass(ByVal hWnd As IntPtr)
            Dim myWindow As NativeWindow = NativeWindow.FromHandle(hWnd)

            ' The buffer capacity and nMaxCount are both 255, so a longer class name comes back
            ' truncated to what fits.
            Dim sClassName As New StringBuilder(255)
            Dim iRet As Integer = GetClassName(hWnd, sClassName, 255)
            ' GetClassName returns 0 on failure. Nothing is written then, so a class name saved
            ' earlier stays in the registry.
            If iRet = 0 Then
                Return
            End If

            ' Stored as value "ClassName" under the "System" subkey of the CRegistry root in
            ' HKEY_CURRENT_USER. GetMainClass reads the same pair.
            Dim reg As CRegistry = New CRegistry(MY_REG_KEY)
            reg.SetValue(MY_CLASS_NAME, sClassName.ToString)
        End Sub

        ''' ------------------------------------------------------------------------
        ''' <summary>
        ''' クラス名をレジストリから取得
        ''' </summary>
        ''' <returns>保存されている場合、クラス名</returns>
        ''' <remarks></remarks>
        ''' <history>
        ''' </history>
        ''' ------------------------------------------------------------------------
        Public Shared Function GetMainClass() As String
            ' Reading through CRegistry creates the subkey when it is missing. Even a first call
            ' that finds nothing leaves an empty key behind.
            Dim reg As CRegistry = New CRegistry(MY_REG_KEY)
            Dim obj As Object = reg.GetValue(MY_CLASS_NAME)
            ' A missing value or one of a non-string type both give "", so callers cannot tell the
            ' two cases apart.
            If TypeOf obj Is String Then
                Return Convert.ToString(obj)
            Else
                Return ""
            End If

        End Function
    End Class
End Namespace
