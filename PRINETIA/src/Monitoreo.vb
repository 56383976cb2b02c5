' Shows a monitoring form that lists the newest 50 plate reads, filtered by a plate fragment and a
' camera, and displays up to three photos of a clicked read. Load fills the camera list behind a
' leading "all cameras" entry, runs the query, then starts a timer whose interval comes from
' settings. Buscar rebuilds the grid from a fresh DataTable on every tick and every camera change.
' Clicking the first grid column passes that row's plate and creation date to PonerFoto, which
' downloads the images from a folder named after the date.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Net
Public Class Monitoreo
    Dim SQLdr As SqlDataReader
    Dim SQL As String
    Public data As DataTable
    Private Sub Monitoreo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buscar compares the selected text with this exact string, so index 0 means no camera
        ' filter.
        Camaras.Items.Insert(0, "[Todas las Camaras]")
        cargarCamara()
        Buscar()
        Monitor.Start()
    End Sub
    Public Sub cargarCamara()
        ' The interval is set here, before Load starts the timer.
        Monitor.Interval = My.MySettings.Default.TimeMonitor
        SQL = "Select * from Camaras  "
        SQLdr = inicial.CN.datosQuery(SQL)
        Dim id As Integer = 0

        Dim nombre As String = ""
        ' Finally closes the reader on the shared connection even when a row fails to read.
        Try
            While SQLdr.Read
                id = SQLdr.GetInt32(0)
                nombre = SQLdr.GetString(1)
                ' The cameras follow the "all cameras" entry in the order read, whatever their ids.
                Camaras.Items.Add(nombre)
            End While
        Finally
            SQLdr.Close()
        End Try
        ' Moving the selection to index 0 can raise SelectedIndexChanged, which runs Buscar before
        ' Load's own call.
        Camaras.SelectedIndex = 0
    End Sub

    Private Sub dataGriew_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dataGriew.CellClick
        Try
            ' Only clicks in the plate column load photos; column 6 is the creation date aliased
            ' "fecha" in Buscar's query.
            If e.ColumnIndex = 0 Then
                PonerFoto(dataGriew(0, e.RowIndex).Value.ToString, dataGriew(6, e.RowIndex).Value.ToString)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Sub PonerFoto(foto As String, carpeta As String)
        ' The read's date becomes the image folder name, so the path is base URL/date/plate-N.jpg.
        carpeta = inicial.FG.formatearFecha(carpeta, "YYYYmmdd")
        Try
            ' Each of the three images has its own Try, so a missing file leaves only that box
            ' unchanged.
            Dim direccion As String = inicial.URLImagenes + "/" + carpeta + "/" + foto + "-1.jpg"
            Dim Cliente As New WebClient
            Dim Bytes() As Byte = Cliente.DownloadData(direccion)
            Dim mstream As New MemoryStream(Bytes)
            Dim anterior = PictureBox1.Image
            PictureBox1.Image = New Bitmap(mstream)
            ' The old bitmap is disposed only after the new one is assigned, so the box never
            ' holds a disposed image.
            If anterior IsNot Nothing Then anterior.Dispose()
        Catch ex As Exception

        End Try
        Try
            Dim direccion As String = inicial.URLImagenes + "/" + carpeta + "/" + foto + "-2.jpg"
            Dim Cliente As New WebClient
            Dim Bytes() As Byte = Cliente.DownloadData(direccion)
            Dim mstream As New MemoryStream(Bytes)
            Dim anterior = PictureBox2.Image
            PictureBox2.Image = New Bitmap(mstream)
            If anterior IsNot Nothing Then anterior.Dispose()
        Catch ex As Exception

        End Try

        Try
            Dim direccion As String = inicial.URLImagenes + "/" + carpeta + "/" + foto + "-3.jpg"
            Dim Cliente As New WebClient
            Dim Bytes() As Byte = Cliente.DownloadData(direccion)
            Dim mstream As New MemoryStream(Bytes)
            Dim anterior = PictureBox3.Image
            PictureBox3.Image = New Bitmap(mstream)
            If anterior IsNot Nothing Then anterior.Dispose()
        Catch ex As Exception

        End Try
        PictureBox1.Size = New Size(140, 140)
        PictureBox2.Size = New Size(140, 140)
        PictureBox3.Size = New Size(140, 140)
    End Sub
    Sub Buscar()
        dataGriew.Columns.Clear()

        Dim wplaca As String = ""
        Dim wcamara As String = ""
        Dim where As String = ""

        Dim condicion As String = ""
        If placa.Text <> "" Then
            ' Single quotes are doubled, so typing O'K yields LIKE '%O''K%'.
            wplaca = " A.placa LIKE '%" + placa.Text.Replace("'", "''") + "%'  "
            where = " WHERE "
        End If

        If Camaras.Text <> "[Todas las Camaras]" Then
            wcamara = " B.Nombre = '" + Camaras.Text.Replace("'", "''") + "'  "
            ' "And" is needed only when both filters are present, e.g. WHERE A.placa LIKE '%ABC%'
            ' And B.Nombre = 'Norte'.
            If wplaca <> "" Then
                condicion = " And "
            End If
            where = " WHERE "
        End If
        SQL = "SELECT TOP 50
            A.placa as Placas, 
            B.Nombre as Nombres,
            CASE WHEN B.tipo = 1  THEN 'Ingreso' ELSE 'Salida' END  AS Sentido,    
            C.fecha_lectura as Fecha,
            C.calidad as Calidad,
            C.altura as Altura,
            A.fecha_creacion as fecha
        FROM
            Placas as A INNER JOIN Movimientos as C ON a.Id = C.IdPlacas
            INNER JOIN Camaras AS B ON B.id = C.IdCamara

        " + where + "
           " + wplaca + " " + condicion + " " + wcamara + "   ORDER BY  C.fecha_lectura desc 
            "

        data = inicial.CN.DataTableQuery(SQL)
        ' The grid columns were cleared first, so the generated columns follow this table's order,
        ' which the click handler relies on.
        dataGriew.DataSource = data
        buscarAlarmas()

    End Sub


    Private Sub buscarAlarmas()
    End Sub

    Private Sub Monitor_Tick(sender As Object, e As EventArgs) Handles Monitor.Tick
        ' Each tick reruns the query with the current plate text and camera.
        Buscar()
    End Sub

    Private Sub Camaras_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Camaras.SelectedIndexChanged
        Buscar()
    End Sub
End Class
