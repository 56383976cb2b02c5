''' <summary>
''' Acts as the application's hidden main form and keeps the logged-in user's session data in public
''' fields. On load it clears those session fields, queues its own hide and reads a configuration
''' array. If slot 0 is empty it opens Configuracion; otherwise it passes slot 0 to the connection
''' object and shows Login on success or ends the application on failure. Most menu handlers disable
''' this form before showing their child form. validarMenus trims the menu by user type, and closing
''' this form ends the whole application.
''' </summary>
Public Class inicial
    Public SESSIONLogin As Boolean
    Public SESSIONNombre As String
    Public SESSIONCodigo As String
    Public SESSIONTipoUsuario As String
    Public SESSIONNombreTipoDeUsuario As String
    Public conexionBaseDeDatos As String
    Public URLImagenes As String
    Public FG As funciones
    Public CN As conexion

    ''' <summary>
    ''' The three-slot declaration is replaced in Load by whatever array cargarConfiguracion
    ''' returns. Only slot 0 (the connection argument) and slot 1 (copied into URLImagenes) are read
    ''' here.
    ''' </summary>
    Public config(2) As String
    ''' <summary>
    ''' tipo is matched as text. "1" keeps every item, "2" to "4" each hide their own set, and any
    ''' other value changes nothing. Nothing here makes an item visible again, so calling this for
    ''' "2" and then "3" leaves both sets hidden.
    ''' </summary>
    Public Sub validarMenus(tipo As String)

        Select Case tipo
            Case "1"


            Case "2"

                ReportesToolStripMenuItem.Visible = False
                ConfiguracionToolStripMenuItem.Visible = False
                MonitorTiempoRealToolStripMenuItem.Visible = False
                CategorizarToolStripMenuItem.Visible = False
                CorreccionDePlacasToolStripMenuItem.Visible = False

            Case "3"
                ReportesToolStripMenuItem.Visible = False
                ConfiguracionToolStripMenuItem.Visible = False
                AuditarToolStripMenuItem.Visible = False
                MonitorTiempoRealToolStripMenuItem.Visible = False


            Case "4"
                ReportesToolStripMenuItem.Visible = False
                ConfiguracionToolStripMenuItem.Visible = False
                MonitorTiempoRealToolStripMenuItem.Visible = False
                AuditarToolStripMenuItem.Visible = False
                CategorizarToolStripMenuItem.Visible = False
        End Select

    End Sub
    Private Sub inicial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Session strings start empty rather than Nothing until a login fills them.
        SESSIONNombre = ""
        SESSIONCodigo = ""
        SESSIONTipoUsuario = ""
        SESSIONNombreTipoDeUsuario = ""

        ' The main form stays hidden during startup; only Login or Configuracion is shown from
        ' here. The hide is queued because a form cannot hide itself while Load shows it.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Hide))

        FG = New funciones
        CN = New conexion
        config = FG.cargarConfiguracion()
        URLImagenes = config(1)
        ' An empty slot 0, for example on a first run, skips the connection attempt and opens the
        ' setup form instead.
        If (config(0) <> "") Then
            ' Only a True result from conectar leads to Login; False goes straight to errorBD.
            If (CN.conectar(config(0))) Then
                Login.Show()
            Else
                errorBD()
            End If
        Else
            CargarConfig()
        End If

    End Sub
    ''' <summary>
    ''' Disabling the whole form stops its menu from opening a second child form. Nothing in this
    ''' class re-enables it, and desbloquear is public so that can be done from outside.
    ''' </summary>
    Public Sub bloquear()
        Me.Enabled = False
    End Sub
    Public Sub desbloquear()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' The message box blocks until it is dismissed, and the application exit is requested only
    ''' after that.
    ''' </summary>
    Private Sub errorBD()
        MsgBox("Error al conectarse a la base de datos..!")
        Application.Exit()
        Me.Close()
    End Sub
    Private Sub CargarConfig()
        Configuracion.Show()
    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UsuariosToolStripMenuItem.Click
        bloquear()
        Usuarios.Show()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub CategorizarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategorizarToolStripMenuItem.Click
        bloquear()
        Categorizar.Show()
    End Sub

    Private Sub CorreccionDePlacasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorreccionDePlacasToolStripMenuItem.Click
        bloquear()
        Correcion.Show()

    End Sub

    Private Sub inicial_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the main form ends the whole application, including any open child forms. When
        ' Application.Exit is what closes it, calling it again would re-enter it without end.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub

    Private Sub CamarasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CamarasToolStripMenuItem.Click
        bloquear()
        Camaras.Show()

    End Sub

    Private Sub CategoriasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategoriasToolStripMenuItem.Click
        bloquear()
        Categorias.Show()
    End Sub

    Private Sub HerramientasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HerramientasToolStripMenuItem.Click

    End Sub

    Private Sub ArchivosConfigToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivosConfigToolStripMenuItem.Click
        bloquear()
        ArchivosConfig.Show()

    End Sub

    Private Sub AutorizacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutorizacionesToolStripMenuItem.Click
        bloquear()
        Autorizaciones.Show()

    End Sub

    ''' <summary>
    ''' This is the only menu item that opens a form without calling bloquear, so the main menu
    ''' stays usable while it is open.
    ''' </summary>
    Private Sub MonitorTiempoRealToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonitorTiempoRealToolStripMenuItem.Click
        Monitoreo.Show()
    End Sub

    ''' <summary>
    ''' Because Application.Exit closes this form, FormClosing sees ApplicationExitCall and does not
    ''' call Exit a second time.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Application.Exit()

    End Sub

    Private Sub AuditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AuditarToolStripMenuItem.Click

    End Sub

    Private Sub AlarmasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlarmasToolStripMenuItem.Click

    End Sub
End Class
