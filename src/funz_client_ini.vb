Imports System.Net.Mail
Imports System.IO

Public Class funz_client_ini

    Shared Sub Carica(ByVal Fr As Fr_Home)
        Dim SRiga() As String
        Dim key As String
        Dim l As Integer
        Dim pos As Integer
        Dim reader As StreamReader

        ' Only the name, server IP and port are reset. Every other field keeps its previous value
        ' when its key is missing from the file.
        With Fr.var

            .pos_nome = ""

            .tcp_srv_ip = ""
            .tcp_srv_porta = 0

        End With


        ' If the file is missing, the reset defaults stay: empty name, empty IP, port 0.
        If (System.IO.File.Exists(Application.StartupPath + "\internavclient.ini")) Then

            reader = File.OpenText(Application.StartupPath + "\internavclient.ini")
            ' Lines are split only on CRLF. A file with LF-only line endings becomes a single
            ' element, and the loop below then runs zero times.
            SRiga = Split(reader.ReadToEnd(), vbCrLf)
            reader.Close()


            ' The loop stops before the last element, so the final line is never examined.
            ' SalvaIni writes "[Fine]" last with no trailing CRLF, so only that header is dropped.
            For l = 0 To UBound(SRiga) - 1

                pos = InStr(SRiga(l), "=", CompareMethod.Text)

                If pos > 0 Then

                    ' Key matching is exact and case-sensitive, and a repeated key overwrites the
                    ' earlier value.
                    key = Left(SRiga(l), pos - 1)

                    If key = "serverip" Then Fr.var.tcp_srv_ip = Mid(SRiga(l), pos + 1)
                    If key = "websrv" Then Fr.var.websrv1 = Mid(SRiga(l), pos + 1)
                    If key = "serverport" Then
                        ' A non-numeric port leaves the value at 0, which SalvaIni then omits.
                        If IsNumeric(Mid(SRiga(l), pos + 1)) Then
                            Fr.var.tcp_srv_porta = Mid(SRiga(l), pos + 1)
                        End If
                    End If

                    If key = "serverkey" Then
                        ' A blank value is skipped. Mid(..., 5) drops the four characters "kkey"
                        ' that SalvaIni prepends before encrypting.
                        If Trim(Mid(SRiga(l), pos + 1)) > "" Then
                            Fr.var.tcp_srv_key = Mid(funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File), 5)
                        End If
                    End If

                    If key = "clinome" Then
                        Fr.var.pos_nome = Mid(SRiga(l), pos + 1)
                        ' The station name is also shown on the home form label as soon as it is
                        ' read.
                        Fr.L_NomeClient.Text = Fr.var.pos_nome
                    End If

                    ' The passwords are decrypted with the same Reg_File mode that SalvaIni uses
                    ' to encrypt them.
                    If key = "sblocco" Then Fr.var.pwd_sblocco = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)
                    If key = "dati" Then Fr.var.pwd_dati = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)
                    If key = "web" Then Fr.var.pwd_web = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)

                    If key = "aspetto" Then Fr.var.aspetto_01 = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)
                    If key = "altro" Then Fr.var.aspetto_01 = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)

                    If key = "accesso" Then Fr.var.aspetto_02 = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)
                    If key = "descrizioni" Then Fr.var.aspetto_03 = funz_txt.DecryptString128Bit(Mid(SRiga(l), pos + 1), funz_txt.TipoCri.Reg_File)

                    ' Coin acceptor settings are stored as raw strings, with no numeric check.
                    If key = "gettoniera" Then Fr.var.gettoniera = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_tipo" Then Fr.var.gettoniera_tipo = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_200" Then Fr.get_200 = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_100" Then Fr.get_100 = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_050" Then Fr.get_050 = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_020" Then Fr.get_020 = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_010" Then Fr.get_010 = Mid(SRiga(l), pos + 1)
                    If key = "gettoniera_ping" Then Fr.get_ping = Mid(SRiga(l), pos + 1)

                End If

            Next l

        End If

    End Sub

    ''' <summary>
    ''' The whole file is built in memory, section by section, and then written in one go, replacing
    ''' the previous INI.
    ''' </summary>
    Shared Sub SalvaIni(ByVal Fr As Fr_Home)

        Dim sb As New Text.StringBuilder("", 500)


        sb.Append("[Postazione]" + vbCrLf)
        sb.Append("clinome=" + Fr.var.pos_nome + vbCrLf)

        ' An empty password is not written at all, so on the next load that field keeps whatever
        ' value it already had.
        If Fr.var.pwd_sblocco > "" Then sb.Append("sblocco=" + funz_txt.EncryptString128Bit(Fr.var.pwd_sblocco, funz_txt.TipoCri.Reg_File) + vbCrLf)

        If Fr.var.pwd_dati > "" Then sb.Append("dati=" + funz_txt.EncryptString128Bit(Fr.var.pwd_dati, funz_txt.TipoCri.Reg_File) + vbCrLf)
        If Fr.var.pwd_web > "" Then sb.Append("web=" + funz_txt.EncryptString128Bit(Fr.var.pwd_web, funz_txt.TipoCri.Reg_File) + vbCrLf)

        sb.Append(vbCrLf)

        sb.Append("[Connessione]" + vbCrLf)
        sb.Append("serverip=" + Fr.var.tcp_srv_ip + vbCrLf)
        If Fr.var.websrv1 > "" Then sb.Append("websrv=" + Fr.var.websrv1 + vbCrLf)
        ' Port 0 is omitted; on reload Carica resets the port to 0 anyway.
        If Fr.var.tcp_srv_porta > 0 Then sb.Append("serverport=" + CType(Fr.var.tcp_srv_porta, String) + vbCrLf)
        ' The "kkey" prefix is encrypted together with the key; Carica strips those first four
        ' characters after decrypting.
        If Fr.var.tcp_srv_key > "" Then sb.Append("serverkey=" + funz_txt.EncryptString128Bit("kkey" + Fr.var.tcp_srv_key, funz_txt.TipoCri.Reg_File) + vbCrLf)

        sb.Append(vbCrLf)

        sb.Append("[Personalizzazioni]" + vbCrLf)
        If Fr.var.aspetto_01 > "" Then sb.Append("aspetto=" + funz_txt.EncryptString128Bit(Fr.var.aspetto_01, funz_txt.TipoCri.Reg_File) + vbCrLf)
        If Fr.var.aspetto_02 > "" Then sb.Append("accesso=" + funz_txt.EncryptString128Bit(Fr.var.aspetto_02, funz_txt.TipoCri.Reg_File) + vbCrLf)
        If Fr.var.aspetto_03 > "" Then sb.Append("descrizioni=" + funz_txt.EncryptString128Bit(Fr.var.aspetto_03, funz_txt.TipoCri.Reg_File) + vbCrLf)

        sb.Append(vbCrLf)

        ' The coin acceptor lines are always written, even when their values are empty.
        sb.Append("[Gettoniera]" + vbCrLf)
        sb.Append("gettoniera=" + Fr.var.gettoniera + vbCrLf)
        sb.Append("gettoniera_tipo=" + Fr.var.gettoniera_tipo + vbCrLf)
        sb.Append("gettoniera_200=" + Fr.get_200 + vbCrLf)
        sb.Append("gettoniera_100=" + Fr.get_100 + vbCrLf)
        sb.Append("gettoniera_050=" + Fr.get_050 + vbCrLf)
        sb.Append("gettoniera_020=" + Fr.get_020 + vbCrLf)
        sb.Append("gettoniera_010=" + Fr.get_010 + vbCrLf)
        sb.Append("gettoniera_ping=" + Fr.get_ping + vbCrLf)

        sb.Append(vbCrLf)

        sb.Append("[Fine]" + vbCrLf)

        ' The writer overwrites any existing file. Its default UTF-8 encoding matches
        ' File.OpenText in Carica.
        Dim writer As New IO.StreamWriter(Application.StartupPath + "\internavclient.ini")
        ' Trim removes the final CRLF after "[Fine]", so the last line that Carica's loop skips is
        ' that header.
        writer.Write(sb.ToString.Trim)
        writer.Close()

    End Sub

End Class
