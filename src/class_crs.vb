''' <summary>
''' Reads a CRS card (a card whose memory is empty): its serial from the reader, then the PIN form.
''' </summary>
Public Class class_crs

    Public frhome As Fr_Home
    Private id_carta As String = ""

    ''' <summary>The card's serial as the reader gives it; "" when it can't be read.</summary>
    Public Function recupera_id_carta() As String
        Dim buff As String = Space(200)
        Try
            If funz_sc.SCardComand(0, "Card,Serial", 0, 0, 0, buff, 200) = 0 Then
                id_carta = Trim(Replace(Split(buff, vbCrLf)(0), vbNullChar, ""))
            End If
        Catch ex As Exception
            id_carta = ""
        End Try
        Return id_carta
    End Function

    ''' <summary>When a serial was read, opens the PIN form for it and returns True.</summary>
    Public Function recupera_dati() As Boolean
        If id_carta = "" Then Return False
        frhome.var.crrs = True
        Dim frm As New Fr_Pin_Crs
        frm.FrHome = frhome
        frm.testo_ini = "CRS" & id_carta
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.Show()
        Return True
    End Function

End Class
