Imports System.Runtime.InteropServices

''' <summary>
''' Wrapper class for Win32 API methods.
''' </summary>
Public Class Win32
    ' Recupera parametri da file INI
    <DllImport("Kernel32.dll", EntryPoint:="GetPrivateProfileInt", CharSet:=CharSet.Auto)> _
    Public Shared Function GetPrivateProfileInt( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As Int32, _
        ByVal lpFileName As String) As Int32
    End Function
    ' Recupera stringhe da file INI
    <DllImport("Kernel32.dll", EntryPoint:="GetPrivateProfileStringA", CharSet:=CharSet.Ansi)> _
    Public Shared Function GetPrivateProfileStringA( _
        ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpDefault As String, _
        ByVal lpReturnedString() As Byte, _
        ByVal nSize As Int32, _
        ByVal lpFileName As String) As Int32
    End Function

    ' Gestione Clipboard
    <DllImport("User32.dll", EntryPoint:="OpenClipboard", CharSet:=CharSet.Auto)> _
    Public Shared Function OpenClipboard( _
        ByVal hwnd As Int32) As Int32
    End Function
    ''' <summary>
    ''' Releases the clipboard taken by OpenClipboard; other windows cannot open it until this is
    ''' called.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="CloseClipboard", CharSet:=CharSet.Auto)> _
    Public Shared Function CloseClipboard() As Int32
    End Function
    ''' <summary>
    ''' Returns a format identifier for a name; the same name gives the same identifier in every
    ''' process, and 0 means failure.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="RegisterClipboardFormat", CharSet:=CharSet.Auto)> _
    Public Shared Function RegisterClipboardFormat( _
        ByVal lpszFormat As String) As Int32
    End Function
    ''' <summary>
    ''' Works only while the clipboard is open. The returned handle belongs to the clipboard and is
    ''' valid only until CloseClipboard.
    ''' </summary>
    <DllImport("User32.dll", EntryPoint:="GetClipboardData", CharSet:=CharSet.Auto)> _
    Public Shared Function GetClipboardData( _
        ByVal uFormat As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Sequential layout keeps the fields in the same order and offsets as the native structure
    ''' sent with WM_COPYDATA.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)> _
    Structure COPYDATASTRUCT
        ''' <summary>
        ''' IntPtr matches the pointer-sized native field on both 32-bit and 64-bit processes.
        ''' </summary>
        Dim dwData As IntPtr
        ''' <summary>
        ''' Number of bytes pointed to by lpData.
        ''' </summary>
        Dim cbData As Integer
        ''' <summary>
        ''' Address of the data block, which must stay valid for the duration of the send.
        ''' </summary>
        Dim lpData As IntPtr
    End Structure

End Class
