''' <summary>
''' Cliente TCP del servidor de comandos. Los eventos se lanzan en el hilo que llamó a Conectar
''' (el del formulario), porque sus manejadores escriben en el formulario.
''' </summary>
Public Class Cliente
    Public IPDelHost As String
    Public PuertoDelHost As String
    Public Event DatosRecibidos(datos As String)
    Public Event ConexionTerminada()

    Private conexion As Net.Sockets.TcpClient
    Private contexto As Threading.SynchronizationContext

    ''' <summary>
    ''' Se conecta en el acto; si el servidor no responde lanza la excepción al que llama.
    ''' </summary>
    Public Sub Conectar()
        conexion = New Net.Sockets.TcpClient()
        conexion.Connect(IPDelHost, CInt(PuertoDelHost))
        contexto = Threading.SynchronizationContext.Current
        Dim lector As New Threading.Thread(AddressOf Recibir)
        lector.IsBackground = True
        lector.Start(conexion)
    End Sub

    Public Sub EnviarDatos(datos As String)
        If conexion Is Nothing OrElse Not conexion.Connected Then Return
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(datos)
        conexion.GetStream().Write(bytes, 0, bytes.Length)
    End Sub

    Private Sub Recibir(tcp As Object)
        Dim buffer(8191) As Byte
        Dim leidos As Integer
        Do
            Try
                leidos = CType(tcp, Net.Sockets.TcpClient).GetStream().Read(buffer, 0, buffer.Length)
            Catch ex As Exception
                leidos = 0
            End Try
            If leidos = 0 Then
                Avisar(Sub() RaiseEvent ConexionTerminada())
                Exit Do
            End If
            Dim datos As String = Text.Encoding.UTF8.GetString(buffer, 0, leidos)
            Avisar(Sub() RaiseEvent DatosRecibidos(datos))
        Loop
    End Sub

    Private Sub Avisar(evento As Action)
        If contexto Is Nothing Then
            evento()
        Else
            contexto.Post(Sub(o) evento(), Nothing)
        End If
    End Sub
End Class
