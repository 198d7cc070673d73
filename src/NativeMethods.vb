Imports System.Runtime.InteropServices
Imports System.Text

Friend Class NativeMethods
    ''' <summary>
    ''' Posting to this handle value (0xFFFF) delivers the message to every top-level window, so one
    ''' PostMessage can reach other running instances.
    ''' </summary>
    Public Const HWND_BROADCAST As Integer = 65535
    ''' <summary>
    ''' Set only in the constructor, so each NativeMethods instance holds its own copy;
    ''' RegisterWindowMessage returns the same id for the same string in every process, which lets
    ''' separate programs agree on it, and zero means registration failed.
    ''' </summary>
    Public ReadOnly WM_SHOWME As Integer
    ''' <summary>
    ''' Callback for EnumChildWindows: returning True moves on to the next child window, while False
    ''' stops the enumeration.
    ''' </summary>
    Public Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function PostMessage(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wparam As IntPtr, ByVal lparam As IntPtr) As Boolean : End Function
    ''' <summary>
    ''' Unlike PostMessage, this waits until the target window has handled the message and then
    ''' returns that window's result.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SendMessage(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal wparam As IntPtr, ByVal lparam As IntPtr) As IntPtr : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function RegisterWindowMessage(ByVal message As String) As Integer : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function EnumChildWindows(ByVal hWndParent As IntPtr, ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean : End Function
    ''' <summary>
    ''' The StringBuilder needs a capacity of at least nMaxCount characters, and the class name is
    ''' truncated to fit it.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As IntPtr : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function MoveWindow(ByVal hwnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal repaint As Boolean) As Boolean : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function IsWindow(ByVal hwnd As IntPtr) As Boolean : End Function
    ''' <summary>
    ''' The Ansi charset matches the A entry point named here; passing the last found handle as
    ''' childAfter continues the search among later siblings.
    ''' </summary>
    <DllImport("user32", CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function FindWindowExA(ByVal parentHandle As IntPtr, ByVal childAfter As IntPtr, ByVal lclassName As String, ByVal windowTitle As String) As IntPtr : End Function
    <DllImport("user32", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer : End Function

    Public Sub New()
        WM_SHOWME = RegisterWindowMessage("WM_SHOWME")
    End Sub

End Class
