' Lists up to 20 unprocessed plate readings, newest first and optionally for one camera, and lets
' an operator confirm or correct each plate text. Showing a row goes through PonerFoto, which
' copies its values into the G fields; ColarFotos then downloads the full photo and crops the
' plate area from the coordinates in the results text. Enter or the save button runs
' ActualizarPlaca, which reads the same G fields, so it always acts on the row last shown. A
' changed plate is first renamed on the image server; only then is the database updated, and
' Buscar reloads the list. An empty GIDMovimientos means no reading is pending.
Imports System.IO
Imports System.Net

Public Class Correcion

    ''' <summary>
    ''' Shared by every query method; each one reassigns the reader and closes it before the next
    ''' query runs.
    ''' </summary>
    Dim SQLdr As SqlClient.SqlDataReader
    Dim SQL As String

    Public data As DataTable
    ''' <summary>
    ''' Values of the row shown last, set only by PonerFoto and read by ColarFotos and
    ''' ActualizarPlaca; declared without a type, so they are Object holding strings.
    ''' </summary>
    Public GIDPlacas = ""
    Public GIDMovimientos = ""
    Public Gplaca = ""
    Public Gtipo = ""
    Public Gresults = ""
    Public Grow = ""
    Public Gcalidad = ""
    Public Galtura = ""
    Public GNombre = ""
    Public GFecha = ""
    Dim existePlaca = False

    ''' <summary>
    ''' The placeholder goes in at index 0 first, so cargarCamara's names start at index 1. Buscar
    ''' can run several times while loading: once through SelectedIndexChanged, once in cargarCamara
    ''' and once here.
    ''' </summary>
    Private Sub Correcion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        info2.BackColor = Color.FromArgb(75, Color.Green)
        info3.BackColor = Color.FromArgb(75, Color.Green)
        info4.BackColor = Color.FromArgb(75, Color.Green)
        Camaras.Items.Insert(0, "[Todas las Camaras]")
        cargarCamara()
        Buscar()
    End Sub

    Sub cargarCamara()

        SQL = "Select * from Camaras  "

        SQLdr = inicial.CN.datosQuery(SQL)

        Dim nom As String = ""

        Dim con As Integer = 0
        ' con counts the rows read, so each camera name lands right after the previous one and
        ' after the placeholder.
        While SQLdr.Read()

            con = con + 1

            Dim idCamara As Integer = SQLdr.GetInt32(0)
            nom = SQLdr.GetString(1)

            Camaras.Items.Insert(con, nom)

        End While


        SQLdr.Close()


        ' Selecting the placeholder raises SelectedIndexChanged, which also calls Buscar.
        Camaras.SelectedIndex = 0
        Buscar()

    End Sub

    Sub Buscar()
        dataGriew.Columns.Clear()

        Dim _idcamara As String = ""
        ' For the placeholder no camera matches and _idcamara stays empty; with duplicate names
        ' the last Id read wins.
        SQL = "SELECT Id from camaras where Nombre = '" + Camaras.Text.Replace("'", "''") + "'    "
        SQLdr = inicial.CN.datosQuery(SQL)

        While SQLdr.Read()
            _idcamara = SQLdr.GetInt32(0).ToString
        End While

        SQLdr.Close()

        Dim camaraWhere As String = ""

        If Camaras.Text <> "[Todas las Camaras]" Then
            camaraWhere = " And  B.Id = '" + _idcamara + "'  "
        End If

        ' The grid reads these columns by position (0 Placas, 1 Nombres, 2 Sentido, 3
        ' fecha_lectura, 4 Calidad, 5 Altura, 6 Resultados, 7 IDplaca, 8 IDMovimiento), so
        ' reordering them breaks every PonerFoto call. Sentido text "Ingreso" is compared later to
        ' pick the photo suffix.
        SQL = "SELECT TOP 20
            A.placa as Placas, 
            B.Nombre as Nombres,
            CASE WHEN B.tipo = 1  THEN 'Ingreso' ELSE 'Salida' END  AS Sentido,  
            C.fecha_lectura,  
            C.calidad as Calidad,
            C.altura as Altura,
            C.resultados as Resultados, 
            A.ID as IDplaca,
            C.Id as IDMovimiento
           
        FROM
            Placas as A INNER JOIN Movimientos as C ON a.Id = C.IdPlacas
            INNER JOIN Camaras AS B ON B.id = C.IdCamara
            Where procesado IS NULL
            " + camaraWhere + "   ORDER BY  C.fecha_lectura desc  "


        data = inicial.CN.DataTableQuery(SQL)

        dataGriew.DataSource = data


        ' With no rows the indexer throws, and the empty Catch leaves the previous photo on
        ' screen; the handled movement is forgotten so that ActualizarPlaca doesn't repeat it.
        If data.Rows.Count = 0 Then GIDMovimientos = ""
        Try

            ' fila reads like "Puerta (Ingreso)"; after every reload the newest reading, row 0, is
            ' the one shown.
            Dim fila As String = dataGriew(1, 0).Value.ToString + " (" + dataGriew(2, 0).Value.ToString + ")"

            PonerFoto(dataGriew(0, 0).Value.ToString, dataGriew(2, 0).Value.ToString, dataGriew(6, 0).Value.ToString, 0, dataGriew(4, 0).Value.ToString, dataGriew(5, 0).Value.ToString, fila, dataGriew(7, 0).Value.ToString, dataGriew(3, 0).Value.ToString, dataGriew(8, 0).Value.ToString)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A header click gives RowIndex -1; the indexer throws and the empty Catch ignores it.
    ''' </summary>
    Private Sub dataGriew_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriew.CellClick
        Try
            Dim fila As String = dataGriew(1, e.RowIndex).Value.ToString + " (" + dataGriew(2, e.RowIndex).Value.ToString + ")"

            PonerFoto(dataGriew(0, e.RowIndex).Value.ToString(), dataGriew(2, e.RowIndex).Value.ToString(), dataGriew(6, e.RowIndex).Value.ToString(), e.RowIndex, dataGriew(4, e.RowIndex).Value.ToString, dataGriew(5, e.RowIndex).Value.ToString, fila, dataGriew(7, e.RowIndex).Value.ToString, dataGriew(3, e.RowIndex).Value.ToString, dataGriew(8, e.RowIndex).Value.ToString)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Covers keyboard navigation as well as clicks, with the same arguments as CellClick.
    ''' </summary>
    Private Sub dataGriew_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriew.RowEnter
        Try
            Dim fila As String = dataGriew(1, e.RowIndex).Value.ToString + " (" + dataGriew(2, e.RowIndex).Value.ToString + ")"

            PonerFoto(dataGriew(0, e.RowIndex).Value.ToString(), dataGriew(2, e.RowIndex).Value.ToString(), dataGriew(6, e.RowIndex).Value.ToString(), e.RowIndex, dataGriew(4, e.RowIndex).Value.ToString, dataGriew(5, e.RowIndex).Value.ToString, fila, dataGriew(7, e.RowIndex).Value.ToString, dataGriew(3, e.RowIndex).Value.ToString, dataGriew(8, e.RowIndex).Value.ToString)

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Arguments are not in column order; row arrives as a String and is turned back into an index
    ''' when the row is selected.
    ''' </summary>
    Sub PonerFoto(ByVal placa As String, ByVal tipo As String, ByVal RESULTADOS As String, ByVal row As String, calidad As String, altura As String, nombre As String, IDPlacas As String, Fecha As String, IDMovimientos As String)

        Gplaca = placa
        Gtipo = tipo
        Gresults = RESULTADOS
        Grow = row
        Gcalidad = calidad
        Galtura = altura
        GNombre = nombre
        GIDPlacas = IDPlacas
        GIDMovimientos = IDMovimientos
        GFecha = Fecha

        dataGriew.Rows(Grow).Selected = True

        ColarFotos()

        ' Focus goes to the text box so the operator can type a correction and press Enter at
        ' once.
        PlacaLeida.Focus()
        PlacaLeida.Select()
    End Sub

    Sub ColarFotos()


        Dim carpeta = ""
        ' With plate "ABC123" the folder is fotosANPR/A/AB/ followed by the PlacasReservadas
        ' result for "ABC"; plates under 3 characters throw here, and the caller's Catch ignores
        ' it.
        Dim l1 = Gplaca.Substring(0, 1)
        Dim l2 = Gplaca.Substring(0, 2)
        Dim l3 = inicial.FG.PlacasReservadas(Gplaca.Substring(0, 3))


        carpeta = "fotosANPR/" & l1 & "/" & l2 & "/" & l3 & "/"

        Dim ext = "1"

        ' Results hold four numbers split on "-": left, top, right, bottom. For "100-50-300-120":
        ' w1=90, h1=40, w2=320, h2=140, so pw=230 and ph=120. The crop takes 10 px more on the
        ' left and top and 20 px more on the right; ph adds 20 px beyond h2's own 20.
        Dim coordenadas() As String = Gresults.Split("-")

        Dim w1 As Double = coordenadas(0) - 10
        Dim h1 As Double = coordenadas(1) - 10
        Dim w2 As Double = coordenadas(2) + 20
        Dim h2 As Double = coordenadas(3) + 20


        Dim pw As Double = w2 - w1
        Dim ph = h2 - h1 + 20

        info1.Text = GNombre
        Try
            ' Cuts to 8 characters; a shorter value makes Substring throw, and the Catch shows it
            ' whole.
            info2.Text = "Calidad:" & Gcalidad.substring(0, 8)
        Catch ex As Exception
            info2.Text = "Calidad:" & Gcalidad
        End Try

        Try
            info3.Text = "Altura:" & Galtura.substring(0, 8) & "  "


        Catch ex As Exception
            info3.Text = "Altura:" & Galtura
        End Try


        info4.Text = "Fecha:" & GFecha

        PlacaLeida.Text = Gplaca

        Dim noImagen As Boolean = False
        ' Both boxes get a new image below; the ones they show now are released at the end.
        Dim anteriores As Image() = {General.Image, placaPB.Image}
        ' Suffix 1 is the entry photo and 2 the exit photo; cambiarPlaca uses the same rule, and
        ' the two must agree.
        If Gtipo = "Ingreso" Then
            ext = "1"
        Else
            ext = "2"
        End If

        Try


            Dim rutaFoto = inicial.URLImagenes + "/" + carpeta & Gplaca & "-" & ext & ".jpg"
            Dim webClient As New System.Net.WebClient
            ' Any download or decode failure shows the local placeholder image and sets noImagen,
            ' so no crop is tried.
            Dim result As Byte() = webClient.DownloadData(rutaFoto)
            Dim ms As New System.IO.MemoryStream(result)

            General.SizeMode = PictureBoxSizeMode.CenterImage
            ' The MemoryStream stays open, because a GDI+ Bitmap built from a stream needs that
            ' stream for its whole life.
            General.Image = New Bitmap(ms)
            General.SizeMode = PictureBoxSizeMode.StretchImage

        Catch ex As Exception

            General.SizeMode = PictureBoxSizeMode.CenterImage
            General.Image = Bitmap.FromFile("nodiponible.jpg")
            General.SizeMode = PictureBoxSizeMode.StretchImage
            noImagen = True

        End Try


        Try
            If noImagen = False Then

                ' CInt rounds; a zero or negative size makes the Bitmap constructor throw, and the
                ' Catch shows the placeholder.
                Dim newWidth As Integer = CInt(pw)
                Dim newHeight As Integer = CInt(ph)

                placaPB.SizeMode = PictureBoxSizeMode.CenterImage

                Dim destRect As New Rectangle(0, 0, newWidth, newHeight)
                Dim destImage As New Bitmap(newWidth, newHeight)

                ' Source rectangle in the photo's own pixels; parts outside the photo stay
                ' transparent in destImage.
                Dim destRect2 As New Rectangle(CInt(w1), CInt(h1), newWidth, newHeight)

                Dim grafico As Graphics = Graphics.FromImage(destImage)
                grafico.DrawImage(General.Image, destRect, destRect2, GraphicsUnit.Pixel)
                grafico.Dispose()

                placaPB.Image = destImage
                placaPB.SizeMode = PictureBoxSizeMode.StretchImage
            Else
                placaPB.SizeMode = PictureBoxSizeMode.CenterImage

                placaPB.Image = Bitmap.FromFile("nodiponible.jpg")
                placaPB.SizeMode = PictureBoxSizeMode.StretchImage

            End If
        Catch ex As Exception

            placaPB.SizeMode = PictureBoxSizeMode.CenterImage

            placaPB.Image = Bitmap.FromFile("nodiponible.jpg")
            placaPB.SizeMode = PictureBoxSizeMode.StretchImage


        End Try
        For Each anterior In anteriores
            If anterior IsNot Nothing Then anterior.Dispose()
        Next

    End Sub

    Private Sub PLACALEIDA_KeyPress(sender As Object, evento As KeyPressEventArgs) Handles PlacaLeida.KeyPress
        ' Handled stops the Enter key from being passed on to the text box.
        If Asc(evento.KeyChar) = Keys.Return Then
            evento.Handled = True
            ActualizarPlaca()
        End If
    End Sub

    Sub ActualizarPlaca()

        ' Nothing is shown once the last pending reading was handled.
        If GIDMovimientos = "" Then Exit Sub
        Dim idPlacaMaestra As String = ""

        ' The comparison is exact and case-sensitive, so "abc123" against "ABC123" counts as a
        ' change.
        If PlacaLeida.Text <> Gplaca Then
            ' The photo is renamed before the database changes, so file name and plate text stay
            ' in step; any answer but "Si", including the empty string on failure, leaves the
            ' database untouched.
            Dim renombro As String = cambiarPlaca(Gplaca, PlacaLeida.Text, Gtipo)

            If renombro = "Si" Then

                ' The reading's own row still holds the old text, so a match is another plate;
                ' with several matches the last Id read wins.
                SQL = "select Id,carpeta from Placas where placa = '" + PlacaLeida.Text.Replace("'", "''") + "'  "

                SQLdr = inicial.CN.datosQuery(SQL)

                existePlaca = False
                While SQLdr.Read()
                    existePlaca = True
                    idPlacaMaestra = SQLdr.GetInt64(0).ToString
                End While
                SQLdr.Close()

                ' The reading is merged into the existing plate: the movement moves to it and is
                ' marked processed, the reading's own Placas row is deleted, and the entry or exit
                ' counter and date are updated.
                If existePlaca Then

                    ' The movement is repointed before the delete below, so it no longer
                    ' references the row being removed.
                    SQL = "update  Movimientos set   IdPlacas = '" + idPlacaMaestra + "'   where Id  =  " & GIDMovimientos & " "
                    inicial.CN.runQuery(SQL)
                    inicial.CN.runQuery("update Movimientos set usuarioProcesado = @usuario, fechaProcesado = GETDATE(), procesado = 1 where Id = @id", New SqlClient.SqlParameter("@usuario", inicial.SESSIONCodigo), New SqlClient.SqlParameter("@id", GIDMovimientos))

                    SQL = "delete from  Placas  where Id  =  " & GIDPlacas & " "
                    inicial.CN.runQuerySE(SQL)

                    If Gtipo = "Ingreso" Then
                        ' GFecha is the grid's text of fecha_lectura, quoted into the SQL, so SQL
                        ' Server must be able to parse its format.
                        SQL = "update  Placas set estado = 0 ,  fecha_de_ingreso = '" & GFecha & "',  cuenta_de_ingresos = (cuenta_de_ingresos + 1)  where Id  =  " & idPlacaMaestra & " "
                        inicial.CN.runQuery(SQL)
                    Else

                        SQL = "update  Placas set estado = 1 ,  fecha_de_salida = '" & GFecha & "',  cuenta_de_salidas = (cuenta_de_salidas + 1)  where Id  =  " & idPlacaMaestra & " "
                        inicial.CN.runQuery(SQL)

                    End If
                Else

                    ' The reading's own Placas row takes the corrected plate, as its photo did.
                    inicial.CN.runQuery("update Placas set placa = @placa where Id = @id", New SqlClient.SqlParameter("@placa", PlacaLeida.Text), New SqlClient.SqlParameter("@id", GIDPlacas))
                    SQL = "update  Movimientos set   usuarioProcesado = '" + inicial.SESSIONCodigo + "', fechaProcesado = GETDATE(), procesado = 1   where Id  =  " & GIDMovimientos & " "
                    inicial.CN.runQuery(SQL)

                End If

            Else
                MsgBox("Error con el servidor de Archivos, no se puede cambiar el nombre a la foto")
            End If

        Else

            ' Once procesado is set, Buscar's filter drops this reading, and the next one moves to
            ' row 0.
            SQL = "update  Movimientos set   usuarioProcesado = '" + inicial.SESSIONCodigo + "', fechaProcesado = GETDATE(), procesado = 1   where Id  =  " & GIDMovimientos & " "
            inicial.CN.runQuery(SQL)

        End If


        ' Runs on every path, including a failed rename, so the list and the shown photo are
        ' always reloaded.
        Buscar()

    End Sub

    ''' <summary>
    ''' Returns the server's response body, or an empty string on any exception, including the
    ''' 5-second timeout.
    ''' </summary>
    Function cambiarPlaca(ByVal placa1 As String, ByVal placa2 As String, ByVal TIPO As String) As String

        Dim salida = ""


        Dim ext = "1"
        If TIPO = "Ingreso" Then
            ext = "1"
        Else
            ext = "2"
        End If
        Try
            Dim uri As String = inicial.URLImagenes + "/cambiarPlaca.php?nombre=" & placa2 & "&nombreAnterior=" & placa1 & "&tipo=" & ext

            Dim req As System.Net.WebRequest
            Dim rsp As System.Net.WebResponse
            Dim strm As Stream

            req = System.Net.WebRequest.Create(uri)

            req.Method = "POST"

            req.Timeout = 5000

            req.ContentType = "application/x-www-form-urlencoded"

            ' The request stream is opened and closed at once, so the POST is sent with an empty
            ' body; every value travels in the query string.
            Dim os As Stream = req.GetRequestStream
            os.Close()

            rsp = req.GetResponse()

            strm = rsp.GetResponseStream()
            Dim sr As StreamReader = New StreamReader(strm)
            salida = sr.ReadToEnd
            sr.Close()
            strm.Close()

            rsp.Close()
        Catch ex As Exception
        End Try

        Return salida

    End Function

    Private Sub Correcion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        inicial.desbloquear()

    End Sub

    ''' <summary>
    ''' Same action as pressing Enter in PlacaLeida.
    ''' </summary>
    Private Sub ImagenGuardar_Click(sender As Object, e As EventArgs) Handles ImagenGuardar.Click

        ActualizarPlaca()

    End Sub

    Private Sub Camaras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Camaras.SelectedIndexChanged
        Buscar()
    End Sub
End Class
