''' <summary>
''' Pide la conexión a SQL Server y la URL del servidor de imágenes, y las guarda cifradas en
''' config.cfn como "cadena de conexión@@@@URL", que es lo que lee funciones.cargarConfiguracion.
''' </summary>
Public Class Configuracion
    Private Sub GuardarConfiguracion_Click(sender As Object, e As EventArgs) Handles GuardarConfiguracion.Click
        If Servidor.Text <> "" And BaseDeDatos.Text <> "" And usuario.Text <> "" And Clave.Text <> "" And ServidorImagenes.Text <> "" Then
            Try
                Dim cadena As String = "Data Source=" & Servidor.Text & ";Initial Catalog=" & BaseDeDatos.Text & ";User ID=" & usuario.Text & ";Password=" & Clave.Text
                IO.File.WriteAllText("config.cfn", inicial.FG.Encriptar(cadena & "@@@@" & ServidorImagenes.Text))
                MsgBox("Configuración guardada exitosamente, vuelva a iniciar el programa")
            Catch ex As Exception
                MsgBox("Imposible crear el archivo config.cfn")
            End Try
            Me.Close()
        Else
            MsgBox("Error: Todos los campos son Obligatorios")
        End If
    End Sub
    ''' <summary>
    ''' Cerrar esta ventana termina el programa; la configuración se lee al iniciar.
    ''' </summary>
    Private Sub Configuracion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
    Private Sub Servidor_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles Servidor.KeyPress, BaseDeDatos.KeyPress, usuario.KeyPress, Clave.KeyPress, ServidorImagenes.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
