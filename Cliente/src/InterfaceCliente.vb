' Runs the client's main form. At load it reads the saved configuration and then either connects
' to the server socket from the tray or opens the configuration window; DispensadorForm is shown
' in both cases. Text commands arriving on the socket are split on colons and copied into the
' EstadoPantalla globals. A failed connect starts the ConectarSocket timer, which retries until
' conectadoAlServidor becomes True, but a dropped connection restarts the whole application.
' Messages go through LOG into a size-bounded text box, and closing the form runs a shutdown batch
' file unless the close comes from that restart.
Imports System.ComponentModel
Public Class InterfaceCliente

  Dim WithEvents WinSockCliente As New Cliente
  Public FC As New funciones
  Public sIP, sPuerto, sIDCamara, sURLCamara, sURLCAM, sURLUSUARIO, sURLCLAVE, sPuertoSalida, SERVIDORWEB, USUARIOWEB, CLAVEWEB As String
  Public config(6) As String
  Public conectadoAlServidor As Boolean = False
  Public esperaDelServidor, esperadeCopiarFotos, esperaDelServidorArchivos, esperaDelServidorWEB As Boolean
  ''' <summary>
  ''' Counts failed connects but never past one, so the error is logged on the first failure and
  ''' later retries stay silent.
  ''' </summary>
  Public cuentas = 0
  ''' <summary>
  ''' Character limit for LogTextBox, set to 10000 at load; see LOG.
  ''' </summary>
  Public logMaximo As Integer
  Private Sub InterfaceCliente_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Turns off the WinForms cross-thread check, so socket events raised on another thread can
    ' write to LogTextBox and Tray directly.
    Control.CheckForIllegalCrossThreadCalls = False
    logMaximo = 10000
    esperaDelServidor = False
    FC = New funciones
    config = FC.cargarConfiguracion()
    ' config(1) holds the server IP and config(2) the port. An empty IP opens the configuration
    ' window instead of connecting, and the tray icon is then never created.
    If config(1) <> "" Then
      sIP = config(1)
      sPuerto = config(2)
      esconderApp()
      ConectarAlSocket()
    Else
      CargarConfig()
    End If
    ' Opened in both branches, whether or not a connection was attempted.
    Dim pantalla As New DispensadorForm
    pantalla.Show()
  End Sub

    Private Sub WinSockCliente_DatosRecibidos(ByVal datos As String) Handles WinSockCliente.DatosRecibidos
        LOG("Datos recibidos  " + datos)
        ' Commands are colon-separated with the command name first, and fields are read by
        ' position. For example, 'activarMueble:v1:i1' sets VIDEO to v1 and INFO to i1 and starts
        ' the webcam. Each If is tested separately, so only the block matching the command acts.
        Dim PARAMETROS = datos.Split(":"c)
        If PARAMETROS(0) = "iniciarWebCam" Then
            activarWebCam()
        End If
        If PARAMETROS(0) = "detenerCamara" Then
            detenerCamara()
        End If
        If PARAMETROS(0) = "tomarFoto" Then
            tomarFoto(PARAMETROS(1))
        End If
        If PARAMETROS(0) = "activarMueble" Then
            VIDEO = PARAMETROS(1)
            INFO = PARAMETROS(2)
            activarWebCam()
            resetVarBeforeVideo = True
        End If
        If PARAMETROS(0) = "desactivarMueble" Then
            ' Clears every field that activarMueble or inicioVideoR can set, plus DATO1 and DATO2.
            INFO = ""
            DATO1 = ""
            DATO2 = ""
            VIDEO = ""
            resetVarBeforeVideo = False
        End If
        If PARAMETROS(0) = "desactivarMueble" Then
            INFO = ""
            DATO1 = ""
            DATO2 = ""
            VIDEO = ""
            resetVarBeforeVideo = False
        End If
        If PARAMETROS(0) = "INFO" Then
            INFO = PARAMETROS(1)

        End If
        If PARAMETROS(0) = "inicioVideoR" Then
            VIDEO = PARAMETROS(1)
            INFO = PARAMETROS(2)
            ' Only the exact text 'Si' in the fourth field sets the flag; any other value clears
            ' it.
            If PARAMETROS(3) = "Si" Then
                resetVarBeforeVideo = True
            Else
                resetVarBeforeVideo = False
            End If
        End If

    End Sub
    Public Sub activarWebCam()
        Try

        Catch ex As Exception

        End Try
    End Sub
    Public Sub detenerCamara()
        Try

        Catch ex As Exception

        End Try
    End Sub
    Public Sub tomarFoto(URL As String)

    End Sub
    ''' <summary>
    ''' Connects with the sIP and sPuerto set at load. conectadoAlServidor becomes True only after
    ''' Conectar and the tray update both succeed; any exception before that lands in the Catch,
    ''' which starts the retry timer.
    ''' </summary>
    Public Sub ConectarAlSocket()
    LOG("Intentando conectase al socket")
    Try
      With WinSockCliente
        .IPDelHost = sIP
        .PuertoDelHost = sPuerto
        .Conectar()
        LOG("Conectado al servidor " + sIP + " por el puerto " + sPuerto + "")
        Tray.Text = "Conectados " + sIP + ":" + sPuerto + ""
        conectadoAlServidor = True
      End With
    Catch ex As Exception
      ' The timer's Tick calls back here while conectadoAlServidor is False, so attempts repeat
      ' every interval until the server answers.
      ConectarSocket.Start()
      If cuentas = 0 Then
        LOGE("Error: No hay conexión con el servidor (" + sIP + ":" + sPuerto + ")  ")
        LOG("NOTA: La conexión se restablecera cuando el servidor este en línea nuevamente")
        cuentas = cuentas + 1
      End If
      ' Kept in its own Try so that a failure while setting the tray text cannot escape the Catch
      ' block.
      Try
        Tray.Text = "Desconectados  " + sIP + ": " + sPuerto
      Catch ex2 As Exception
      End Try
    End Try
  End Sub
  ''' <summary>
  ''' Passes the value straight to the socket client without checking conectadoAlServidor first.
  ''' </summary>
  Public Sub enviarAlServidor(Str)
    WinSockCliente.EnviarDatos(Str)
  End Sub
  Private Sub ConectarSocket_Tick(sender As Object, e As EventArgs) Handles ConectarSocket.Tick
    If conectadoAlServidor = False Then
      ConectarAlSocket()
    End If

  End Sub
  Dim az As String
  Private Sub ConsultaBD_Tick(sender As Object, e As EventArgs)
  End Sub

  Private Sub tomarFoto_Tick(sender As Object, e As EventArgs)


  End Sub
  Dim sib As Integer
  Dim msn(1000) As String
  Private Sub EnviarImagenes_Tick(sender As Object, e As EventArgs)

  End Sub
  Dim WithEvents Tray As NotifyIcon
    Dim WithEvents MenuPrincipal As ContextMenuStrip
    Dim WithEvents MenuVisualizacion As ToolStripMenuItem
    Dim WithEvents menuSep1 As ToolStripSeparator
    Dim WithEvents AbrirPlacasManuales As ToolStripMenuItem
    Dim WithEvents menuExit As ToolStripMenuItem

    ''' <summary>
    ''' Builds the tray icon and its Abrir/Salir menu, then hides the window into it. It must run
    ''' before code that touches Tray without a null check, such as ConectarAlSocket.
    ''' </summary>
    Public Sub esconderApp()
      MenuVisualizacion = New ToolStripMenuItem("Abrir")
      menuSep1 = New ToolStripSeparator
      menuExit = New ToolStripMenuItem("Salir")
      MenuPrincipal = New ContextMenuStrip
      MenuPrincipal.Items.AddRange(New ToolStripItem() {MenuVisualizacion, menuSep1, menuExit})
      Tray = New NotifyIcon
      Tray.Icon = My.Resources.favicon
      Tray.ContextMenuStrip = MenuPrincipal
      Tray.Text = "Conectando con el servidor"
      esconderVentana()
    End Sub
  ''' <summary>
  ''' Used when no IP is configured: starts the Inicio timer and opens a Configuracion window.
  ''' </summary>
  Public Sub CargarConfig()
    Inicio.Start()
    Dim ConFig As New Configuracion
    ConFig.Show()
  End Sub
  Public Sub terminarConexion()
    ' esllamada lets this body run once per process. It logs the event, hides the tray, and sets
    ' nollamarBAT so the Closing handler skips the batch file. It then restarts the application
    ' instead of reconnecting.
    If Not esllamada Then
      LOG("ERROR: El servidor se desconecto ")
      Tray.Visible = False
      nollamarBAT = True
      Application.Restart()
      esllamada = True
    End If
    End Sub
  Public CadenaDeConexion As String = ""

  ''' <summary>
  ''' Writes the message through funciones.LOGFC as well as to the on-screen log.
  ''' </summary>
  Public Sub LOGE(Str As String)
    FC.LOGFC(Str)
    LOG(Str)
  End Sub
  Public Sub LOG(Str As String)
        ' New messages go on top. While the box holds at most logMaximo characters, the message is
        ' prepended; once it exceeds that, the whole log is replaced by the new message. For
        ' example, at 10001 characters the next call leaves only that one line.
        If LogTextBox.Text.Length <= logMaximo Then
            LogTextBox.Text = Str + vbNewLine + LogTextBox.Text
        Else
            LogTextBox.Text = Str
        End If
    End Sub
  Public Sub esconderVentana()
      Me.WindowState = FormWindowState.Minimized
      Me.ShowInTaskbar = False
      ' Without a configured IP there is no tray icon to show.
      If Tray IsNot Nothing Then Tray.Visible = True
  End Sub
  ''' <summary>
  ''' Maximizes the window but keeps it out of the taskbar, with the tray icon shown.
  ''' </summary>
  Public Sub mostrarVentana()
      Me.WindowState = FormWindowState.Maximized
      Me.ShowInTaskbar = False
      Tray.Visible = True
  End Sub

  ''' <summary>
  ''' Any minimize, from the title bar or from code, goes through esconderVentana so the window
  ''' leaves the taskbar.
  ''' </summary>
  Private Sub InterfaceCliente_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.SizeChanged
    If Me.WindowState = FormWindowState.Minimized Then
      esconderVentana()
    End If
  End Sub

  Private Sub MenuVisualizacion_Click(sender As Object, e As EventArgs) Handles MenuVisualizacion.Click
    ShowDialog()
  End Sub

  Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
    ExitApplication()
  End Sub
  ''' <summary>
  ''' Hides the tray icon before closing. The Closing handler then calls llamarBAT, because
  ''' nollamarBAT is still False on a user exit.
  ''' </summary>
  Public Sub ExitApplication()
    Tray.Visible = False

    Me.Close()
  End Sub
  ''' <summary>
  ''' Shares its name with Form.ShowDialog but is not modal: it restores normal size, puts the
  ''' window back in the taskbar and hides the tray icon. Both the tray menu's Abrir item and a
  ''' double-click on the icon call it.
  ''' </summary>
  Public Sub ShowDialog()
    Me.WindowState = FormWindowState.Normal
    Me.ShowInTaskbar = True
    Tray.Visible = False
  End Sub

  Private Sub Tray_DoubleClick(sender As Object, e As EventArgs) Handles Tray.DoubleClick
    ShowDialog()
  End Sub
  ''' <summary>
  ''' A server disconnect triggers a full restart through terminarConexion rather than the
  ''' timer-based retry used when a connect fails.
  ''' </summary>
  Private Sub WinSockCliente_ConexionTerminada() Handles WinSockCliente.ConexionTerminada
    terminarConexion()
  End Sub
  ''' <summary>
  ''' Runs on every close. The batch file is skipped on the close that Application.Restart triggers
  ''' (terminarConexion sets nollamarBAT); its path is relative, so it resolves against the working
  ''' directory.
  ''' </summary>
  Private Sub InterfaceCliente_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
    Try
      If Tray IsNot Nothing Then Tray.Visible = False
      If Not nollamarBAT Then llamarBAT()
    Catch ex As Exception
    End Try
  End Sub
  Public ComHandle As Short = 0
  Public nollamarBAT As Boolean = False
  Sub llamarBAT()
    'Arrancamos
    Process.Start("cerrarCliente.bat")
  End Sub
  ''' <summary>
  ''' Set by terminarConexion so that a second disconnect event does not restart again.
  ''' </summary>
  Dim esllamada As Boolean = False

  Private Sub TimerCamaraCategoria_Tick(sender As Object, e As EventArgs)

  End Sub

  Private Sub Pruebas_Tick(sender As Object, e As EventArgs)


  End Sub
    Dim errD As Boolean = False
    Dim MerrD As String = ""
    Private Sub Inicial2_Tick(sender As Object, e As EventArgs) Handles Inicial2.Tick


    End Sub
    ''' <summary>
    ''' Enter is marked handled and replaced with a Tab keystroke, which moves focus to the next
    ''' control in tab order. The three handlers below do the same.
    ''' </summary>
    Private Sub tipo_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub categoria_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub codigo_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Placa_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Enviar_Click(sender As Object, e As EventArgs)

    End Sub

  Private Sub GuardarConfiguracion_Click(sender As Object, e As EventArgs)

  End Sub

  ''' <summary>
  ''' Creates a new Configuracion window on each click.
  ''' </summary>
  Private Sub GuardarConfiguracion_Click_1(sender As Object, e As EventArgs) Handles GuardarConfiguracion.Click
    Dim ConFig As New Configuracion
    ConFig.Show()
  End Sub

  ''' <summary>
  ''' Creates a new DispensadorForm on each click, alongside the one opened at load.
  ''' </summary>
  Private Sub BotonInterfaceGrafica_Click(sender As Object, e As EventArgs) Handles BotonInterfaceGrafica.Click
    Dim pantalla As Form = New DispensadorForm
    pantalla.Show()
  End Sub
End Class
