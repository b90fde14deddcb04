''' <summary>
''' Moves a colour in hue, lightness and saturation, for the gradients of FxButton and FxPanel.
''' </summary>
Public Class HLSRGB

    ''' <summary>
    ''' The colour with hue turned by h degrees and lightness and saturation raised by l and s
    ''' (fractions from -1 to 1), each kept in range; alpha stays.
    ''' </summary>
    Public Function TrasformaColore(ByVal colore As Color, ByVal h As Double, ByVal l As Double, ByVal s As Double) As Color
        Dim hue As Double = (colore.GetHue() + h) Mod 360
        If hue < 0 Then hue += 360
        Dim lum As Double = Math.Max(0, Math.Min(1, colore.GetBrightness() + l))
        Dim sat As Double = Math.Max(0, Math.Min(1, colore.GetSaturation() + s))

        Dim q As Double = If(lum < 0.5, lum * (1 + sat), lum + sat - lum * sat)
        Dim p As Double = 2 * lum - q
        Dim k As Double = hue / 360
        Return Color.FromArgb(colore.A, Canale(p, q, k + 1 / 3), Canale(p, q, k), Canale(p, q, k - 1 / 3))
    End Function

    Private Function Canale(ByVal p As Double, ByVal q As Double, ByVal t As Double) As Integer
        If t < 0 Then t += 1
        If t > 1 Then t -= 1
        Dim v As Double
        If t < 1 / 6 Then
            v = p + (q - p) * 6 * t
        ElseIf t < 1 / 2 Then
            v = q
        ElseIf t < 2 / 3 Then
            v = p + (q - p) * (2 / 3 - t) * 6
        Else
            v = p
        End If
        Return CInt(Math.Round(Math.Max(0, Math.Min(1, v)) * 255))
    End Function

End Class
