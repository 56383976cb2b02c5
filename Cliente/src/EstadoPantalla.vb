''' <summary>
''' Module-level globals that any project code can read and write; InterfaceCliente's socket handler
''' sets them from server commands.
''' </summary>
Module EstadoPantalla
    Public VIDEOENPROGRESO As Boolean = False
    Public MUEBLEACTIVADO As Boolean = True
    Public INFO As String
    Public resetVarBeforeVideo As Boolean = False
    Public DATO1 As String
    Public DATO2 As String

    Public PLACAc As String = ""
    Public camaraWeb As Boolean = False
    Public VIDEO As String
    Public BotonAyuda As Boolean = False
End Module
