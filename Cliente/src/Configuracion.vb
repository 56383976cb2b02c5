Public Class Configuracion
    Public str As String
    Public estado As Boolean
    Private Sub GuardarConfiguracion_Click(sender As Object, e As EventArgs) Handles GuardarConfiguracion.Click
        Dim validaObligatorios As Boolean = False
        ' The port must be a whole number from 1 to 65535.
        Dim numeroPuerto As UShort
        ' Both sides of And are always evaluated, which is harmless here because a failed parse
        ' leaves numeroPuerto at 0. For example, "8080" passes, while "0" and "70000" (above the
        ' UShort range) fail.
        If UShort.TryParse(Puerto.Text, numeroPuerto) And numeroPuerto > 0 Then
            validaObligatorios = True
        End If
        If validaObligatorios Then
            Dim miStream As IO.StreamWriter
            Try
                ' The path is relative to the process's current directory, and this StreamWriter
                ' constructor overwrites any existing file there rather than appending.
                miStream = New IO.StreamWriter("config2.cfn")
                ' The IP and port are written as one line of encrypted text, each preceded by the
                ' "@@@@" marker. Splitting the decrypted text on that marker would give an empty
                ' first element, then the IP, then the port. That matches the indexes 1 and 2 that
                ' Configuracion_Load reads.
                miStream.WriteLine(Inicial.FC.Encriptar("@@@@" & IP.Text & "@@@@" & Puerto.Text))
                miStream.Close()
                MsgBox("Configuración guarda exitosamente")
            Catch ex As Exception
                MsgBox("Imposible crear  al archivo Config2.cfn, es posible que ya exista por favor borrelo y vuelva a intentar")
            End Try
            ' The form closes whether or not the write succeeded. Closing it runs
            ' Configuracion_FormClosing, so saving ends the application.
            Me.Close()
        Else
            MsgBox("Error: Los campos  puerto son númericos y obligatorios ")
        End If
    End Sub
    Private Sub Configuracion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing this form for any other reason ends the whole application. Application.Exit
        ' closes forms again with CloseReason.ApplicationExitCall, and this check keeps that
        ' second close from calling Exit once more.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()
    End Sub
    ''' <summary>
    ''' Each KeyPress handler below turns Enter into a Tab so the user can move field by field with
    ''' Enter. Marking the key as handled stops the Enter character from reaching the control.
    ''' </summary>
    Private Sub Servidor_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub usuario_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Clave_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub BaseDeDatos_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub IP_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles IP.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub puerto_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles Puerto.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub IDCamaraDeSalida_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub URLCamara_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub PuertoApertura_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub SERVIDORFTP_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub USUARIOFTP_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub CLAVEFTP_KeyPress(sender As Object, evento As KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Configuracion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim funcionesConfig As New funciones
        Dim cfn() As String
        ' The returned array must hold at least three elements. Otherwise the reads below raise an
        ' index-out-of-range exception while the form loads.
        cfn = funcionesConfig.cargarConfiguracion()
        ' The fields are filled with the saved IP and port so that saving again without edits
        ' rewrites the same values.
        IP.Text = cfn(1)
        Puerto.Text = cfn(2)
    End Sub
End Class
