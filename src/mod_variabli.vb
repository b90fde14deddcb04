Module mod_variabli
    ''' <summary>
    ''' The printer price list ("name=price;") that timer_extra reads, from aspetto_12.
    ''' </summary>
    Public prezzo_stampante As String
End Module
