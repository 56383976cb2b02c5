Public Class InicioTests
    <Fact>
    Sub Sin_config_cfn_abre_Configuracion_que_exige_todos_los_campos_y_guarda_lo_que_el_inicio_lee()
        IO.File.Delete("config.cfn")
        Dim principal = Arrancar()
        Dim f = Formas.Configuracion
        Assert.True(f.Visible)
        Assert.False(principal.Visible)
        f.Servidor.Text = "127.0.0.1," & Environment.GetEnvironmentVariable("PUERTO_SQL")
        f.usuario.Text = "sa"
        f.Clave.Text = "x"
        f.ServidorImagenes.Text = URLImagenes
        ' The database name is still empty, so the save is refused and, as the next line checks,
        ' no config.cfn is written.
        Assert.Equal({"Error: Todos los campos son Obligatorios"}, Mensajes(Sub() f.GuardarConfiguracion.PerformClick()))
        Assert.False(IO.File.Exists("config.cfn"))

        f.BaseDeDatos.Text = "SIGIR"
        Assert.StartsWith("Configuración guardada", Mensajes(Sub() f.GuardarConfiguracion.PerformClick()).Single())
        ' The next start reads config.cfn, connects and opens Login.
        Arrancar()
        Assert.True(Formas.Login.Visible)
        Assert.Empty(Entrar("admin", "admin"))
    End Sub

    <Fact>
    Sub Login_muestra_la_ventana_principal_solo_al_entrar_con_admin_y_rechaza_una_clave_invalida()
        Dim principal = Iniciar(entrarComoAdmin:=False)
        Assert.True(Formas.Login.Visible)
        Assert.False(principal.Visible)
        ' After a wrong password the main form stays hidden; only a valid login shows it.
        Assert.Equal({"Usuario o clave invalida"}, Entrar("admin", "otra"))
        Assert.False(principal.Visible)
        Assert.Empty(Entrar("admin", "admin"))
        Assert.EndsWith("SIGIR - Gestion - Administrador - Administrador", principal.Text)
        Assert.True(principal.Visible)
    End Sub

    <Fact>
    Sub ArchivosConfig_cifra_y_descifra_como_los_archivos_de_configuracion()
        Dim principal = Iniciar()
        principal.ArchivosConfigToolStripMenuItem.PerformClick()
        ' The main form is disabled while ArchivosConfig is open and enabled again after it
        ' closes.
        Assert.False(principal.Enabled)
        Dim f = Formas.ArchivosConfig
        f.codigo.Text = "Data Source=x@@@@http://y"
        f.Encriptar.PerformClick()
        Assert.Equal(New funciones().Encriptar("Data Source=x@@@@http://y"), f.codigo.Text)
        f.Desencriptar.PerformClick()
        Assert.Equal("Data Source=x@@@@http://y", f.codigo.Text)
        f.codigo.Text = "hola"
        ' "hola" is not encrypted text, so decrypting it only shows this message.
        Assert.Equal({"Ya esta desencriptado"}, Mensajes(Sub() f.Desencriptar.PerformClick()))
        f.Close()
        Assert.True(principal.Enabled)
    End Sub

    <Fact>
    Sub runQuery_de_una_consulta_que_falla_avisa_y_devuelve_False()
        Dim principal = Iniciar()
        Dim resultado As Boolean = True
        ' The table does not exist. runQuery shows a message box that Mensajes answers, and it
        ' returns False instead of throwing.
        Dim textos = Mensajes(Sub() resultado = principal.CN.runQuery("update noexiste set a = 1"))
        Assert.False(resultado)
        Assert.StartsWith("Error SQL4:", textos.Single())
    End Sub
End Class
