Public Class CategoriasF
    Private Sub CategoriasF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub CategoriasF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Re-enables the Categorias form before calling its Buscar, so that form is usable again
        ' whenever this editor closes, whether or not anything was saved.
        Categorias.Enabled = True : Categorias.Buscar()
    End Sub
    ''' <summary>
    ''' Fills the editor with the categorias row whose Id equals idR; single quotes are doubled so
    ''' the value stays inside the SQL string literal.
    ''' </summary>
    Public Sub CargarRegistro(idR As String)
        Dim consultaSQL As String
        Dim RegistroSQL As SqlClient.SqlDataReader
        consultaSQL = "Select nombre,descripcion,orden,precio from categorias where Id  =  '" & idR.Replace("'", "''") & "' "
        RegistroSQL = inicial.CN.datosQuery(consultaSQL)
        ' The ID box is locked before reading, so a loaded record keeps its key and Guardar later
        ' finds it and takes the update path.
        ID.Enabled = False
        ' If no row matches, the loop body never runs and the text boxes keep whatever they held
        ' before.
        While RegistroSQL.Read
            ID.Text = idR
            Nombres.Text = RegistroSQL.GetString(0)
            Descripcion.Text = RegistroSQL.GetString(1)
            ' Column 3 (precio) is read with GetInt32, so the reader expects an integer value in
            ' that column.
            Precio.Text = RegistroSQL.GetInt32(3).ToString
        End While
        RegistroSQL.Close()
    End Sub
    ''' <summary>
    ''' Saves the form: it checks that the fields are filled, then that they are numeric, then
    ''' probes for an existing Id to choose between update and insert.
    ''' </summary>
    Private Sub Guardar_Click(sender As Object, e As EventArgs) Handles Guardar.Click
        Dim IDR As String = ID.Text
        Dim NombreR As String = Nombres.Text
        Dim DescripcionR As String = Descripcion.Text
        ' Orden is fixed at "0", so its required and numeric checks always pass.
        Dim Orden As String = "0"
        Dim PrecioR As String = Precio.Text
        Dim validacioObl As Boolean = False
        Dim validacioNum As Boolean = False


        If NombreR <> "" And DescripcionR <> "" And Orden <> "" And PrecioR <> "" Then
            validacioObl = True
        End If
        If validacioObl Then
            ' For example, ID "12" with Precio "abc" fails IsNumeric here and goes to the numeric
            ' error message, with no query run.
            If IsNumeric(IDR) And IsNumeric(Orden) And IsNumeric(PrecioR) Then
                validacioNum = True
            End If
            If validacioNum Then
                Dim consultaSQL As String
                consultaSQL = "Select * from categorias where Id  =  '" & IDR & "' "
                Dim RegistroSQL As SqlClient.SqlDataReader
                RegistroSQL = inicial.CN.datosQuery(consultaSQL)
                ' Edicion starts as False and becomes True only if the probe returns at least one
                ' row, so a missing Id leads to the insert branch.
                Dim Edicion As Boolean
                While RegistroSQL.Read
                    Edicion = True
                End While
                RegistroSQL.Close()

                If Edicion Then

                    ' Nombre and descripcion are escaped by doubling quotes, while Id, orden and
                    ' precio were already accepted by IsNumeric.
                    consultaSQL = "update  categorias set  nombre ='" & NombreR.Replace("'", "''") & "',descripcion = '" & DescripcionR.Replace("'", "''") & "', orden = '" & Orden & "' , precio = '" & PrecioR & "'  where Id  =  " & IDR & " "
                    If inicial.CN.runQuery(consultaSQL) Then
                        MsgBox("Registro Actualizado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")

                    End If
                Else
                    consultaSQL = "insert into   categorias (Id,nombre,descripcion,orden,precio) values ('" & IDR & "','" & NombreR.Replace("'", "''") & "','" & DescripcionR.Replace("'", "''") & "','" & Orden & "' ,'" & PrecioR & "') "
                    If inicial.CN.runQuery(consultaSQL) Then
                        MsgBox("Registro Creado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                End If
            Else
                MsgBox("Error: El campo ID y Orden deben ser númericos")
            End If
        Else
            MsgBox("Error: Todos los campos son Obligatorios")
        End If

    End Sub
    Private Sub ID_KeyPress(ByVal sender As Object, ByVal evento As System.Windows.Forms.KeyPressEventArgs) Handles ID.KeyPress
        ' Pressing Enter in any of these boxes moves focus forward as Tab would; setting Handled
        ' stops the Enter key from being processed further in the box.
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Nombres_KeyPress(ByVal sender As Object, ByVal evento As System.Windows.Forms.KeyPressEventArgs) Handles Nombres.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub Descripcion_KeyPress(ByVal sender As Object, ByVal evento As System.Windows.Forms.KeyPressEventArgs) Handles Descripcion.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    Private Sub ORDEN_KeyPress(ByVal sender As Object, ByVal evento As System.Windows.Forms.KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
    ''' <summary>
    ''' Same Enter-to-Tab behavior as the other fields, for the price box.
    ''' </summary>
    Private Sub PRECIO_KeyPress(ByVal sender As Object, ByVal evento As System.Windows.Forms.KeyPressEventArgs) Handles Precio.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
