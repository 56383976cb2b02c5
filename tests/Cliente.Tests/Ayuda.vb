''' <summary>
''' Helpers of the tests: the commanding server as the test plays it, on 127.0.0.1 at a free port
''' that config2.cfn points at, and a loop that pumps the form messages while waiting.
''' </summary>
Module Ayuda
    ' Servers and connections stay open until the tests end: a closed connection restarts the
    ' kiosk program.
    Private ReadOnly abiertos As New List(Of Object)

    Function Esperar(condicion As Func(Of Boolean), Optional segundos As Double = 5) As Boolean
        Dim limite = Date.Now.AddSeconds(segundos)
        While Not condicion() And Date.Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return condicion()
    End Function

    ' Runs the action with a cerrarCliente.bat that leaves a file behind; tells whether it ran.
    Function CierraConBat(accion As Action) As Boolean
        IO.File.WriteAllText("cerrarCliente.bat", "#!/bin/sh" & vbLf & "touch cerrado" & vbLf)
        Diagnostics.Process.Start("chmod", "+x cerrarCliente.bat").WaitForExit()
        IO.File.Delete("cerrado")
        accion()
        Return Esperar(Function() IO.File.Exists("cerrado"), 2)
    End Function

    ' Shows the form with the message loop's context, as Application.Run gives it.
    Sub Mostrar(f As Form)
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        f.Show()
    End Sub

    Class Servidor
        Private ReadOnly escucha As Net.Sockets.TcpListener
        Private conexion As Net.Sockets.Socket
        Public ReadOnly Puerto As Integer

        Sub New(Optional escuchar As Boolean = True)
            Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            libre.Start()
            Puerto = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
            libre.Stop()
            escucha = New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Puerto)
            If escuchar Then escucha.Start()
            IO.File.WriteAllText("config2.cfn", New funciones().Encriptar("@@@@127.0.0.1@@@@" & Puerto))
            abiertos.Add(Me)
        End Sub

        Sub Escuchar()
            escucha.Start()
        End Sub

        Function Conectado(Optional segundos As Integer = 5) As Boolean
            If conexion Is Nothing AndAlso Esperar(Function() escucha.Pending, segundos) Then conexion = escucha.AcceptSocket()
            Return conexion IsNot Nothing
        End Function

        Sub Enviar(comando As String)
            Assert.True(Conectado())
            conexion.Send(Text.Encoding.UTF8.GetBytes(comando))
        End Sub

        ' Sends a command and returns what the client answers to it.
        Function Pedir(comando As String) As String
            Return Recibir(Sub() Enviar(comando))
        End Function

        ' Runs the action and returns what the client sends after it.
        Function Recibir(accion As Action) As String
            Assert.True(Conectado())
            accion()
            Esperar(Function() conexion.Available > 0)
            Esperar(Function() False, 0.3)
            Dim datos(conexion.Available - 1) As Byte
            conexion.Receive(datos)
            Return Text.Encoding.UTF8.GetString(datos)
        End Function
    End Class
End Module
