Imports System.Data.SqlClient
''' <summary>
''' Lists at most 20 plates without a category, newest first, and sets the chosen category on the
''' selected one.
''' </summary>
Public Class Categorizar
    Public data As DataTable
    ''' <summary>
    ''' DisplayMember and ValueMember are set before DataSource, so SelectedValue yields
    ''' Categorias.Id, the value Guardar writes.
    ''' </summary>
    Private Sub Categorizar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Categoria.DisplayMember = "nombre"
        Categoria.ValueMember = "Id"
        Categoria.DataSource = inicial.CN.DataTableQuery("SELECT Id, nombre FROM Categorias order by orden")
        Buscar()
    End Sub

    Sub Buscar()
        data = inicial.CN.DataTableQuery("SELECT TOP 20 Id, placa as Placa, fecha_creacion as Fecha FROM Placas where IdCategoria IS NULL order by fecha_creacion desc")
        dataGriew.DataSource = data
    End Sub

    Private Sub Guardar_Click(sender As Object, e As EventArgs) Handles Guardar.Click
        If dataGriew.CurrentRow Is Nothing Or Categoria.SelectedValue Is Nothing Then
            MsgBox("Error: Seleccione una placa y una categoría")
        ElseIf inicial.CN.runQuery("update Placas set IdCategoria = @categoria where Id = @id", New SqlParameter("@categoria", Categoria.SelectedValue), New SqlParameter("@id", dataGriew.CurrentRow.Cells(0).Value)) Then
            Buscar()
        End If
    End Sub

    ''' <summary>
    ''' Re-enables the main form that bloquear disabled when this form was opened.
    ''' </summary>
    Private Sub Categorizar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        inicial.desbloquear()
    End Sub
End Class
