''' <summary>
''' Holds the UUID that JsonPost sends with every telemetry message.
''' </summary>
Module GlobalVars
    Public UUID As String
End Module
