''' <summary>
''' Lists categories matching the search box in a grid, reloading on form load and on each search
''' click, with two button columns added after the data columns. A click in either button column
''' reads the row's Id and either opens CategoriasF, with this form disabled, to load that record,
''' or deletes the record after a Yes confirmation and reloads the list. Closing the form calls
''' inicial.desbloquear.
''' </summary>
Public Class Categorias
    Public SQL As String
    Public data As DataTable
    Private Sub Categorias_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SQL = ""

        Call Buscar()

    End Sub

    Private Sub BotonBuscar_Click(sender As Object, e As EventArgs) Handles BotonBuscar.Click
        Call Buscar()
    End Sub

    Sub Buscar()
        ' Clearing first keeps each search from adding another pair of button columns. Mono's grid
        ' fails to clear them while the button cell just clicked is current.
        dataGriew.CurrentCell = Nothing
        dataGriew.Columns.Clear()
        ' Doubling each apostrophe keeps typed text inside the SQL string literal, so O'Neil
        ' becomes O''Neil.
        Dim filtro As String = InputBuscar.Text.Replace("'", "''")
        SQL = "SELECT Categorias.Id, Categorias.nombre, Categorias.descripcion, Categorias.orden     
FROM Categorias
where Categorias.nombre like '%" & filtro & "%' 
or Categorias.descripcion like '%" & filtro & "%'  or Categorias.Id like '%" & filtro & "%' order by Categorias.orden asc"
        data = inicial.CN.DataTableQuery(SQL)
        dataGriew.DataSource = data


        Dim btn = New DataGridViewButtonColumn()
        ' The query returns four columns (indexes 0 to 3), so this button column lands at index 4
        ' and the next at 5, which is what the click handler checks.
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
        Try
            If e.ColumnIndex = 4 Then
                ' Column 0 holds Id. A header click gives RowIndex -1, which throws, and the empty
                ' Catch ignores it.
                Call EditarR(dataGriew.Item(0, e.RowIndex).Value.ToString())

            End If
            If e.ColumnIndex = 5 Then
                Call BorrarR(dataGriew.Item(0, e.RowIndex).Value.ToString())
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub EditarR(idR As String)
        Call Formulario()
        CategoriasF.CargarRegistro(idR)
    End Sub

    Private Sub BorrarR(idR As String)
        ' Only Yes deletes; No and Cancel leave the record untouched.
        Dim result As Integer = MessageBox.Show("¿Esta seguro de borrar este registro?", "Borrar Registro", MessageBoxButtons.YesNoCancel)
        If result = DialogResult.Yes Then

            ' When runQuerySE returns False, the list is not reloaded and a message is shown
            ' instead.
            If inicial.CN.runQuerySE("delete from categorias where Id = '" & idR.Replace("'", "''") & "'") Then
                Call Buscar()
            Else
                MsgBox("No puede elminar este registro")
            End If
        End If
    End Sub

    Private Sub Formulario()
        CategoriasF.Show()
        Me.Enabled = False
    End Sub

    Private Sub BotonAgregar_Click(sender As Object, e As EventArgs) Handles BotonAgregar.Click
        Call Formulario()

    End Sub

    Private Sub Categorias_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        inicial.desbloquear()
    End Sub

End Class
