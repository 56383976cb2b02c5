Public Class ClienteTests
    <Fact>
    Sub Sin_config2_cfn_abre_Configuracion_que_valida_el_puerto_y_guarda_lo_que_el_inicio_lee()
        IO.File.Delete("config2.cfn")
        Dim inicio = Global.Cliente.My.MyProject.Forms.Inicial
        Mostrar(inicio)
        ' Single throws unless exactly one Configuracion is open, so this checks that a start
        ' without config2.cfn opened exactly one.
        Dim f = Application.OpenForms.OfType(Of Configuracion).Single()
        ' Without a server there is no tray icon: minimizing (which reaches esconderVentana under a window
        ' manager) and closing still work, and closing runs cerrarCliente.bat.
        inicio.WindowState = FormWindowState.Minimized
        Application.DoEvents()
        ' CierraConBat's script touches "cerrado", so True means closing the window ran
        ' cerrarCliente.bat within 2 seconds.
        Assert.True(CierraConBat(Sub() inicio.Close()))
        f.IP.Text = "127.0.0.1"
        f.Puerto.Text = "ocho"
        ' Mensajes answers the box and returns its text; "ocho" is not numeric. The doubled space
        ' is part of the text the form shows.
        Assert.Equal({"Error: Los campos  puerto son númericos y obligatorios "}, Mensajes(Sub() f.GuardarConfiguracion.PerformClick()))
        f.Puerto.Text = "8555"
        ' Nothing listens on 8555; the next start only has to log that address.
        Assert.Equal({"Configuración guarda exitosamente"}, Mensajes(Sub() f.GuardarConfiguracion.PerformClick()))
        ' Closing ended the program: take the quit message it left, so later tests' loops run.
        Application.DoEvents()
        ' The next start reads config2.cfn and tries that server.
        Dim otra As New Inicial
        Mostrar(otra)
        ' Host and port appear with non-digits between them, which shows the start decrypted and
        ' read the file just saved.
        Assert.Matches("127\.0\.0\.1\D+8555", otra.LogTextBox.Text)
        otra.Close()
    End Sub

    <Fact>
    Sub Inicial_sin_servidor_lo_anota_sigue_con_sus_botones_y_se_conecta_solo_cuando_aparece()
        ' The port is reserved and written to config2.cfn, but the listener stays stopped, so the
        ' form's first connect fails.
        Dim servidor As New Servidor(escuchar:=False)
        Dim f As New Inicial
        Mostrar(f)
        Dim aviso = "Error: No hay conexión con el servidor (127.0.0.1:" & servidor.Puerto & ")"
        Assert.Contains(aviso, f.LogTextBox.Text)
        ' Year and Month are joined without zero padding, so a single-digit month gives a single
        ' digit in the name.
        Assert.Contains(aviso, IO.File.ReadAllText("logs/log-" & Date.Now.Year & Date.Now.Month & ".txt"))
        f.Button4.PerformClick()
        Assert.False(f.IsDisposed)
        servidor.Escuchar()
        ' The listener only starts now; Conectado accepts the client's own later connection,
        ' allowing up to 11 seconds instead of 5.
        Assert.True(servidor.Conectado(11))
        Assert.True(Esperar(Function() f.conectadoAlServidor))
    End Sub

    <Fact>
    Sub Inicial_contesta_los_comandos_del_dispensador_DT_y_sus_botones()
        Dim servidor As New Servidor
        Dim f As New Inicial
        Mostrar(f)
        Assert.Equal("I@NO@Error abriendo el puerto ", servidor.Pedir("DT@@inciarTarjeta"))
        ' Button4 makes the client send unprompted, so Recibir takes what arrives after the click
        ' rather than answering a command.
        Assert.Equal("I@OK@", servidor.Recibir(Sub() f.Button4.PerformClick()))
        Assert.Matches("^AC@OK@Check Pass OK@[0-9A-F]+@$", servidor.Pedir("DT@COM7@tarjetaACTIVE"))
        Assert.Equal("TW@OK@OK@T-0001@", servidor.Pedir("DT@T-0001@tarjetaWRITE"))
        ' A sector read gives 16 data bytes (Type 17 counts the echoed subcommand too), so the 6
        ' characters of T-0001 are followed by 10 NULs.
        Assert.Equal("TR@OK@T-0001" & New String(ChrW(0), 10) & "@", servidor.Pedir("DT@COM7@tarjetaREAD"))
        Assert.StartsWith("GS@OK@", servidor.Pedir("DT@COM7@getSensorStatus"))
        ' The Select is lazy: each command is sent and answered while Assert.Equal enumerates it,
        ' one at a time and in order.
        Assert.Equal({"MR@OK@", "MG@OK@", "MR2@OK@", "ME@OK@"}, {"tarjetaRFID", "tarjetaGATE", "tarjetaRFID2", "tarjetaERROR"}.Select(Function(c) servidor.Pedir("DT@COM7@" & c)))
    End Sub

    <Fact>
    Sub Inicial_contesta_los_comandos_del_lector_VT()
        Dim servidor As New Servidor
        Dim f As New Inicial
        Mostrar(f)
        Assert.Equal("I2@OK@", servidor.Pedir("VT@COM7@inciarTarjeta"))
        ' Starting the dispenser afterwards leaves the reader's commands on the reader's port.
        Assert.Equal("I@OK@", servidor.Pedir("DT@COM8@inciarTarjeta"))
        Assert.StartsWith("GS2@OK@", servidor.Pedir("VT@COM7@getSensorStatus"))
        Assert.Equal("WRITETV@OK@", servidor.Pedir("VT@COM7@tarjetaWrite"))
        Assert.Matches("^READTV@OK@[0-9A-F]+_-\x00{15}_\x00{16}$", servidor.Pedir("VT@COM7@tarjetaRead"))
        Assert.Equal("VT_TD@OK@", servidor.Pedir("VT@COM7@tarjetaDEVOLVER"))
        Assert.Equal("VT_TC@OK@", servidor.Pedir("VT@COM7@tarjetaCAPTURAR"))
    End Sub

    <Fact>
    Sub Inicial_con_otra_clave_de_tarjeta_no_autentica()
        Dim servidor As New Servidor
        Dim f As New Inicial
        Mostrar(f)
        ' The setting is shared by the whole run, so the Finally restores the original key for
        ' later tests.
        Dim clave = Global.Cliente.My.MySettings.Default.ClaveTarjetas
        Global.Cliente.My.MySettings.Default.ClaveTarjetas = "01-02-03-04-05-06"
        Try
            servidor.Pedir("DT@COM7@inciarTarjeta")
            ' The key is shown as its hex digits without the dashes: 01-02-03-04-05-06 becomes
            ' 010203040506.
            Assert.StartsWith("AC@NO@Error auteticando  en la tarjeta PASSS = 010203040506", servidor.Pedir("DT@COM7@tarjetaACTIVE"))
            servidor.Pedir("VT@COM7@inciarTarjeta")
            ' The card is still given back or kept, and those replies say so.
            Assert.StartsWith("VT_TD@OK@READTV@NO@Error check Password", servidor.Pedir("VT@COM7@tarjetaRead"))
            Assert.StartsWith("VT_TC@OK@WRITETV@NO@Error check Password", servidor.Pedir("VT@COM7@tarjetaWrite"))
        Finally
            Global.Cliente.My.MySettings.Default.ClaveTarjetas = clave
        End Try
    End Sub

    <Fact>
    Sub InterfaceCliente_muestra_lo_que_manda_el_servidor_guarda_los_codigos_y_sale_sin_error()
        Dim servidor As New Servidor
        Dim f As New InterfaceCliente
        Mostrar(f)
        ' InterfaceCliente opens the DispensadorForm itself; Last takes the newest one in case an
        ' earlier test left another open.
        Dim pantalla = Application.OpenForms.OfType(Of DispensadorForm).Last()
        Assert.True(Esperar(Function() pantalla.iniciaPresentacion, 10))
        servidor.Enviar("activarMueble:bienvenida.mp4:Bienvenido")
        Assert.True(Esperar(Function() pantalla.TEXTO.Text = "Bienvenido"))
        Assert.Equal("bienvenida.mp4", pantalla.VIDEO.URL)
        ' The player's end of the video runs the form's end-of-video logic.
        Assert.True(Esperar(Function() Not resetVarBeforeVideo, 10))
        servidor.Enviar("INFO:Pase")
        Assert.True(Esperar(Function() pantalla.TEXTO.Text = "Pase"))
        servidor.Enviar("desactivarMueble")
        ' After desactivarMueble, the text is cleared and the background is set to black.
        Assert.True(Esperar(Function() pantalla.TEXTO.Text = "" And pantalla.BackColor.ToArgb = Drawing.Color.Black.ToArgb))

        IO.File.Delete("codigo.txt")
        pantalla.codigoDeBarras.Text = "7701234"
        ' Soltar raises OnKeyUp through reflection, and ReadAllLines must give exactly one line,
        ' so the file holds only the scanned code.
        Soltar(pantalla.codigoDeBarras, Keys.Enter)
        Assert.Equal({"7701234"}, IO.File.ReadAllLines("codigo.txt"))
        ' A code that can't be saved is logged.
        Dim log = "logs/log-" & Date.Now.Year & Date.Now.Month & ".txt"
        ' The log is deleted first, so the Contains below can only match the entry written by this
        ' failed save.
        IO.File.Delete(log)
        IO.File.Delete("codigo.txt")
        ' A directory named codigo.txt makes writing the file fail; it is removed again right
        ' after the key.
        IO.Directory.CreateDirectory("codigo.txt")
        pantalla.codigoDeBarras.Text = "7705678"
        Soltar(pantalla.codigoDeBarras, Keys.Enter)
        IO.Directory.Delete("codigo.txt")
        Assert.Contains("7705678", IO.File.ReadAllText(log))

        ' The menu item is held in a non-public instance field, so it is read through reflection.
        Dim salir = CType(GetType(InterfaceCliente).GetField("_menuExit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), ToolStripMenuItem)
        ' terminarConexion leaves this flag so that the close of its restart skips the batch file.
        f.nollamarBAT = True
        ' With nollamarBAT set, closing must not run the batch file, so CierraConBat returns False
        ' while the form still ends up disposed.
        Assert.False(CierraConBat(Sub() salir.PerformClick()))
        Assert.True(f.IsDisposed)
    End Sub
End Class
