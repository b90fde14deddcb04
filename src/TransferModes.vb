''' <summary>
''' How the virtual printer hands a job's INI to the client ("Transfer Mode" in its registry key).
''' </summary>
Public Enum TransferModes
    ThroughCommandLine = 0
End Enum
