' Declares the user32 and kernel32 functions the program calls, as shared P/Invoke signatures with
' empty bodies. cls_Arrange imports the class and calls the window functions unqualified. The
' declarations cover window state and placement, INI file reading and writing, and lookups of key
' state, cursor position, the window under a point, window rectangles and window owners. The
' user32 declarations set SetLastError, so after a failure a caller can read the error code
' through Marshal.GetLastWin32Error.
Imports System.Runtime.InteropServices
''' <summary>
''' Holds only shared declarations, so it is never instantiated to be used.
''' </summary>
Public Class cls_Win32

    ''' <summary>
    ''' Returns True when the window is minimized; the arrange methods use it to decide whether to
    ''' show the window normally before moving it.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="IsIconic", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function IsIconic(ByVal hwnd As IntPtr) As Boolean
    End Function

    '
    '   INI
    '
    <DllImport("KERNEL32.DLL")>
    Public Shared Function WritePrivateProfileString(
            ByVal lpAppName As String, ByVal lpKeyName As String,
            ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Copies the value, or lpDefault when the key is absent, into the StringBuilder, which must
    ''' already have at least nSize characters of capacity; the return value is the number of
    ''' characters copied.
    ''' </summary>
    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)>
    Public Shared Function GetPrivateProfileString(
            ByVal lpAppName As String, ByVal lpKeyName As String,
            ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder,
            ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    ''' <summary>
    ''' Returns nDefault when the section or key is missing from the file.
    ''' </summary>
    <DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)>
    Public Shared Function GetPrivateProfileInt(
            ByVal lpAppName As String, ByVal lpKeyName As String,
            ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
    End Function

    '   窓操作系

    <DllImport("user32.dll", EntryPoint:="OpenIcon", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function OpenIcon(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Sets a top-level window's position and size in screen coordinates; passing True for bRepaint
    ''' makes the window redraw after the move.
    ''' </summary>
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function MoveWindow(ByVal hWnd As IntPtr, x As Integer, Y As Integer,
                                      nWidth As Integer, nHeight As Integer,
                                      bRepaint As Boolean) As Boolean
    End Function

    ''' <summary>
    ''' Posts the show command to the window's own thread and returns at once, so a hung target
    ''' window cannot block this program.
    ''' </summary>
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function ShowWindowAsync(ByVal hWnd As IntPtr, nCmdShow As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Raises the window to the top of the Z order; the cascade and restore passes call it after
    ''' each move, so the last placed window ends up above the others.
    ''' </summary>
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function BringWindowToTop(ByVal hWnd As IntPtr) As Boolean
    End Function

    '
    '   Finder系
    '
    ''' <summary>
    ''' キーもしくはマウスボタンが押されているかを返します。
    ''' </summary>
    ''' <param name="vKey">仮想キーコード</param>
    ''' <returns>押されているかどうか</returns>
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function GetAsyncKeyState(ByVal vKey As Integer) As Integer
    End Function

    'マウスカーソルのスクリーン座標を返します。
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function GetCursorPos(ByRef lpPoint As Point) As Boolean
    End Function

    '指定した座標にあるウィンドウのハンドルを返します。
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function WindowFromPoint(ByVal point As Point) As IntPtr
    End Function

    'ウィンドウが占める、スクリーン座標での長方形を返します。
    'Rectangle の X, Y, Width, Height には left, top, right, bottom が入ります。
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function GetWindowRect(ByVal hwnd As IntPtr, ByRef lpRect As Rectangle) As Boolean
    End Function

    '指定されたウィンドウを作成したスレッドのIDを返します。
    <DllImport("user32.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function GetWindowThreadProcessId(ByVal hwnd As IntPtr, ByRef lpdwProcessId As UInt32) As UInt32
    End Function

End Class
