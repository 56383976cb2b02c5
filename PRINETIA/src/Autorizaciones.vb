Imports System.Data
Imports System.Data.OleDb


Public Class Autorizaciones
    ''' <summary>
    ''' SQL keeps the last query Buscar built, and data is the table bound to the grid, replaced on
    ''' every search.
    ''' </summary>
    Public SQL As String
    Public data As DataTable
    Private Sub Autorizaciones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SQL = ""
        Buscar()


    End Sub

    Private Sub BotonBuscar_Click(sender As Object, e As EventArgs) Handles BotonBuscar.Click
        Buscar()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: it queries with the current filter, binds the seven selected
    ''' columns, then appends the three button columns, which therefore land at indexes 7, 8 and 9.
    ''' </summary>
    Sub Buscar()
        ' Mono's grid fails to clear its columns while the button cell just clicked is current.
        dataGriew.CurrentCell = Nothing
        dataGriew.Columns.Clear()


        Dim condicionEstado As String
        ' Only active records are listed unless Desactivados is checked, which empties this clause
        ' so both states appear.
        condicionEstado = " and Autorizaciones.estado = 1 "

        If Desactivados.Checked Then
            condicionEstado = ""
        End If

        ' Single quotes are doubled so a search such as O'Neil stays inside the SQL string
        ' literal.
        Dim filtro As String = Replace(InputBuscar.Text, "'", "''")

        SQL = "SELECT 
            Autorizaciones.Id, 
            Autorizaciones.placa, 
            CASE WHEN Autorizaciones.estado = 1  THEN 'Activo' ELSE 'Inactivo' END  AS Estado,    
            Autorizaciones.cuenta_aperturas as Aperturas, 
            Autorizaciones.cantidad_aperturas as AperturasDisponibles, 
            Autorizaciones.fecha_inicial As fecha_inicial,
            Autorizaciones.fecha_final  As fecha_final
        FROM
            Autorizaciones
        where 
            (Autorizaciones.placa like '%" + filtro + "%' 
            or Autorizaciones.fecha_inicial  like '%" + filtro + "%' 
            or Autorizaciones.fecha_final  like '%" + filtro + "%')  
            "

        ' The estado clause comes after the parenthesised OR group, so it restricts all three LIKE
        ' matches at once.
        SQL = SQL + condicionEstado

        data = inicial.CN.DataTableQuery(SQL)


        dataGriew.DataSource = data

        Dim buttonColumn As New DataGridViewButtonColumn()

        dataGriew.Columns.Add(buttonColumn)
        buttonColumn.HeaderText = "Edición"
        buttonColumn.Text = "Editar"
        buttonColumn.Name = "btn"
        buttonColumn.UseColumnTextForButtonValue = True


        Dim buttonColumnBorrar As New DataGridViewButtonColumn()

        dataGriew.Columns.Add(buttonColumnBorrar)
        buttonColumnBorrar.HeaderText = " Borrado"
        buttonColumnBorrar.Text = "Borrar"
        ' All three button columns share the Name "btn", so the click handler tells them apart by
        ' index, not by name.
        buttonColumnBorrar.Name = "btn"
        buttonColumnBorrar.UseColumnTextForButtonValue = True

        Dim buttonColumnEstado As New DataGridViewButtonColumn()

        dataGriew.Columns.Add(buttonColumnEstado)
        buttonColumnEstado.HeaderText = " Activación"
        buttonColumnEstado.Text = "Cambiar Estado"
        buttonColumnEstado.Name = "btn"
        buttonColumnEstado.UseColumnTextForButtonValue = True

    End Sub

    Private Sub dataGriew_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriew.CellClick
        ' A click on the header row has RowIndex -1, which makes the grid indexer throw; that and
        ' any other exception is ignored here.
        Try

            ' Column 0 is Id and column 2 is the Estado text, following the order of the SELECT.
            If e.ColumnIndex = 7 Then
                EditarR(dataGriew(0, e.RowIndex).Value.ToString)
            End If


            If e.ColumnIndex = 8 Then
                BorrarR(dataGriew(0, e.RowIndex).Value.ToString)
            End If

            If e.ColumnIndex = 9 Then
                Activar(dataGriew(0, e.RowIndex).Value.ToString, dataGriew(2, e.RowIndex).Value.ToString)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EditarR(idR As String)
        Formulario()
        ' Formulario shows AutorizacionesF first, then CargarRegistro fills it with the chosen
        ' record.
        AutorizacionesF.CargarRegistro(idR)
    End Sub

    Private Sub BorrarR(idR As String)
        ' Only Yes deletes; No and Cancel both leave the record untouched.
        Dim result As Integer = MessageBox.Show("¿Esta seguro de borrar este registro?", "Borrar Registro", MessageBoxButtons.YesNoCancel)
        If result = DialogResult.Yes Then
            If inicial.CN.runQuery("delete from Autorizaciones where Id = '" + idR + "'") Then
                Buscar()
            Else
                MsgBox("No puede elminar este registro")
            End If
        End If
    End Sub

    Private Sub Activar(idR As String, Estado As String)
        ' Toggles the state: a row shown as "Inactivo" is set to 1, and any other text, such as
        ' "Activo", is set to 0.
        If Estado = "Inactivo" Then
            Estado = "1"
        Else
            Estado = "0"
        End If
        ' The Boolean returned by runQuery decides between refreshing the grid and showing the
        ' error message.
        If inicial.CN.runQuery("update  Autorizaciones set estado = " + Estado + " where Id = '" + idR + "'") Then
            Buscar()
        Else
            MsgBox("No puede modificar este registro")
        End If
    End Sub


    Private Sub BotonAgregar_Click(sender As Object, e As EventArgs) Handles BotonAgregar.Click
        Formulario()
    End Sub

    Private Sub Formulario()
        AutorizacionesF.Show()
        ' This list is disabled while AutorizacionesF is open, so its rows cannot be clicked
        ' meanwhile.
        Me.Enabled = False
    End Sub

    Private Sub Autorizaciones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        inicial.desbloquear()
    End Sub

    Private Sub Desactivados_CheckedChanged(sender As Object, e As EventArgs) Handles Desactivados.CheckedChanged
        ' Re-runs the search at once, so the grid follows the checkbox.
        Buscar()
    End Sub
End Class
