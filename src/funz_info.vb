Imports System.Runtime.InteropServices
Imports System.Net

Public Class funz_info

    Public Shared Function NomePc() As String
        Dim Host As String = Dns.GetHostName() ' Get the local computer's name.
        Return Host
    End Function

    ''' <summary>
    ''' Returns the first address that the resolver lists for the local host name. Any failure,
    ''' including an empty address list, yields "sconosciuto".
    ''' </summary>
    Public Shared Function Pc_Ip() As String
        Dim i_aip() As IPAddress = Nothing
        Dim ls_ipaddress As String
        Try
            Dim hostinfo As IPHostEntry = Dns.GetHostByName(Dns.GetHostName)
            i_aip = hostinfo.AddressList
            ls_ipaddress = i_aip(0).ToString
        Catch se As Exception
            ls_ipaddress = "sconosciuto"
        End Try
        Return ls_ipaddress
    End Function

    ''' <summary>
    ''' Walks the WMI adapter configurations in the order WMI returns them. It returns the MAC of
    ''' the first adapter with IP enabled, or an empty string if there is none.
    ''' </summary>
    Public Shared Function Mac_Address() As String

        Dim mc As System.Management.ManagementClass = New System.Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim mobj As System.Management.ManagementObject
        Dim moc As System.Management.ManagementObjectCollection = mc.GetInstances
        For Each mobj In moc

            If mobj("IPEnabled") = True Then
                Return mobj("MacAddress").ToString
            End If
        Next mobj

        Return ""
    End Function


    ''' <summary>
    ''' If several OS instances are returned, the last one wins. Name holds "|"-separated parts, so
    ''' only the text before the first "|" is kept: "A|B|C" becomes "A". The result is "name -
    ''' version".
    ''' </summary>
    Public Shared Function Os_Versione()
        Dim os As String = ""
        Dim ver As String = ""
        Dim query As New Management.ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
        Dim queryCollection As Management.ManagementObjectCollection = query.Get()
        Dim m As Management.ManagementObject
        For Each m In queryCollection
            os = m("name").ToString
            ver = m("version").ToString
        Next
        If InStr(os, "|") > 0 Then
            os = Mid(os, 1, InStr(os, "|") - 1)
        End If
        Return os + " - " + ver
    End Function

    Function rete_find(ByVal ip As String) As String
        Dim s_rit As String = ""
        Dim n_punti As Byte = 0
        Dim c As Byte


        For c = 1 To Len(ip)
            If Mid(ip, c, 1) = "." Then
                s_rit = s_rit + Mid(ip, c, 1)
                n_punti = n_punti + 1
                If n_punti = 3 Then
                    Exit For
                End If
            Else
                s_rit = s_rit + Mid(ip, c, 1)
            End If
        Next
        Return s_rit
    End Function

End Class
