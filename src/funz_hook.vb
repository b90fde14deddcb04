' Installs one low-level keyboard hook for the whole desktop and drops the key events that would
' switch away from the kiosk window. HookKeyboard and UnhookKeyboard share the static hook handle,
' which is zero when no hook is installed, so repeated calls to either do nothing. Windows calls
' KeyboardProc for each key event. It returns 1 to drop a blocked key and passes every other key
' to CallNextHookEx.
Imports System.Runtime.InteropServices

''' <summary>
''' A low-level keyboard hook that swallows the keys a kiosk blocks: the Windows keys, Alt+Tab,
''' Alt+Esc and Ctrl+Esc.
''' </summary>
Public Class funz_hook

    Private Delegate Function LowLevelKeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Private Declare Auto Function SetWindowsHookEx Lib "user32" (ByVal idHook As Integer, ByVal lpfn As LowLevelKeyboardProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As IntPtr
    Private Declare Auto Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As IntPtr) As Boolean
    Private Declare Auto Function CallNextHookEx Lib "user32" (ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Auto Function GetModuleHandle Lib "kernel32" (ByVal lpModuleName As String) As IntPtr

    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const LLKHF_ALTDOWN As Integer = &H20

    Private Shared hook As IntPtr = IntPtr.Zero
    ''' <summary>Kept so that the collector does not take the callback while Windows holds it.</summary>
    Private Shared proc As LowLevelKeyboardProc = AddressOf KeyboardProc

    Public Shared Sub HookKeyboard()
        If hook <> IntPtr.Zero Then Exit Sub
        hook = SetWindowsHookEx(WH_KEYBOARD_LL, proc, GetModuleHandle(Process.GetCurrentProcess().MainModule.ModuleName), 0)
    End Sub

    Public Shared Sub UnhookKeyboard()
        If hook = IntPtr.Zero Then Exit Sub
        UnhookWindowsHookEx(hook)
        hook = IntPtr.Zero
    End Sub

    Private Shared Function KeyboardProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        ' A negative nCode must go straight to the next hook unprocessed.
        If nCode >= 0 Then
            ' The event record starts with the virtual-key code. Its flags sit at byte offset 8,
            ' after the scan code, and bit 0x20 there means Alt is down.
            Dim tasto As Keys = CType(Marshal.ReadInt32(lParam), Keys)
            Dim alt As Boolean = (Marshal.ReadInt32(lParam, 8) And LLKHF_ALTDOWN) <> 0
            ' Ctrl is not in those flags, so it is read from the current modifier state.
            Dim ctrl As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
            If tasto = Keys.LWin OrElse tasto = Keys.RWin OrElse _
               (alt AndAlso (tasto = Keys.Tab OrElse tasto = Keys.Escape)) OrElse _
               (ctrl AndAlso tasto = Keys.Escape) Then
                Return New IntPtr(1)
            End If
        End If
        Return CallNextHookEx(hook, nCode, wParam, lParam)
    End Function

End Class
