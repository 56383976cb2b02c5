Public Class LecturasTests
    ' The row of the grid whose first column is the plate, with the given direction when asked.
    Private Function Fila(grilla As DataGridView, placa As String, Optional sentido As String = Nothing) As Integer
        ' First throws if no row matches. A Nothing direction matches any value in column 2.
        Return grilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString = placa And (sentido Is Nothing OrElse r.Cells(2).Value.ToString = sentido)).Index
    End Function

    ' The plate and the processed mark of a movement, from the database.
    Private Function Movimiento(id As Object) As DataRow
        ' Rows(0) throws if the movement id is not found.
        Return Formas.inicial.CN.DataTableQuery("select P.placa, M.procesado from Movimientos M inner join Placas P on P.Id = M.IdPlacas where M.Id = @id", New SqlClient.SqlParameter("@id", id)).Rows(0)
    End Function

    Private Function Existe(ruta As String) As Boolean
        Try
            ' Any WebException, including a not-found answer, counts as the file being absent.
            Call New Net.WebClient().DownloadData(URLImagenes & ruta)
            Return True
        Catch ex As Net.WebException
            Return False
        End Try
    End Function

    <Fact>
    Sub Monitoreo_filtra_por_camara_y_muestra_las_tres_fotos()
        ' A camera id after a gap in the ids.
        Iniciar().CN.runQuery("insert into Camaras (Id, nombre, tipo) values (@id, @nombre, 1)", New SqlClient.SqlParameter("@id", 7), New SqlClient.SqlParameter("@nombre", "Patio"))
        ' The inserted camera with id 7 is listed after the seeded ones, with a gap in the ids
        ' before it.
        Formas.inicial.MonitorTiempoRealToolStripMenuItem.PerformClick()
        Dim f = Formas.Monitoreo
        Assert.Equal({"[Todas las Camaras]", "Entrada", "Salida", "Patio"}, f.Camaras.Items.Cast(Of String))
        Dim fechas = Columna(f.dataGriew, 3).Select(Function(t) Date.Parse(t)).ToList()
        ' The grid must already be sorted by date, newest first.
        Assert.Equal(fechas.OrderByDescending(Function(d) d), fechas)

        Clic(f.dataGriew, 0, Fila(f.dataGriew, "GHK321"))
        Assert.All({f.PictureBox1, f.PictureBox2, f.PictureBox3}, Sub(p) Assert.NotNull(p.Image))
        ' Index 0 is "[Todas las Camaras]", so index 2 is Salida.
        f.Camaras.SelectedIndex = 2
        Assert.Equal({"Salida"}, Columna(f.dataGriew, 1).Distinct())
    End Sub

    <Fact>
    Sub Correcion_Enter_en_la_placa_sin_cambios_la_marca_procesada()
        Iniciar().CorreccionDePlacasToolStripMenuItem.PerformClick()
        Dim f = Formas.Correcion
        Clic(f.dataGriew, 0, Fila(f.dataGriew, "GHK321"))
        Assert.Equal("GHK321", f.PlacaLeida.Text)
        ' A present photo loads 640 pixels wide; the missing-photo case below shows a 320-wide
        ' image instead.
        Assert.Equal(640, f.General.Image.Width)
        Assert.Equal(New Drawing.Size(270, 110), f.placaPB.Image.Size)
        ' Pressing Enter with the plate unchanged still marks the movement processed, so the row
        ' leaves the list.
        Enter(f.PlacaLeida)
        Assert.DoesNotContain("GHK321", Columna(f.dataGriew, 0))
    End Sub

    <Fact>
    Sub Correcion_placa_corregida_a_una_existente_mueve_la_foto_une_la_lectura_y_la_marca_procesada()
        Iniciar().CorreccionDePlacasToolStripMenuItem.PerformClick()
        Dim f = Formas.Correcion
        Dim renglon = Fila(f.dataGriew, "DEF456", "Ingreso")
        ' Column 8 holds the movement id; it is read before the correction removes the row.
        Dim id = f.dataGriew(8, renglon).Value
        Clic(f.dataGriew, 0, renglon)
        f.PlacaLeida.Text = "GHK321"
        Enter(f.PlacaLeida)
        Assert.DoesNotContain("DEF456", Columna(f.dataGriew, 0))
        ' The movement now points at the existing plate GHK321 and is marked processed (1), and
        ' the old photo is gone.
        Assert.Equal({"GHK321", "1"}, {Movimiento(id)(0).ToString, Movimiento(id)(1).ToString})
        Assert.False(Existe("/fotosANPR/D/DE/DEF/DEF456-1.jpg"))
    End Sub

    <Fact>
    Sub Correcion_filtra_por_camara_y_la_placa_corregida_a_una_nueva_mueve_la_foto_y_la_marca_procesada()
        Iniciar().CorreccionDePlacasToolStripMenuItem.PerformClick()
        Dim f = Formas.Correcion
        f.Camaras.SelectedIndex = 2
        Assert.Equal({"Salida"}, Columna(f.dataGriew, 1).Distinct())
        Dim id = f.dataGriew(8, Fila(f.dataGriew, "ABC123")).Value
        Clic(f.dataGriew, 0, Fila(f.dataGriew, "ABC123"))
        f.PlacaLeida.Text = "QRS777"
        Enter(f.PlacaLeida)
        Assert.DoesNotContain("ABC123", Columna(f.dataGriew, 0))
        Assert.Equal({"QRS777", "1"}, {Movimiento(id)(0).ToString, Movimiento(id)(1).ToString})
        ' The photo is renamed under the new plate's prefixes, and the old path no longer
        ' downloads.
        Assert.True(Existe("/fotosANPR/Q/QR/QRS/QRS777-2.jpg"))
        Assert.False(Existe("/fotosANPR/A/AB/ABC/ABC123-2.jpg"))
    End Sub

    <Fact>
    Sub Correcion_sin_foto_muestra_nodiponible_y_no_cambia_la_placa()
        Iniciar().CorreccionDePlacasToolStripMenuItem.PerformClick()
        Dim f = Formas.Correcion
        Clic(f.dataGriew, 0, Fila(f.dataGriew, "XYZ789"))
        Assert.Equal(320, f.General.Image.Width)
        f.PlacaLeida.Text = "XYZ780"
        ' Without a photo to rename, the correction stops with this message, and the row keeps the
        ' plate XYZ789.
        Assert.Equal({"Error con el servidor de Archivos, no se puede cambiar el nombre a la foto"}, Mensajes(Sub() Enter(f.PlacaLeida)))
        Assert.Contains("XYZ789", Columna(f.dataGriew, 0))
    End Sub

    <Fact>
    Sub Categorizar_asigna_la_categoria_y_la_placa_sale_de_la_lista()
        Dim principal = Iniciar()
        principal.CategorizarToolStripMenuItem.PerformClick()
        Dim f = Formas.Categorizar
        Dim placa = f.dataGriew.Rows(0).Cells(1).Value.ToString
        ' Category index 1 is stored as IdCategoria 2, as the query below checks.
        f.Categoria.SelectedIndex = 1
        f.Guardar.PerformClick()
        Assert.DoesNotContain(placa, Columna(f.dataGriew, 1))
        Assert.Equal(2, principal.CN.DataTableQuery("select IdCategoria from Placas where placa = @placa", New SqlClient.SqlParameter("@placa", placa)).Rows(0)(0))
    End Sub
End Class
