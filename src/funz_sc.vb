''' <summary>
''' Drives a smart card reader through the SCARD32 text-command interface, where a return of 0
''' counts as success. It reports the reader state and reads, writes or blanks a 224-byte area
''' starting at offset 32. Write and Format call Pin first, and they touch the card only after a PIN
''' is verified. Write stores the code encrypted by funz_txt and padded with spaces, and Read gives
''' it back trimmed.
''' </summary>
Public Class funz_sc

#Region "PROPRIETA'"

    Public Enum ScStatoEnum As Integer
        ErroreDll = -1
        LettoreAssente = 0
        LettorePronto = 1
        SmartCardOk = 2
    End Enum

#End Region

#Region "DLL ESTERNE"

    Declare Function SCardComand Lib "SCARD32" Alias "SCardComand" (ByRef handle As Integer, ByVal cmd As String, ByRef cmdLen As Integer, ByVal dataIn As String, ByRef dataInLen As Integer, ByVal dataOut As String, ByRef dataOutLen As Integer) As Integer
    <System.Runtime.InteropServices.DllImport("msvcrt.dll", EntryPoint:="_controlfp")> _
    Private Shared Function _controlfp(ByVal IN_New As Integer, ByVal IN_Mask As Integer) As Integer
    End Function
    Const _MCW_EW As Integer = 524319
    Const _EM_INVALID As Integer = 16

#End Region

#Region "IN GENERAL"

    ''' <summary>
    ''' Only the first line of the "Card,Info" reply is checked. "error" means no reader, "active"
    ''' means a usable card, and anything else means the reader is ready without a card. A nonzero
    ''' return also means no reader, and an exception from the call gives ErroreDll.
    ''' </summary>
    Public Shared Function Stato() As ScStatoEnum

        Dim scr As String = Space(200)
        Dim risultato As ScStatoEnum

        Try

            Dim lrit As Integer = SCardComand(0, "Card,Info", 0, 0, 0, scr, 200)
            Dim a As Array

            If lrit = 0 Then

                a = Split(scr, vbCrLf)

                If InStr(a(0), "error") > 0 Then
                    risultato = ScStatoEnum.LettoreAssente
                ElseIf InStr(a(0), "active") > 0 Then
                    risultato = ScStatoEnum.SmartCardOk
                Else
                    risultato = ScStatoEnum.LettorePronto
                End If

            Else
                risultato = ScStatoEnum.LettoreAssente
            End If

        Catch ex As Exception
            risultato = ScStatoEnum.ErroreDll
        End Try

        Return risultato


    End Function

#End Region

#Region "LETTURA E SCRITTURA"

    ' Inserisce pin
    Public Shared Function Pin(ByVal servizi As String) As Boolean

        Dim index1 As Integer
        Dim codice_pin As String
        Dim lrit As Integer

        lrit = SCardComand(0, "Card,MemVerifyPin,", 0, 0, 0, 0, 0)

        ' Se il pin e vuoto, vuol dire che la smart è in chiaro
        If lrit = 0 Then Return True

        index1 = InStr(servizi, "<pin:", CompareMethod.Text)

        If index1 > 0 Then

            ' Takes the six characters after the tag, so "<pin:123456>" gives "123456". A shorter
            ' remainder gives a shorter PIN.
            codice_pin = Mid(servizi, index1 + 5, 6)

            lrit = SCardComand(0, "Card,MemVerifyPin," & codice_pin, 0, 0, 0, 0, 0)

            If lrit = 0 Then
                Return True
            Else
                Return False
            End If

        Else

            Return False

        End If

    End Function

    ' Legge codice smart car
    Public Shared Function Read() As String

        Dim buff As String = Space(224)
        Dim k As Integer

        k = SCardComand(0, "Card,MemRead,32,224", 0, 0, 0, buff, 224)

        If k = 0 Then
            ' On any nonzero return an empty string comes back, the same result as a blank card.
            Return Trim(buff)
        End If

        Return ""

    End Function

    ' Scrive codice  
    Public Shared Function Write(ByVal codice As String, ByVal servizi As String) As Integer

        Dim ris, codice_crit As String

        ' -1 is returned before any write when Pin fails, so the card is left untouched.
        If funz_sc.Pin(servizi) = False Then Return -1

        codice_crit = funz_txt.EncryptString128Bit(codice, funz_txt.TipoCri.Sc)
        ' Padding to 224 characters makes the write cover the whole area, wiping any longer
        ' earlier code. An encrypted code longer than 224 characters makes Space throw.
        codice_crit += Space(224 - Len(codice_crit))

        ris = SCardComand(0, "Card,MemWrite,32,224", 0, codice_crit, Len(codice_crit), 0, 0)
        If ris = 0 Then
            Return 0
        Else
            Return CInt(ris)
        End If

    End Function

    ' Formattazione della smart
    Public Shared Function Format(ByVal servizi As String) As Integer

        Dim ris, buffWrite As String

        If funz_sc.Pin(servizi) = False Then Return -1

        buffWrite = Space(224)

        ' Writes 224 spaces over the area Write uses, so Read then returns an empty string.
        ris = SCardComand(0, "Card,MemWrite,32,224", 0, buffWrite, Len(buffWrite), 0, 0)
        If ris = 0 Then
            Return 0
        Else
            Return CType(ris, Integer)
        End If

    End Function

#End Region

#Region "ALTRE FUNZ"

    ' Previene l'errore sui valori anche minimal su divisioni
    ' Da mettere all'avvio
    Public Shared Sub FixFPU()
        ' Sets the floating-point exception bits selected by _MCW_EW to _EM_INVALID through the C
        ' runtime. This setting is per thread, so it must run on the thread that does the
        ' arithmetic.
        _controlfp(_MCW_EW, _EM_INVALID)
    End Sub

    Public Shared Sub Controllo(ByVal Fr As Fr_Home)

    End Sub

#End Region

End Class
