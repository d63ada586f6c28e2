''' <summary>
''' updating is True while the program itself fills controls; handlers that react to the user
''' leave at once then. The main window clears it at the end of init and sets it again in beenden.
''' </summary>
Public Module init
    Public updating As Boolean = True
End Module
