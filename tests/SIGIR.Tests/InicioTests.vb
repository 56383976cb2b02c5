Public Class InicioTests
    <Fact>
    Sub Configuracion_exige_todos_los_campos_y_guarda_config_cfn_que_el_inicio_lee()
        IO.File.Delete("config.cfn")
        Dim f = Formas.Configuracion
        f.Show()
        f.Servidor.Text = "127.0.0.1," & Environment.GetEnvironmentVariable("PUERTO_SQL")
        f.usuario.Text = "sa"
        f.Clave.Text = "x"
        f.SERVIDORFTP.Text = URLImagenes
        Assert.Equal({"Error: Todos los campos son Obligatorios"}, Mensajes(Sub() f.GuardarConfiguracion.PerformClick()))
        Assert.False(IO.File.Exists("config.cfn"))

        f.BaseDeDatos.Text = "SIGIR"
        Assert.StartsWith("Configuración guardada", Mensajes(Sub() f.GuardarConfiguracion.PerformClick()).Single())
        ' Closing ended the program: take the quit message it left, so later tests' loops run.
        Application.DoEvents()
        Dim config = New funciones().cargarConfiguracion()
        Assert.Equal({CadenaSQL, URLImagenes}, config.Take(2))
        Assert.True(New conexion().conectar(config(0)))
    End Sub

    <Fact>
    Sub Login_entra_con_admin_y_rechaza_una_clave_invalida()
        Dim principal = Iniciar()
        Assert.Equal({"Usuario o clave invalida"}, Entrar("admin", "otra"))
        Assert.Empty(Entrar("admin", "admin"))
        Assert.EndsWith("SIGIR - Gestion - Administrador - Administrador", principal.Text)
        Assert.True(principal.Visible)
    End Sub

    <Fact>
    Sub ArchivosConfig_cifra_y_descifra_como_los_archivos_de_configuracion()
        Iniciar()
        Dim f = Formas.ArchivosConfig
        f.Show()
        f.codigo.Text = "Data Source=x@@@@http://y"
        f.Encriptar.PerformClick()
        Assert.Equal(New funciones().Encriptar("Data Source=x@@@@http://y"), f.codigo.Text)
        f.Desencriptar.PerformClick()
        Assert.Equal("Data Source=x@@@@http://y", f.codigo.Text)
        f.codigo.Text = "hola"
        Assert.Equal({"Ya esta desencriptado"}, Mensajes(Sub() f.Desencriptar.PerformClick()))
    End Sub

    <Fact>
    Sub runQuery_de_una_consulta_que_falla_avisa_y_devuelve_False()
        Dim principal = Iniciar()
        Dim resultado As Boolean = True
        Dim textos = Mensajes(Sub() resultado = principal.CN.runQuery("update noexiste set a = 1"))
        Assert.False(resultado)
        Assert.StartsWith("Error SQL4:", textos.Single())
    End Sub
End Class
