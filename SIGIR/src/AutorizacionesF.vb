Imports System.Data.SqlClient
Public Class AutorizacionesF
    ''' <summary>
    ''' Re-enables the Autorizaciones list form and reruns its Buscar, so any record saved here
    ''' shows up there once this form closes.
    ''' </summary>
    Private Sub AutorizacionesF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Autorizaciones.Enabled = True
        Autorizaciones.Buscar()
    End Sub

    ''' <summary>
    ''' Fills the form from the Autorizaciones row with Id idR, and CInt throws if idR isn't
    ''' numeric. When no row matches, the loop never runs and every field, ID included, keeps its
    ''' previous value.
    ''' </summary>
    Public Sub CargarRegistro(idR As String)
        Dim lector As SqlDataReader = inicial.CN.datosQuery("Select placa,cantidad_aperturas,fecha_inicial,fecha_final from Autorizaciones where Id = @id", New SqlParameter("@id", CInt(idR)))
        While lector.Read
            ID.Text = idR
            Placa.Text = lector.GetString(0)
            Cantidad.Text = lector.GetInt32(1).ToString
            FechaInicial.Value = lector.GetDateTime(2)
            FechaFinal.Value = lector.GetDateTime(3)
        End While
        lector.Close()
    End Sub

    Private Sub Guardar_Click(sender As Object, e As EventArgs) Handles Guardar.Click
        ' And evaluates both sides. The dates are not checked, since the pickers always hold a
        ' value.
        If Placa.Text <> "" And Cantidad.Text <> "" Then
            Dim cantidadNumero As Integer
            If Integer.TryParse(Cantidad.Text, cantidadNumero) Then
                ' One parameter array serves both queries. Val turns an empty ID into 0, and only
                ' the update statement refers to @id.
                Dim parametros() As SqlParameter = {New SqlParameter("@placa", Placa.Text), New SqlParameter("@cantidad", cantidadNumero),
                    New SqlParameter("@inicial", FechaInicial.Value), New SqlParameter("@final", FechaFinal.Value), New SqlParameter("@id", Val(ID.Text))}
                ' An empty ID is a new authorization: the database gives its Id, estado starts active
                ' and no openings are counted yet.
                If ID.Text = "" Then
                    If inicial.CN.runQuery("insert into Autorizaciones (placa,estado,cuenta_aperturas,cantidad_aperturas,fecha_inicial,fecha_final) values (@placa,1,0,@cantidad,@inicial,@final)", parametros) Then
                        ' Reads back the highest Id as the new record's key and shows it, so
                        ' pressing Guardar again on this form takes the update branch instead of
                        ' inserting a second row.
                        ID.Text = inicial.CN.cuentaQuery("select max(Id) from Autorizaciones").ToString
                        MsgBox("Registro Creado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                Else
                    If inicial.CN.runQuery("update Autorizaciones set placa = @placa, cantidad_aperturas = @cantidad, fecha_inicial = @inicial, fecha_final = @final where Id = @id", parametros) Then
                        MsgBox("Registro Actualizado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                End If
            Else
                MsgBox("Error: El campo Cantidad aperturas debe ser númerico")
            End If
        Else
            MsgBox("Error: Todos los campos son Obligatorios")
        End If
    End Sub
End Class
