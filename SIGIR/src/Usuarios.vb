''' <summary>
''' Lists users whose name, login or type name contains the search text, and offers add, edit and
''' delete on them. Buscar rebuilds the grid each time: it reloads the DataTable, then appends an
''' edit and a delete button column after the five data columns. Cell clicks use those column
''' positions to pick the action and read the Id from the first column. While the editing form
''' UsuariosF is open this form stays disabled, and closing this form calls inicial.desbloquear.
''' </summary>
Public Class Usuarios
    Public SQL As String
    Public dataUsuarios As DataTable
    Private Sub Usuarios_Load(sender As Object, e As EventArgs) Handles Me.Load
        Buscar()
        SQL = ""
    End Sub

    Private Sub BotonBuscar_Click(sender As Object, e As EventArgs) Handles BotonBuscar.Click
        Buscar()
    End Sub
    Sub Buscar()
        ' Mono's grid fails to clear its columns while the button cell just clicked is current.
        dataGriewUsuarios.CurrentCell = Nothing
        ' Clearing first keeps repeated searches from piling up extra button columns.
        dataGriewUsuarios.Columns.Clear()
        ' An empty search box gives LIKE '%%', which lists every user whose fields are not null.
        SQL = "SELECT usuarios.Id, usuarios.nombres,usuarios.usuario,TiposDeUsuarios.nombre as Tipo, " & vbCrLf &
"CASE WHEN  usuarios.activo = '1'  THEN 'Activo' ELSE 'Inactivo' END  AS Estado    " & vbCrLf &
"FROM usuarios INNER JOIN  TiposDeUsuarios ON  TiposDeUsuarios.Id = usuarios.IdTipoDeUsuarios " & vbCrLf &
"where usuarios.Nombres like '%" & Replace(InputBuscarUsuarios.Text, "'", "''") & "%' " & vbCrLf &
"or usuarios.Usuario like '%" & Replace(InputBuscarUsuarios.Text, "'", "''") & "%' " & vbCrLf &
"or TiposDeUsuarios.Nombre like '%" & Replace(InputBuscarUsuarios.Text, "'", "''") & "%' "
        dataUsuarios = inicial.CN.DataTableQuery(SQL)
        dataGriewUsuarios.DataSource = dataUsuarios

        ' Columnas de botones para editar y borrar
        Dim btnEditar As New DataGridViewButtonColumn()
        ' Added after binding, so the buttons land at indexes 5 and 6, after Id, nombres, usuario,
        ' Tipo and Estado.
        dataGriewUsuarios.Columns.Add(btnEditar)
        btnEditar.HeaderText = "Edición"
        btnEditar.Text = "Editar"
        btnEditar.Name = "btn"
        btnEditar.UseColumnTextForButtonValue = True

        Dim btnBorrar As New DataGridViewButtonColumn()
        dataGriewUsuarios.Columns.Add(btnBorrar)
        btnBorrar.HeaderText = " Borrado"
        btnBorrar.Text = "Borrar"
        btnBorrar.Name = "btn"
        btnBorrar.UseColumnTextForButtonValue = True
    End Sub


    Private Sub dataGriewUsuarios_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriewUsuarios.CellClick

        Try

            ' Example: clicking Editar in row 2 passes the Id in column 0 of row 2. Any exception
            ' here, such as a header click with RowIndex -1, is dropped by the empty Catch.
            If e.ColumnIndex = 5 Then
                EditarUsuario(dataGriewUsuarios.Item(0, e.RowIndex).Value.ToString())
            End If

            If e.ColumnIndex = 6 Then
                BorrarUsuario(dataGriewUsuarios.Item(0, e.RowIndex).Value.ToString())
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub EditarUsuario(ByVal idUsuario As String)
        usuariosFormulario()
        ' The form is shown first, then told which record to load.
        UsuariosF.CargarUsuario(idUsuario)
    End Sub
    Private Sub BorrarUsuario(ByVal idUsuario As String)
        Dim response = MessageBox.Show("¿Esta seguro de borrar este usuario?", "Borrar Usuario", MessageBoxButtons.YesNoCancel)
        ' Only Yes goes ahead; No and Cancel do nothing.
        If (response = DialogResult.Yes) Then
            ' Blocks deleting the account that is logged in, compared by Id text.
            If idUsuario <> inicial.SESSIONCodigo Then
                ' The grid is reloaded only when the delete reports success.
                If inicial.CN.runQuerySE("delete from usuarios where Id = '" & Replace(idUsuario, "'", "''") & "'") Then
                    Buscar()
                Else
                    MsgBox("No puede elminar este usaurio")
                End If

            Else
                MsgBox("No puede elminar este usaurio")
            End If

        End If
    End Sub

    Private Sub InputBuscarUsuarios_KeyUp(sender As Object, e As KeyEventArgs) Handles InputBuscarUsuarios.KeyUp

    End Sub
    Private Sub Usuarios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        inicial.desbloquear()
    End Sub

    Private Sub BotonAgregar_Click(sender As Object, e As EventArgs) Handles BotonAgregar.Click
        usuariosFormulario()
    End Sub

    Private Sub usuariosFormulario()
        UsuariosF.Show()
        ' Disabling this form makes UsuariosF act as a modal dialog.
        Me.Enabled = False
    End Sub
End Class
