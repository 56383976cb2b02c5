Imports System.Data.SqlClient
''' <summary>
''' Checks a user name and password against the usuarios table and, on a match, fills the session
''' fields of the main form inicial, shows it and sets its menus by user type. Load prefills both
''' inputs from the application settings. The logueado flag records success, so closing this form
''' without a valid login ends the whole application. Pressing Enter in either input moves focus to
''' the next control instead of submitting.
''' </summary>
Public Class Login
    ' Boolean para definir si el usuario se logueo o no 
    Public logueado As Boolean
    Public usuariosEncontrados As Int32
    Private Sub Login_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        logueado = False
        InputUsuario.Text = My.Settings.usuarioPorDefecto
        InputClave.Text = My.Settings.clavePorDefecto
    End Sub
    Private Sub Login_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The ApplicationExitCall check keeps the handler from calling Exit again when
        ' Application.Exit is what is closing the form.
        If logueado = False And e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If
    End Sub
    Private Sub Inicio_Click(sender As System.Object, e As System.EventArgs) Handles Inicio.Click
        logearse()
    End Sub
    Sub logearse()

        Dim lector As SqlDataReader = Nothing
        Dim codigo As String
        Dim idusuario As String


        Dim nombre As String
        Dim tipoUsuario As String

        Dim usuario As String
        Dim clave As String
        Dim SQL As String
        codigo = ""
        nombre = ""
        usuario = ""
        clave = ""
        idusuario = ""
        tipoUsuario = ""
        Try
            ' The typed password is run through inicial.FG.Encriptar before comparing, so it
            ' matches only if clave holds that same encoded form; only active users (activo = 1)
            ' can log in.
            SQL = "Select Id,Nombres,usuario,idTipoDeUsuarios from usuarios where usuario = '" & Replace(InputUsuario.Text, "'", "''") & "' and clave =  '" & Replace(inicial.FG.Encriptar(InputClave.Text), "'", "''") & "' and activo = 1 "
            lector = inicial.CN.datosQuery(SQL)

            ' If several rows match, the last one read wins; with no rows usuario stays empty, and
            ' that empty value is what the check below treats as a failed login.
            While lector.Read
                codigo = lector.GetInt32(0).ToString
                nombre = lector.GetString(1)
                usuario = lector.GetString(2)
                tipoUsuario = lector.GetInt32(3).ToString
            End While

            lector.Close()
            If usuario <> "" Then
                inicial.Text = inicial.Text & " - " & nombre & " - " & inicial.FG.nombreTipoUsuario(tipoUsuario)

                inicial.SESSIONCodigo = codigo
                inicial.SESSIONLogin = True
                inicial.SESSIONNombre = nombre
                inicial.SESSIONNombreTipoDeUsuario = tipoUsuario
                inicial.SESSIONNombreTipoDeUsuario = inicial.FG.nombreTipoUsuario(tipoUsuario)
                ' Set before Me.Close so the FormClosing handler sees a successful login and does
                ' not exit the application.
                logueado = True
                inicial.Visible = True
                ' Receives the numeric type id as a string, not the type name.
                inicial.validarMenus(tipoUsuario)
                Me.Close()
            Else
                MsgBox("Usuario o clave invalida")
            End If
        Catch ex As Exception
            ' A read that failed inside the loop left the reader open on the shared connection.
            If lector IsNot Nothing Then lector.Close()
            MsgBox(" Error " & ex.Message)
        End Try

    End Sub

    Private Sub InputUsuario_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles InputUsuario.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            ' Marking the key handled stops Enter from reaching the text box; the simulated TAB
            ' then moves focus by tab order.
            evento.Handled = True
            SendKeys.Send("{TAB}")


        End If
    End Sub

    Private Sub InputClave_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles InputClave.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
