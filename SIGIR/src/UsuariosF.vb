Imports System.Data.SqlClient
Public Class UsuariosF
    Private Sub UsuariosF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TipoUsuario.DisplayMember = "nombre"
        TipoUsuario.ValueMember = "Id"
        ' Id is the ValueMember, so CargarUsuario can select the type by setting SelectedValue to
        ' idTipoDeUsuarios.
        TipoUsuario.DataSource = inicial.CN.DataTableQuery("SELECT Id, nombre FROM TiposDeUsuarios order by Id")
    End Sub

    Private Sub UsuariosF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Re-enables the Usuarios list form and refreshes it with Buscar so saved changes appear.
        Usuarios.Enabled = True
        Usuarios.Buscar()
    End Sub

    Public Sub CargarUsuario(idR As String)
        Dim lector As SqlDataReader = inicial.CN.datosQuery("Select nombres,usuario,clave,idTipoDeUsuarios,activo from usuarios where Id = @id", New SqlParameter("@id", CInt(idR)))
        ' ID is locked while editing because it is the key the update matches on.
        ID.Enabled = False
        While lector.Read
            ID.Text = idR
            Nombres.Text = lector.GetString(0)
            Usuario.Text = lector.GetString(1)
            ' The password is stored encrypted and is shown decrypted, so Guardar can encrypt it
            ' again. Desencriptar throws if the stored value isn't valid output of Encriptar.
            Clave.Text = inicial.FG.Desencriptar(lector.GetString(2))
            TipoUsuario.SelectedValue = lector.GetInt32(3)
            ' activo equal to 1 checks the box, and any other value leaves it unchecked.
            Activo.Checked = lector.GetInt32(4) = 1
        End While
        lector.Close()
    End Sub

    Private Sub Guardar_Click(sender As Object, e As EventArgs) Handles Guardar.Click
        ' Unlike Autorizaciones, the user types the ID here, so it is required and is the key for
        ' both the insert and the update.
        If ID.Text <> "" And Nombres.Text <> "" And Usuario.Text <> "" And Clave.Text <> "" And TipoUsuario.SelectedValue IsNot Nothing Then
            Dim idNumero As Integer
            ' A non-numeric ID such as 12a fails TryParse, and nothing is queried.
            If Integer.TryParse(ID.Text, idNumero) Then
                ' The same array feeds the update and the insert, and activo is stored as 1 or 0.
                Dim parametros() As SqlParameter = {New SqlParameter("@id", idNumero), New SqlParameter("@nombres", Nombres.Text), New SqlParameter("@usuario", Usuario.Text),
                    New SqlParameter("@clave", inicial.FG.Encriptar(Clave.Text)), New SqlParameter("@tipo", TipoUsuario.SelectedValue), New SqlParameter("@activo", If(Activo.Checked, 1, 0))}
                Dim lector As SqlDataReader = inicial.CN.datosQuery("Select Id from usuarios where Id = @id", New SqlParameter("@id", idNumero))
                ' Read returns True only if a user with this Id already exists.
                Dim existe As Boolean = lector.Read()
                lector.Close()
                ' Existing ID means update, otherwise insert.
                If existe Then
                    If inicial.CN.runQuery("update usuarios set nombres = @nombres, usuario = @usuario, clave = @clave, idTipoDeUsuarios = @tipo, activo = @activo where Id = @id", parametros) Then
                        MsgBox("Registro Actualizado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                Else
                    If inicial.CN.runQuery("insert into usuarios (Id,nombres,usuario,clave,idTipoDeUsuarios,activo) values (@id,@nombres,@usuario,@clave,@tipo,@activo)", parametros) Then
                        MsgBox("Registro Creado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                End If
            Else
                MsgBox("Error: El campo ID debe ser númerico")
            End If
        Else
            MsgBox("Error: Todos los campos son Obligatorios")
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to the next control as Tab would. Marking it handled keeps the Enter from
    ''' reaching the control itself.
    ''' </summary>
    Private Sub ID_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles ID.KeyPress, Nombres.KeyPress, Usuario.KeyPress, Clave.KeyPress, TipoUsuario.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
