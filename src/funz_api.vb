Imports System.Text
Imports System.Drawing.Imaging
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Drawing.Printing

Public Class funz_api

    ''' <summary>
    ''' Buffer capacity, in characters, passed to GetSystemDirectory.
    ''' </summary>
    Public Const MAX_PATH As Integer = 256

    Private Declare Unicode Function GetSystemDirectory Lib "KERNEL32.DLL" Alias "GetSystemDirectoryW" (ByVal Buffer As System.Text.StringBuilder, ByVal Size As Integer) As Long
    Private Declare Unicode Function GetDesktopDirectory Lib "KERNEL32.DLL" Alias "GetDesktopDirectoryW" (ByVal Buffer As System.Text.StringBuilder, ByVal Size As Integer) As Long

    ''' <summary>
    ''' The API return value is ignored, so if the call fails the buffer stays empty and an empty
    ''' string is returned.
    ''' </summary>
    Public Shared Function System_Directory() As String
        Dim s As String
        Dim sb As New System.Text.StringBuilder(MAX_PATH)

        GetSystemDirectory(sb, MAX_PATH)
        s = sb.ToString

        Return s
    End Function

    Private Declare Auto Function SystemParametersInfo Lib "user32.dll" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    ''' <summary>
    ''' Action code for setting the wallpaper. The two flags below, combined with Or, save the
    ''' change to the user profile and broadcast it to running windows.
    ''' </summary>
    Const SPI_SETDESKWALLPAPER As Integer = 20
    Const SPIF_UPDATEINIFILE As Integer = &H1
    Const SPIF_SENDWININICHANGE As Integer = &H2

    ''' <summary>
    ''' The image is saved as a BMP in the startup folder, overwriting any previous one, and that
    ''' path is passed to the API. Save errors appear in a message box, but the API result is not
    ''' checked, so a refused change goes unnoticed.
    ''' </summary>
    Public Shared Sub SetWallpaper(ByVal img As Image)
        Dim oImg As System.Drawing.Image = img
        Dim sFile As String
        sFile = Application.StartupPath & "/wallpaper.bmp"
        Try
            oImg.Save(sFile, ImageFormat.Bmp)
            ' Use the API call to set the wallpaper 
            SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, sFile, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
        Catch ex As Exception
            MsgBox("There was an error setting the wallpaper: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same lookup as Pc_Ip but with no handling. A resolution failure or an empty address list
    ''' raises an exception to the caller.
    ''' </summary>
    Public Shared Function ipaddress() As String
        Dim Host As String

        Host = System.Net.Dns.GetHostName ' Get the local computer's name.

        Dim IPHost As System.Net.IPHostEntry = System.Net.Dns.GetHostByName(Host)
        Dim indirizzi() As Net.IPAddress = Nothing
        indirizzi = IPHost.AddressList
        Return indirizzi(0).ToString

    End Function

End Class
