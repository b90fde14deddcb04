Imports System.Runtime.InteropServices

''' <summary>
''' Applies and lifts kiosk restrictions on the local machine in three ways: policy values written
''' under the Policies keys of CurrentUser and LocalMachine, window calls that hide, show, minimise
''' or maximise the taskbar, desktop and browser, and process sweeps that kill whatever is not
''' exempt. ControllaSubKey must run before the write helpers, because RegEdit_Scrivi_DWord and
''' RegEdit_Scrivi_SZ open their target subkey and write to it without checking that it exists.
''' Registry_Fissi sets a fixed block of policies to one on/off state, and it does nothing when the
''' lock string contains &lt;lk&gt;, as RegEdit_CtrlAltDel also does. Registry_User then switches
''' single policies from tags in the permission string. Both write NoDrives, so the later call
''' decides which drives stay visible. No state is kept between calls: each sweep lists the running
''' processes again and each window helper looks its window up by class name again.
''' </summary>
Public Class funz_policy
    Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Long, ByVal hWnd2 As Long, ByVal lpsz1 As String, ByVal lpsz2 As String) As Long
    Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<MarshalAs(UnmanagedType.LPStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer

    ' ------------------ ShowWindow() Commands
    Const SW_HIDE = 0
    Const SW_MINIMIZE = 6
    Const SW_MAXIMIZE = 3
    Const SW_RESTORE = 9
    Const SW_SHOW = 5
    Const SW_SHOWMAXIMIZED = 3
    Const SW_SHOWMINIMIZED = 2
    Const SW_SHOWMINNOACTIVE = 7
    Const SW_SHOWNA = 8
    Const SW_SHOWNOACTIVATE = 4
    Const SW_SHOWNORMAL = 1

    Private Const SE_ERR_FNF = 2                          ' file not found
    Private Const SE_ERR_PNF = 3                          ' path not found
    Private Const SE_ERR_ACCESSDENIED = 5             ' access denied
    Private Const SE_ERR_OOM = 8                    ' out of memory
    Private Const SE_ERR_DLLNOTFOUND = 32
    Private Const SE_ERR_SHARE = 26
    Private Const SE_ERR_ASSOCINCOMPLETE = 27
    Private Const SE_ERR_DDETIMEOUT = 28
    Private Const SE_ERR_DDEFAIL = 29
    Private Const SE_ERR_DDEBUSY = 30
    Private Const SE_ERR_NOASSOC = 31
    Private Const ERROR_BAD_FORMAT = 11       ' invalid exe format
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Function ShowWindow Lib "user32" (ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    Private Const SWP_SHOWWINDOW As Integer = &H40
    Private Const SWP_HIDEWINDOW As Integer = &H80
    Private Const GW_CHILD As Integer = 5
    Private Declare Function EnableWindow Lib "user32" (ByVal hwnd As Integer, ByVal fEnable As Integer) As Integer
    Private Declare Function GetWindow Lib "user32" (ByVal hwnd As Long, ByVal wCmd As Long) As Long
    Private Declare Function GetClassName Lib "user32" Alias "GetClassNameA" (ByVal hwnd As Long, ByVal lpClassName As String, ByVal nMaxCount As Long) As Long
    Private Declare Function SetWindowPos Lib "user32" Alias "SetWindowPos" (ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Sets DisableTaskMgr under CurrentUser Policies\System to 1 when blocca is True and to 0
    ''' otherwise; a lock string that contains &lt;lk&gt;, in any letter case, leaves the registry
    ''' untouched.
    ''' </summary>
    Public Sub RegEdit_CtrlAltDel(ByVal blocca As Boolean, ByVal lock As String)
        ' BLOCCO RAPIDO TASK MANAGER e LOGOFF
        If InStr(lock, "<lk>", CompareMethod.Text) > 0 Then
            ' macchina locked
            Return
        End If
        Dim disattiva As Integer
        If blocca = True Then
            disattiva = 1
        Else
            disattiva = 0
        End If
        ' Makes sure the System subkey exists under CurrentUser; without it OpenSubKey below
        ' returns Nothing and the next call on keRoot throws.
        ControllaSubKey()
        Dim keRoot As Microsoft.Win32.RegistryKey
        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\policies\system\", True)
        Dim val As System.Object
        val = keRoot.GetValue("DisableTaskMgr")
        If IsNothing(val) Then
            keRoot.SetValue("DisableTaskMgr", disattiva)
        Else
            keRoot.SetValue("DisableTaskMgr", disattiva)
        End If
        keRoot.Close()
    End Sub
    ''' <summary>
    ''' Creates the Explorer, Network and NonEnum subkeys under Policies in both CurrentUser and
    ''' LocalMachine, and System under CurrentUser only, wherever they are missing; existing subkeys
    ''' and their values are left alone. The write helpers depend on these keys. Opening the
    ''' LocalMachine Policies key for writing needs write access to that hive, otherwise OpenSubKey
    ''' throws and the remaining subkeys are not checked.
    ''' </summary>
    Public Sub ControllaSubKey()
        Dim keRoot, Sottokey As Microsoft.Win32.RegistryKey

        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        ' Opened read-only just to test whether it exists; CreateSubKey returns the new key, so
        ' Sottokey is never Nothing when Close is reached.
        Sottokey = keRoot.OpenSubKey("Explorer")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("Explorer")
        End If
        Sottokey.Close()
        keRoot.Close()

        keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("Explorer")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("Explorer")
        End If
        Sottokey.Close()
        keRoot.Close()
        '-------------------------------------------------------------------------
        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("Network")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("Network")
        End If
        Sottokey.Close()
        keRoot.Close()

        keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("Network")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("Network")
        End If
        Sottokey.Close()
        keRoot.Close()
        '-------------------------------------------------------------------------
        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("NonEnum")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("NonEnum")
        End If
        Sottokey.Close()
        keRoot.Close()

        keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("NonEnum")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("NonEnum")
        End If
        Sottokey.Close()
        keRoot.Close()
        '-------------------------------------------------------------------------
        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Policies\", True)
        Sottokey = keRoot.OpenSubKey("System")
        If IsNothing(Sottokey) Then
            Sottokey = keRoot.CreateSubKey("System")
        End If
        Sottokey.Close()
        keRoot.Close()
    End Sub
    ''' <summary>
    ''' Writes the same Integer, stored as a REG_DWORD, under subkey in CurrentUser and then in
    ''' LocalMachine. The subkey must already exist in both hives: OpenSubKey returns Nothing for a
    ''' missing key and SetValue then throws, and a failure in the CurrentUser write means the
    ''' LocalMachine write never happens.
    ''' </summary>
    Public Sub RegEdit_Scrivi_DWord(ByVal nome As String, ByVal dword As Integer, ByVal subkey As String)
        Dim keRoot As Microsoft.Win32.RegistryKey
        keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(subkey, True)
        keRoot.SetValue(nome, dword)
        keRoot.Close()

        keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(subkey, True)
        keRoot.SetValue(nome, dword)
        keRoot.Close()
    End Sub
    ''' <summary>
    ''' String counterpart of RegEdit_Scrivi_DWord that stores a REG_SZ; cuser and localm pick the
    ''' hives independently, so passing both as False writes nothing.
    ''' </summary>
    Public Sub RegEdit_Scrivi_SZ(ByVal nome As String, ByVal sz As String, ByVal subkey As String, ByVal cuser As Boolean, ByVal localm As Boolean)
        Dim keRoot As Microsoft.Win32.RegistryKey
        If cuser Then
            keRoot = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(subkey, True)
            keRoot.SetValue(nome, sz)
            keRoot.Close()
        End If
        If localm Then
            keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(subkey, True)
            keRoot.SetValue(nome, sz)
            keRoot.Close()
        End If
    End Sub
    ''' <summary>
    ''' Under the LocalMachine key, view True creates subkey if it is missing and view False deletes
    ''' subkey and everything below it if it is present; a second call with the same flag changes
    ''' nothing more.
    ''' </summary>
    Public Sub RegEdit_Scrivi_View(ByVal subkey As String, ByVal key As String, ByVal view As Boolean)
        Dim keRoot, sotto As Microsoft.Win32.RegistryKey
        keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
        sotto = keRoot.OpenSubKey(subkey)
        If view = True Then
            If IsNothing(sotto) Then
                keRoot = keRoot.CreateSubKey(subkey)
            End If
        Else
            keRoot = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(key, True)
            sotto = keRoot.OpenSubKey(subkey)
            If Not IsNothing(sotto) Then
                keRoot.DeleteSubKeyTree(subkey)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passes SW_MINIMIZE, 6, to ShowWindow for the process's main window.
    ''' </summary>
    Shared Function RiduciAdIcona(ByVal p As Process)
        ' riduce la finestra a icona
        ShowWindow(p.MainWindowHandle, SW_MINIMIZE)
    End Function
    ''' <summary>
    ''' Passes SW_MAXIMIZE, 3, so a minimised browser window comes back maximised.
    ''' </summary>
    Shared Function NonRiduciAdIcona(ByVal p As Process)
        ' massimizza la finestra
        ShowWindow(p.MainWindowHandle, SW_MAXIMIZE)
    End Function
    ''' <summary>
    ''' Finds the taskbar by its window class Shell_traywnd and shows it; Taskbar_Hide below does
    ''' the same lookup with SW_HIDE.
    ''' </summary>
    Shared Sub Taskbar_Show()
        Dim res As Integer
        Dim s As String = "Shell_traywnd"
        Dim s2 As String = ""
        res = FindWindow(s, s2)
        ShowWindow(res, SW_SHOW)
    End Sub

    Shared Sub Taskbar_Hide()
        Dim res As Integer
        Dim s As String = "Shell_traywnd"
        Dim s2 As String = ""
        res = FindWindow(s, s2)
        ShowWindow(res, SW_HIDE)
    End Sub
    ''' <summary>
    ''' Finds the desktop window by class progman, hides it and blocks its input with
    ''' EnableWindow(res, 0), so the desktop stays unusable until Desktop_Show runs.
    ''' </summary>
    Shared Sub Desktop_Hide()
        Dim res As Integer
        Dim s As String = "progman"
        Dim s2 As String = Nothing
        res = FindWindow(s, s2)
        ShowWindow(res, SW_HIDE)
        EnableWindow(res, 0)
    End Sub

    Shared Sub Desktop_Show()
        Dim res As Integer
        Dim s As String = "progman"
        Dim s2 As String = Nothing
        res = FindWindow(s, s2)
        ShowWindow(res, SW_SHOW)
        ' True converts to -1 as an Integer, which EnableWindow reads as nonzero, so the window takes
        ' input again.
        EnableWindow(res, True)
    End Sub
    ''' <summary>
    ''' Runs a full sweep of running processes cicli times, so zero or less does nothing. A process
    ''' with a main window is killed unless it is explorer (left alone), devenv (minimised) or one
    ''' of the exempt names. A process without a main window is killed only when its name is in txt,
    ''' one name per line. Kill failures such as access denied are swallowed so the sweep carries
    ''' on.
    ''' </summary>
    Shared Sub Processi_Chiudi(ByVal cicli As Integer, ByVal txt As String, ByVal processo As String)
        ' chiude tutto
        Dim app As Array = Split(txt + vbCrLf, vbCrLf)
        For i As Integer = 0 To cicli - 1
            ' Each pass takes a fresh process list, so a program started between passes is caught
            ' by the next one.
            For Each p As Process In Process.GetProcesses
                Dim pName As String
                Dim pPointer As New IntPtr
                pPointer = p.MainWindowHandle
                ' IntPtr.ToString gives the handle as a decimal number, so "0" means the process
                ' has no main window.
                If pPointer.ToString <> "0" Then
                    pName = LCase(p.ProcessName)
                    If pName = "explorer" Then

                    ElseIf pName = "devenv" Then
                        ' riduce la finestra a icona
                        RiduciAdIcona(p)
                    Else
                        ' pName is lowercased, so processo only matches when it is passed in lower
                        ' case and without .exe.
                        If pName <> "internav" And pName <> "internavclient" And pName <> "internavclientagg" And pName <> processo Then
                            Try
                                p.Kill()
                            Catch ex As Exception
                            End Try
                        End If

                    End If
                    ' Continue For moves on to the next process, so a windowed process is never
                    ' checked against the name list below.
                    Continue For
                End If
                ' qui ci sono i processi di sistema
                For d As Integer = 0 To UBound(app, 1) - 1
                    ' An entry matches either as written or with .exe removed, both lowercased:
                    ' "Notepad.EXE" becomes "notepad" and matches the process named notepad.
                    If LCase(app(d)) = LCase(p.ProcessName) _
                    Or Replace(LCase(app(d)), ".exe", "") = LCase(p.ProcessName) Then
                        Try
                            p.Kill()
                        Catch ex As Exception
                        End Try
                        ' Stops after the first matching entry, since one Kill per process per
                        ' pass is enough.
                        Exit For
                    End If
                Next
            Next
        Next
    End Sub
    ''' <summary>
    ''' Maximises every iexplore process that has a main window. Returns True if at least one was
    ''' found, and False when the browser is not running with a window.
    ''' </summary>
    Function Iexplorer_Show() As Boolean
        Dim trovata As Boolean = False
        For Each p As Process In Process.GetProcesses
            Dim pName As String
            Dim pPointer As New IntPtr
            pPointer = p.MainWindowHandle
            If pPointer.ToString <> "0" Then
                pName = LCase(p.ProcessName)
                If pName = "iexplore" Then
                    NonRiduciAdIcona(p)
                    trovata = True
                End If
            End If
        Next
        Iexplorer_Show = trovata
    End Function
    ''' <summary>
    ''' Kills windowed processes named exactly internav or internavclient; because the comparison is
    ''' exact, internavclientagg, which Processi_Chiudi also spares, is not touched.
    ''' </summary>
    Function killa_client()
        For Each p As Process In Process.GetProcesses
            Dim pName As String
            Dim pPointer As New IntPtr
            pPointer = p.MainWindowHandle
            If pPointer.ToString <> "0" Then
                pName = LCase(p.ProcessName)
                If (pName = "internav") Or (pName = "internavclient") Then
                    Try
                        p.Kill()
                    Catch ex As Exception
                    End Try
                End If

            End If
        Next
    End Function
    ''' <summary>
    ''' Ends every process named explorer, with or without a window; unlike the other sweeps, a
    ''' failed Kill here is not caught, so the exception leaves the loop and reaches the caller.
    ''' </summary>
    Sub Aggiorna_Explorer()
        Dim pcArray() As Process = System.Diagnostics.Process.GetProcesses
        For Each ps As Process In pcArray
            If LCase(ps.ProcessName) = "explorer" Then
                ps.Kill()
            End If
        Next
    End Sub
    Shared Sub Icone_Desktop(ByVal Fr As Fr_Home, ByVal onoff As Boolean)
        If onoff = False Then
            Return
        End If
    End Sub

    Shared Sub Internet_Blocca()
    End Sub

    <DllImport("User32.dll", EntryPoint:="GetCursorPos", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function GetCursorPos(ByRef lpPoint As Point) As Long
    End Function
    <DllImport("User32.dll", EntryPoint:="SetCursorPos", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Function SetCursorPos(ByVal X As Integer, ByVal Y As Integer) As Long
    End Function
    ''' <summary>
    ''' Clicks the left button once at the top-left corner and once at the far corner of the primary
    ''' screen's working area, which excludes the taskbar, then puts the cursor back where
    ''' GetCursorPos found it. &amp;H2 and &amp;H4 are the MOUSEEVENTF_LEFTDOWN and
    ''' MOUSEEVENTF_LEFTUP flags declared below.
    ''' </summary>
    Shared Sub MouseReset()
        Dim lPos As Point
        Dim lRet As Long

        lRet = GetCursorPos(lPos)
        ' define maximum positions of screen
        SetCursorPos(0, 0)
        mouse_event(&H2, 0, 0, 0, 0)    ' Sinistro down
        mouse_event(&H4, 0, 0, 0, 0)    ' Sinistro up

        ' Width and Height are used as the x and y of the far corner of the working area.
        SetCursorPos(Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
        mouse_event(&H2, 0, 0, 0, 0)    ' Sinistro down
        mouse_event(&H4, 0, 0, 0, 0)    ' Sinistro up
        ' go back to where we were
        SetCursorPos(lPos.X, lPos.Y)
    End Sub
    ''' <summary>
    ''' Button flags for mouse_event; a press and its release are separate calls, as in MouseReset.
    ''' </summary>
    Public Const MOUSEEVENTF_LEFTDOWN = &H2
    Public Const MOUSEEVENTF_LEFTUP = &H4
    Public Const MOUSEEVENTF_MIDDLEDOWN = &H20
    Public Const MOUSEEVENTF_MIDDLEUP = &H40
    Public Const MOUSEEVENTF_RIGHTDOWN = &H8
    Public Const MOUSEEVENTF_RIGHTUP = &H10
    Declare Sub mouse_event Lib "user32" (ByVal dwFlags As Integer, ByVal dx As Integer, _
        ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer)
    ' policy fisse
    'HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\Explorer
    Private Const NameSpace_MyComputer As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
    Private Const NameSpace_RecycleBin As String = "{645FF040-5081-101B-9F08-00AA002F954E}"
    Private Const NameSpace_NetworkComputers As String = "{1f4de370-d627-11d1-ba4f-00a0c91eedba}"
    Private Const NameSpace_NetworkNeighborhood As String = "{208D2C60-3AEA-1069-A2D7-08002B30309D}"
    Private Const NameSpace_Dialup As String = "{a4d92740-67cd-11cf-96f2-00aa00a11dd9}"
    Private Const NameSpace_ControlPanel As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}\::{21EC2020-3AEA-1069-A2DD-08002B30309D}"
    ''' <summary>
    ''' Writes the fixed block of Explorer policies to both hives with one on/off state: 1 and "Yes"
    ''' when blocca is True, 0 and "No" otherwise. A lock string containing &lt;lk&gt; leaves
    ''' everything as it is. ControllaSubKey runs first because every write below opens its subkey
    ''' without checking that it exists.
    ''' </summary>
    Public Sub Registry_Fissi(ByVal blocca As Boolean, ByVal lock As String)
        If InStr(lock, "<lk>", CompareMethod.Text) > 0 Then
            ' macchina locked
            Return
        End If
        Dim valore As Integer
        Dim val_sz As String
        If blocca = True Then
            valore = 1
        Else
            valore = 0
        End If
        '
        If blocca = True Then
            val_sz = "Yes"
        Else
            val_sz = "No"
        End If
        ControllaSubKey() ' controlla se ci sono le subchiavi
        RegEdit_Scrivi_DWord("NoAddPrinter", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoDeletePrinter", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoDFSTab", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSecurityTab", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoHardwareTab", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoToolbarCustomize", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoNetHood", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoPropertiesMyComputer", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSharedDocuments", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        ' This value name goes under the Network key instead of Explorer, which is one reason
        ' ControllaSubKey also creates Network.
        RegEdit_Scrivi_DWord("NoPropertiesMyComputer", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Network\")
        RegEdit_Scrivi_DWord("NoFavoritesMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoRecentDocsMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoNetworkConnections", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoRecentDocsHistory", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSMMyDocs", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSMMyPictures", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoStartMenuMyMusic", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSMConfigurePrograms", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSetFolders", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSetTaskBar", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        '----
        RegEdit_Scrivi_DWord("NoStartMenuNetworkPlaces", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("ForceStartMenuLogoff", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("StartMenuLogoff", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoChangeStartMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoClose", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        '.................................
        RegEdit_Scrivi_DWord("NoRun", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoFind", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoSMHelp", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("NoToolbarsOnTaskbar", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("LockTaskbar", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        RegEdit_Scrivi_DWord("", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        ' se sono abilitati dos-dragAdrop
        If blocca = True Then
            ' &H3FFFFFF is 67108863, the sum of all 26 drive bits that Registry_User assigns to A
            ' through Z, so every drive letter is covered; unlocking writes 0.
            RegEdit_Scrivi_DWord("NoDrives", &H3FFFFFF, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        Else
            RegEdit_Scrivi_DWord("NoDrives", 0, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        End If

        ' The only string value in the block, written to both hives as Yes or No.
        RegEdit_Scrivi_SZ("StartMenuAdminTools", val_sz, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer", True, True)

    End Sub
    ''' <summary>
    ''' Switches single policies from tags in usersic, matched in any letter case. A tag that is
    ''' present sets its policy to 1 and a missing tag resets it to 0, so each call fully replaces
    ''' the earlier per-user state. Unlike Registry_Fissi it does not call ControllaSubKey, so the
    ''' Explorer and NonEnum subkeys must already exist in both hives.
    ''' </summary>
    Public Sub Registry_User(ByVal usersic As String)
        'Secondo: Configurazione dinamica
        Dim valore As Integer
        Dim vdw As Integer
        'NoControlPanel
        If InStr(usersic, "<NoControlPanel>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoControlPanel", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        'NoFolderOptions
        If InStr(usersic, "<NoFolderOptions>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoFolderOptions", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        If InStr(usersic, "<NoMyComputer>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        ' Uses NameSpace_MyComputer as the value name under the NonEnum key rather than a named
        ' Explorer policy.
        RegEdit_Scrivi_DWord(NameSpace_MyComputer, valore, "Software\Microsoft\Windows\CurrentVersion\Policies\NonEnum\")

        'NoStartMenuMorePrograms
        If InStr(usersic, "<NoStartMenuMorePrograms>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoStartMenuMorePrograms", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'NoStartMenuMFUprogramsList
        If InStr(usersic, "<NoStartMenuMFUprogramsList>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoStartMenuMFUprogramsList", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'NoTrayItemsDisplay
        If InStr(usersic, "<NoTrayItemsDisplay>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoTrayItemsDisplay", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'HideClock
        If InStr(usersic, "<HideClock>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("HideClock", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'NoTrayContextMenu
        If InStr(usersic, "<NoTrayContextMenu>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoTrayContextMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'NoViewContextMenu
        If InStr(usersic, "<NoViewContextMenu>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoViewContextMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
        'NoFileMenu
        If InStr(usersic, "<NoFileMenu>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If
        RegEdit_Scrivi_DWord("NoFileMenu", valore, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")

        'SAfe Downloads
        If InStr(usersic, "<1803>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 3
        Else
            valore = 0
        End If

        If InStr(usersic, "<1001>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 3
        Else
            valore = 0
        End If
        '-------------------------
        'NoBrowserSaveAs
        If InStr(usersic, "<NoBrowserSaveAs>", CompareMethod.Text) > 0 And usersic <> "[all]" Then
            valore = 1
        Else
            valore = 0
        End If

        'NoDrives 
        vdw = 0
        ' Each drive has one bit, from A = 1 up to Z = 33554432. The bit is set when the <dri_X>
        ' tag is missing, so listed drives stay visible and the rest are hidden. For
        ' "<dri_C><dri_D>", every bit except 4 and 8 is set: 67108863 - 12 = 67108851. An empty
        ' string sets all 26 bits. A string that is exactly "[all]" skips the block and writes 0,
        ' which leaves every drive visible.
        If usersic <> "[all]" Then
            If InStr(usersic, "<dri_A>", CompareMethod.Text) = 0 Then
                vdw = vdw + 1
            End If
            If InStr(usersic, "<dri_B>", CompareMethod.Text) = 0 Then
                vdw = vdw + 2
            End If
            If InStr(usersic, "<dri_C>", CompareMethod.Text) = 0 Then
                vdw = vdw + 4
            End If
            If InStr(usersic, "<dri_D>", CompareMethod.Text) = 0 Then
                vdw = vdw + 8
            End If
            If InStr(usersic, "<dri_E>", CompareMethod.Text) = 0 Then
                vdw = vdw + 16
            End If
            If InStr(usersic, "<dri_F>", CompareMethod.Text) = 0 Then
                vdw = vdw + 32
            End If
            If InStr(usersic, "<dri_G>", CompareMethod.Text) = 0 Then
                vdw = vdw + 64
            End If
            If InStr(usersic, "<dri_H>", CompareMethod.Text) = 0 Then
                vdw = vdw + 128
            End If
            If InStr(usersic, "<dri_I>", CompareMethod.Text) = 0 Then
                vdw = vdw + 256
            End If
            If InStr(usersic, "<dri_J>", CompareMethod.Text) = 0 Then
                vdw = vdw + 512
            End If
            If InStr(usersic, "<dri_K>", CompareMethod.Text) = 0 Then
                vdw = vdw + 1024
            End If
            If InStr(usersic, "<dri_L>", CompareMethod.Text) = 0 Then
                vdw = vdw + 2048
            End If
            If InStr(usersic, "<dri_M>", CompareMethod.Text) = 0 Then
                vdw = vdw + 4096
            End If
            If InStr(usersic, "<dri_N>", CompareMethod.Text) = 0 Then
                vdw = vdw + 8192
            End If
            If InStr(usersic, "<dri_O>", CompareMethod.Text) = 0 Then
                vdw = vdw + 16384
            End If
            If InStr(usersic, "<dri_P>", CompareMethod.Text) = 0 Then
                vdw = vdw + 32768
            End If
            If InStr(usersic, "<dri_Q>", CompareMethod.Text) = 0 Then
                vdw = vdw + 65536
            End If
            If InStr(usersic, "<dri_R>", CompareMethod.Text) = 0 Then
                vdw = vdw + 131072
            End If
            If InStr(usersic, "<dri_S>", CompareMethod.Text) = 0 Then
                vdw = vdw + 262144
            End If
            If InStr(usersic, "<dri_T>", CompareMethod.Text) = 0 Then
                vdw = vdw + 524288
            End If
            If InStr(usersic, "<dri_U>", CompareMethod.Text) = 0 Then
                vdw = vdw + 1048576
            End If
            If InStr(usersic, "<dri_V>", CompareMethod.Text) = 0 Then
                vdw = vdw + 2097152
            End If
            If InStr(usersic, "<dri_W>", CompareMethod.Text) = 0 Then
                vdw = vdw + 4194304
            End If
            If InStr(usersic, "<dri_X>", CompareMethod.Text) = 0 Then
                vdw = vdw + 8388608
            End If
            If InStr(usersic, "<dri_Y>", CompareMethod.Text) = 0 Then
                vdw = vdw + 16777216
            End If
            If InStr(usersic, "<dri_Z>", CompareMethod.Text) = 0 Then
                vdw = vdw + 33554432
            End If
        End If
        ' Replaces, in both hives, the NoDrives value that Registry_Fissi wrote.
        RegEdit_Scrivi_DWord("NoDrives", vdw, "Software\Microsoft\Windows\CurrentVersion\Policies\Explorer\")
    End Sub
End Class
