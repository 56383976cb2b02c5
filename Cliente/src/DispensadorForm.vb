''' <summary>
''' Runs a full-screen display that plays videos and shows text driven by shared screen state in
''' EstadoPantalla. A timer started on load polls the requested video, INFO and PLACAc on every
''' tick. It starts a video only when the request differs from videoActual, and blanks the screen
''' when the request is empty. When playback ends, the PlayStateChange handler clears or keeps that
''' shared state, which decides what the next tick shows. The barcode box is kept focused, and each
''' code submitted with Enter is appended to codigo.txt.
''' </summary>
Public Class DispensadorForm
    Public iniciaPresentacion = False
    Public videoActual As String = ""
    Public estadoActual As Boolean = False
    Public codigo As String = ""
    Private Sub DispensadorForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Height and Width are read before the form is maximized below, so this layout uses the
        ' form's starting size rather than the screen size.
        Dim elAlto As Short = Me.Height
        Dim elAncho As Short = Me.Width
        VIDEO.Top = 20
        ' The video leaves a strip of about 200 pixels at the bottom for TEXTO: for a height of
        ' 768 it spans 20 to 588, and TEXTO starts at 588.
        VIDEO.Height = elAlto - 200
        VIDEO.Width = elAncho - 10

        TEXTO.Width = elAncho - 10
        TEXTO.Top = elAlto - 200 + 20
        TEXTO.Left = 10
        Try
            LOGO.ImageLocation = "logo.png"
        Catch ex As Exception
            InterfaceCliente.LOG("NO HAY LOGO")
            LOGO.Visible = False
        End Try

        ' Making LOGO and PlacaText children of the player draws them on top of the video.
        VIDEO.Controls.Add(LOGO)
        VIDEO.Controls.Add(PlacaText)
        LOGO.Location = New Point(elAncho - 350 - 140, 30)
        PlacaText.Location = New Point(elAncho - 350 - 75, 180)
        codigoDeBarras.Location = New Point(elAncho / 2 + 50, elAlto - 80)
        PlacaText.Text = ""
        LOGO.BackColor = Color.Transparent
        LOGO.Size = New Size(300, 150)

        ' Starting with presentacion.mp4 makes the first tick play it; its end is handled
        ' specially in VIDEO_PlayStateChange.
        EstadoPantalla.VIDEO = "presentacion.mp4"
        EstadoPantalla.INFO = "......"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.WindowState = FormWindowState.Maximized
        ObtenerModulo.Enabled = True
        ObtenerModulo.Start()

        codigoDeBarras.Focus()

    End Sub

    Public Sub REPRODUCIRVIDEO(URL As String)
        Try

            VIDEO.URL = ""
            VIDEO.Visible = True
            LOGO.Visible = True
            VIDEO.URL = URL
            VIDEO.Ctlcontrols.play()
        Catch ex As Exception
            ' Clearing videoActual makes the next tick try this video again.
            InterfaceCliente.LOG("Error reproduciendo " & URL & ": " & ex.Message)
            videoActual = ""
        End Try
    End Sub
    Public Sub MODIFICARTEXTO()
    End Sub

    Public Sub BORRARVIDEO()
        VIDEO.Ctlcontrols.stop()
        VIDEO.URL = ""
    End Sub

    Private Sub VIDEO_PlayStateChange(sender As Object, e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles VIDEO.PlayStateChange
        ' State 8 is the player's media-ended state.
        If e.newState = 8 Then

            ' After the presentation or either status message, clearing VIDEO makes the next tick
            ' blank the screen.
            If EstadoPantalla.VIDEO = "presentacion.mp4" Or INFO = "Mueble Inactivo" Or INFO = "NO HAY CUPO" Then
                EstadoPantalla.VIDEO = "" : INFO = ""
                LOGO.Visible = False
                iniciaPresentacion = True
            Else
                If resetVarBeforeVideo = False Then
                    Me.BackColor = Color.Black
                    BORRARVIDEO()
                    LOGO.BackColor = Color.Black
                    videoActual = ""
                    EstadoPantalla.VIDEO = "" : INFO = ""
                    LOGO.Visible = False
                Else
                    Me.BackColor = Color.Black
                    BORRARVIDEO()
                    LOGO.BackColor = Color.Black
                    videoActual = ""
                    LOGO.Visible = False
                    EstadoPantalla.resetVarBeforeVideo = False
                End If
            End If
        End If
    End Sub

    Private Sub ObtenerModulo_Tick(sender As Object, e As EventArgs) Handles ObtenerModulo.Tick
        PlacaText.Text = PLACAc
        TEXTO.Text = INFO
        ' Refocusing on every tick keeps scanner input going to the barcode box even after the
        ' user clicks elsewhere.
        codigoDeBarras.Focus()
        If EstadoPantalla.VIDEO = "" Then
            Me.BackColor = Color.Black
            BORRARVIDEO()
            LOGO.BackColor = Color.Black
            videoActual = ""
            LOGO.Visible = False
        Else
            Me.BackColor = Color.White
            LOGO.BackColor = Color.FromArgb(240, 240, 240)
            ' With VIDEO "a.mp4" and videoActual "a.mp4" nothing happens, so a playing video is
            ' not restarted each tick.
            If videoActual <> EstadoPantalla.VIDEO Then
                videoActual = EstadoPantalla.VIDEO
                REPRODUCIRVIDEO(EstadoPantalla.VIDEO)
            End If
        End If
    End Sub

    Private Sub DispensadorForm_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' Double-click toggles between the borderless maximized view and a normal window.
        If estadoActual = False Then
            estadoActual = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
            Me.WindowState = FormWindowState.Normal

        Else
            estadoActual = False
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub

    Public Sub escribirCodigo(Str As String)
        Try
            ' True opens the file for appending, so codes accumulate; on failure the error is
            ' logged and that code is not saved.
            Dim sw As New IO.StreamWriter("codigo.txt", True)
            sw.WriteLine(Str)
            sw.Close()
        Catch ex As Exception
            InterfaceCliente.LOGE("Error: no se pudo guardar el codigo " & Str & " en codigo.txt (" & ex.Message & ")")
        End Try
    End Sub

    Private Sub puerto_KeyUp(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub FOTO_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub VIDEO_Enter(sender As Object, e As EventArgs) Handles VIDEO.Enter

    End Sub

    Private Sub INPUT1T_KeyUp(sender As Object, e As KeyEventArgs)
    End Sub

    Private Sub INPUT2T_KeyUp(sender As Object, e As KeyEventArgs)
    End Sub

    Private Sub CodigoDeBarras_KeyUp(sender As Object, e As KeyEventArgs) Handles codigoDeBarras.KeyUp
    If e.KeyCode = Keys.Enter Then
        escribirCodigo(codigoDeBarras.Text)
        ' The box is emptied after each Enter so the next scan starts clean.
        codigoDeBarras.Text = ""
        codigo = ""
    End If
    End Sub


End Class
