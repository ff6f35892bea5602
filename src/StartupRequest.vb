''' <summary>
''' Holds the routine code that the start menu opens once shown.
''' </summary>
Module StartupRequest
    Public Target As String = ""
End Module
