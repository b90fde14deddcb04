''' <summary>
''' The station's settings and state, shared by every form through FrHome.var.
''' </summary>
Public Class sw_var

    ''' <summary>
    ''' Each of these four enums numbers its members from 0 in written order, and each style field
    ''' below starts at its first member, so all four hold 0 in a new instance; inserting a member
    ''' ahead of others shifts what any number converted to the enum means.
    ''' </summary>
    Enum StyleCol_Enum
        Blu
        Verde
        Rosso
    End Enum

    Enum StylePos_Enum
        Destra
        Sinistra
    End Enum

    Enum StyleNav_Enum
        Sopra
        Sotto
    End Enum

    Enum StyleFre_Enum
        Image
        WallPaper
    End Enum

    ''' <summary>
    ''' These are instance fields, not Shared ones, so each New sw_var starts again from these
    ''' values.
    ''' </summary>
    Public nomesw As String = "InterNavClient"
    Public interTitolo As String = ""
    Public load As Boolean = False

    'connessione
    Public pos_nome As String = ""
    Public tcp_srv_ip As String = ""
    Public tcp_srv_porta As Integer = 0
    Public tcp_srv_key As String = ""
    Public tcp_handle As Integer = 0
    Public websrv1 As String = ""
    Public webok1 As Boolean = False

    'password
    Public pwd_sblocco As String = ""
    Public pwd_dati As String = ""
    Public pwd_web As String = ""

    'aspetto
    Public aspetto_01 As String = ""
    Public aspetto_02 As String = ""
    Public aspetto_03 As String = ""
    Public aspetto_04 As String = ""
    Public aspetto_05 As String = ""
    Public aspetto_06 As String = ""
    Public aspetto_07 As String = ""
    Public aspetto_08 As String = ""
    Public aspetto_12 As String = ""
    Public aspetto_13 As String = ""
    Public Scommesse_txt As String = ""
    Public messaggio_logout As String = ""
    Public processo_client As String = ""
    Public style_col As StyleCol_Enum = StyleCol_Enum.Blu
    Public style_pos As StylePos_Enum = StylePos_Enum.Destra
    Public style_nav As StyleNav_Enum = StyleNav_Enum.Sopra
    Public style_wrk As StyleFre_Enum = StyleFre_Enum.Image
    Public messaggio_tempo_rim As Boolean = False
    Public mex As Boolean = False

    'cliente
    Public Cliente_TipoId As Integer = 0
    Public Cliente_TipoLogin As Integer = 0
    Public Cliente_Nome As String = ""
    Public Cliente_Cognome As String = ""
    Public Cliente_Saldo As Double = 0
    Public Cliente_Residuo As String = ""
    Public Cliente_Sicurezza As String = ""
    Public Cliente_Software_Tipo As String = ""
    Public Cliente_Software_Txt As String = ""
    Public Cliente_a_debito As String = ""
    Public client_in_uso As Boolean = False
    Public cambia_password As String = ""
    Public cambia_password_chiedi As Boolean = False
    Public credito_cliente As String = ""
    Public saldo_prepagata As String = ""
    Public crrs As Boolean = False

    'gettoniera
    Public gettoniera As String = ""
    Public gettoniera_tipo As String = ""
    Public Gettoniera_TipoId As Integer = 0
    Public Gettoniera_TipoLogin As Integer = 0
    Public Gettoniera_Nome As String = ""
    Public Gettoniera_Cognome As String = ""
    ''' <summary>
    ''' This field is an Integer, unlike the Double Cliente_Saldo, so converting a customer balance
    ''' into it with CInt or an implicit conversion rounds to a whole number, with halves going to
    ''' the nearest even one.
    ''' </summary>
    Public Gettoniera_Saldo As Integer = 0

    'stampa
    Public prezzo_stampante As String = ""
    ''' <summary>
    ''' The list is made with each instance, so it is empty, not Nothing, until code fills or
    ''' replaces it; it holds untyped Objects.
    ''' </summary>
    Public stampa_array_file As New ArrayList
    Public stampa_pagine As Integer = 0
    Public stampa_copie As Integer = 0
    Public stampa_tot As Integer = 0
    Public stampa_stampante As String = ""

    'wifi
    Public wifi As Boolean = False
    Public wifi_nas As String = ""
    Public wifi_tempo_max As Single = 0

End Class
