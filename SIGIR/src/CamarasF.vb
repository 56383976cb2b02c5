' Form for creating or editing one row of the camaras table (Id, nombre, tipo). CargarRegistro
' fills the fields from an existing row and locks the ID box, while Guardar_Click validates the
' input, checks whether that Id already exists and then updates or inserts accordingly. The Tipo
' list index is stored as 1 for index 0 and 2 otherwise. Closing the form re-enables the Camaras
' form and reruns its Buscar, so changes show there.
Imports System.Data.SqlClient
Imports System.Globalization
Public Class CamarasF

    Private Sub CamarasF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 1 is saved by Guardar_Click as tipo 2, so new records default to that type;
        ' DropDownList stops free text being typed into the list.
        Tipo.SelectedIndex = 1
        Tipo.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub CamarasF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Runs on every close, whether or not anything was saved.
        Camaras.Enabled = True
        Camaras.Buscar()
    End Sub
    Public Sub CargarRegistro(idR As String)
        Dim idNumero As Long
        ' A non-numeric id leaves the fields untouched; formatting the parsed Long puts only
        ' digits and an optional sign into the query.
        If Not Long.TryParse(idR, NumberStyles.Integer, CultureInfo.InvariantCulture, idNumero) Then
            Exit Sub
        End If
        Dim sql As String = "Select nombre,tipo from camaras where Id  =  " + idNumero.ToString(CultureInfo.InvariantCulture) + " "
        Dim lector As SqlDataReader = inicial.CN.datosQuery(sql)
        ' Disabled so the loaded record keeps its key, which Guardar_Click later reads from
        ' ID.Text.
        ID.Enabled = False
        While lector.Read

            ID.Text = idR
            Nombres.Text = lector.GetString(0)
            ' Stored tipo 1 selects index 0 and any other value selects index 1, the reverse of
            ' the mapping in Guardar_Click.
            If lector.GetInt32(1) = 1 Then
                Tipo.SelectedIndex = 0
            Else
                Tipo.SelectedIndex = 1
            End If

        End While
        lector.Close()
    End Sub
    Private Sub Guardar_Click(sender As Object, e As EventArgs) Handles Guardar.Click

        Dim idC As String = ID.Text
        Dim nombre As String = Nombres.Text
        Dim tipoCamara As String = ""

        Dim validaciónOK As Boolean = False
        Dim validaciónNumerica As Boolean = False

        ' Only empty strings fail here; a name of spaces passes.
        If nombre <> "" And idC <> "" Then
            validaciónOK = True

        End If

        If validaciónOK Then
            Dim idNumero As Long
            ' NumberStyles.Integer accepts surrounding spaces and a sign, so " 007" becomes 7 and
            ' is saved as "7".
            If Long.TryParse(idC, NumberStyles.Integer, CultureInfo.InvariantCulture, idNumero) Then
                idC = idNumero.ToString(CultureInfo.InvariantCulture)
                validaciónNumerica = True
            End If
            If validaciónNumerica Then

                If Tipo.SelectedIndex = 0 Then
                    tipoCamara = "1"
                Else
                    tipoCamara = "2"
                End If
                ' Finding any row makes existeC True; with no rows it keeps its default False and
                ' an insert follows.
                Dim sql As String = "Select * from camaras where Id  =  '" + idC + "' "
                Dim lector As SqlDataReader = inicial.CN.datosQuery(sql)
                Dim existeC As Boolean
                While lector.Read
                    existeC = True
                End While
                lector.Close()


                If existeC Then
                    ' Apostrophes are doubled to stay inside the SQL literal, so O'Hara is sent as
                    ' O''Hara.
                    sql = "update  camaras set  nombre='" + nombre.Replace("'", "''") + "',tipo = '" + tipoCamara + "'   where Id  =  " + idC + " "
                    If inicial.CN.runQuery(sql) Then
                        MsgBox("Registro Actualizado")
                    Else
                        MsgBox("No se pudo grabar el Registro, error en la consulta.")
                    End If
                Else

                    sql = "insert into   camaras (Id,nombre,tipo) values ('" + idC + "','" + nombre.Replace("'", "''") + "','" + tipoCamara + "') "
                    If inicial.CN.runQuery(sql) Then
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

    Private Sub ID_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles ID.KeyPress
        ' Enter is swallowed and turned into Tab, moving focus to the next control.
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Nombres_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles Nombres.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Tipo_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles Tipo.KeyPress
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub
End Class
