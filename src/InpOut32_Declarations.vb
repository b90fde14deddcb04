''' <summary>
''' Reads the parallel port (the coin box on LPT1) through inpout32.
''' </summary>
Module InpOut32_Declarations
    Public Declare Function Inp Lib "inpout32.dll" Alias "Inp32" (ByVal PortAddress As Short) As Short
End Module
