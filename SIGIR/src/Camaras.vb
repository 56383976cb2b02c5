Imports System.Data.SqlClient
Public Class Camaras
    ''' <summary>
    ''' Holds the result of the last search and is what the grid is bound to.
    ''' </summary>
    Public data As DataTable
    Private Sub Camaras_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Buscar()
    End Sub

    Private Sub BotonBuscar_Click(sender As Object, e As EventArgs) Handles BotonBuscar.Click
        Buscar()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: the data columns Id, Nombre and Tipo come from the query,
    ''' then the two button columns are appended after them.
    ''' </summary>
    Sub Buscar()
        ' Clearing first keeps each search from adding another pair of button columns. Mono's grid
        ' fails to clear them while the button cell just clicked is current.
        dataGriew.CurrentCell = Nothing
        dataGriew.Columns.Clear()
        ' The filter is a substring match. Typing ent sends %ent%, and an empty box sends %%,
        ' which matches every camera with a non-null name. Any tipo other than 1, including NULL,
        ' shows as Salida.
        data = inicial.CN.DataTableQuery("SELECT Id, nombre as Nombre, CASE WHEN tipo = 1 THEN 'Ingreso' ELSE 'Salida' END AS Tipo FROM Camaras where nombre like @filtro order by Id", New SqlParameter("@filtro", "%" & InputBuscar.Text & "%"))
        dataGriew.DataSource = data

        Dim btn = New DataGridViewButtonColumn()
        dataGriew.Columns.Add(btn)
        btn.HeaderText = "Edición"
        btn.Text = "Editar"
        btn.Name = "btn"
        btn.UseColumnTextForButtonValue = True

        Dim btn2 = New DataGridViewButtonColumn()
        dataGriew.Columns.Add(btn2)
        btn2.HeaderText = " Borrado"
        btn2.Text = "Borrar"
        btn2.Name = "btn"
        btn2.UseColumnTextForButtonValue = True
    End Sub

    Private Sub dataGriew_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriew.CellClick
        ' Any exception, for example from a header-row click where RowIndex is -1, is swallowed
        ' and the click does nothing.
        Try
            ' Indexes 3 and 4 are the Editar and Borrar columns added after Id, Nombre and Tipo.
            If e.ColumnIndex = 3 Then
                Formulario()
                CamarasF.CargarRegistro(dataGriew.Item(0, e.RowIndex).Value.ToString())
            End If
            If e.ColumnIndex = 4 Then
                BorrarR(dataGriew.Item(0, e.RowIndex).Value.ToString())
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BorrarR(idR As String)
        ' Only Yes deletes. No and Cancel leave the record untouched.
        Dim result As Integer = MessageBox.Show("¿Esta seguro de borrar este registro?", "Borrar Registro", MessageBoxButtons.YesNoCancel)
        If result = DialogResult.Yes Then
            ' The list is only rebuilt when runQuery reports success. Otherwise the row stays and
            ' a message is shown.
            If inicial.CN.runQuery("delete from Camaras where Id = @id", New SqlParameter("@id", CInt(idR))) Then
                Buscar()
            Else
                MsgBox("No puede elminar este registro")
            End If
        End If
    End Sub

    Private Sub Formulario()
        CamarasF.Show()
        Me.Enabled = False
    End Sub

    Private Sub BotonAgregar_Click(sender As Object, e As EventArgs) Handles BotonAgregar.Click
        Formulario()
    End Sub

    ''' <summary>
    ''' Re-enables the main form, which bloquear disabled when the Camaras menu item opened this
    ''' one.
    ''' </summary>
    Private Sub Camaras_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        inicial.desbloquear()
    End Sub
End Class
