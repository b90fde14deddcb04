' Enables the shutdown privilege on the current process token, then asks Windows to log off, shut
' down or reboot. RestartOptions values are passed straight to ExitWindowsEx as flags, so they
' must stay equal to the Windows values 0, 1 and 2. Failures in the privilege step are not
' reported: ExitWindowsEx is called either way, and only its result is returned.
Imports System.Runtime.InteropServices

Public Enum RestartOptions
    LogOff = 0
    ShutDown = 1
    Reboot = 2
End Enum

''' <summary>
''' Asks Windows to log off, shut down or reboot.
''' </summary>
Public Class WindowsController

    ''' <summary>
    ''' Pack 1 with a 4-byte count, an 8-byte LUID and 4-byte attributes lays out one privilege
    ''' entry the way AdjustTokenPrivileges reads it.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1)> _
    Private Structure TOKEN_PRIVILEGES
        Public PrivilegeCount As Integer
        Public Luid As Long
        Public Attributes As Integer
    End Structure

    Private Declare Function GetCurrentProcess Lib "kernel32" () As IntPtr
    Private Declare Function OpenProcessToken Lib "advapi32" (ByVal ProcessHandle As IntPtr, ByVal DesiredAccess As Integer, ByRef TokenHandle As IntPtr) As Boolean
    Private Declare Auto Function LookupPrivilegeValue Lib "advapi32" (ByVal lpSystemName As String, ByVal lpName As String, ByRef lpLuid As Long) As Boolean
    Private Declare Function AdjustTokenPrivileges Lib "advapi32" (ByVal TokenHandle As IntPtr, ByVal DisableAllPrivileges As Boolean, ByRef NewState As TOKEN_PRIVILEGES, ByVal BufferLength As Integer, ByVal PreviousState As IntPtr, ByVal ReturnLength As IntPtr) As Boolean
    Private Declare Function ExitWindowsEx Lib "user32" (ByVal uFlags As Integer, ByVal dwReason As Integer) As Boolean

    Private Const TOKEN_ADJUST_PRIVILEGES As Integer = &H20
    Private Const TOKEN_QUERY As Integer = &H8
    Private Const SE_PRIVILEGE_ENABLED As Integer = &H2
    Private Const EWX_FORCE As Integer = 4

    ''' <summary>False when Windows refuses.</summary>
    Public Shared Function ExitWindows(ByVal how As RestartOptions, ByVal force As Boolean) As Boolean
        Dim token As IntPtr
        If OpenProcessToken(GetCurrentProcess(), TOKEN_ADJUST_PRIVILEGES Or TOKEN_QUERY, token) Then
            Dim tp As New TOKEN_PRIVILEGES
            tp.PrivilegeCount = 1
            tp.Attributes = SE_PRIVILEGE_ENABLED
            If LookupPrivilegeValue(Nothing, "SeShutdownPrivilege", tp.Luid) Then
                AdjustTokenPrivileges(token, False, tp, 0, IntPtr.Zero, IntPtr.Zero)
            End If
        End If
        ' force adds EWX_FORCE, so Reboot with force passes 2 Or 4 = 6.
        Return ExitWindowsEx(how Or If(force, EWX_FORCE, 0), 0)
    End Function

End Class
