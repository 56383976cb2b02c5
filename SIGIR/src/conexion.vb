Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
''' <summary>
''' Keeps one SqlConnection and reuses one command field and one adapter field across all query
''' methods, so conectar must succeed before any query runs.
''' </summary>
Public Class conexion

    ''' <summary>
    ''' Only conectar creates this connection, and desconectar closes it.
    ''' </summary>
    Public cnDB As SqlConnection
    ''' <summary>
    ''' datosQuery, cuentaQuery, runQuery and runQuerySE each replace this command, so it only holds
    ''' the most recent one.
    ''' </summary>
    Private cmDB As SqlCommand
    Private sqlA As SqlDataAdapter

    Sub New()

    End Sub

    'Funcion para conexion a la base de datos
    Function conectar(str As String) As Boolean
        'Variable temporal de conecion.
        cnDB = New SqlConnection()
        'Cadena de conexion
        cnDB.ConnectionString = str
        ' Any exception from Open is swallowed and reported only as False, and cnDB stays assigned
        ' to the unopened connection.
        Try
            cnDB.Open()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    'Funcion de desconeccion a la base de datos
    Sub desconectar()
        ' This needs conectar to have run first, because cnDB is only created there.
        cnDB.Close()
    End Sub

    Public Function test() As String
        Dim f As String = "Hola mundo"
        Return f
    End Function

    'Los parametros opcionales llevan los valores de la consulta (SqlParameter)
    Function DataTableQuery(SQL As String, ParamArray parametros() As SqlParameter) As DataTable
        Dim LocalDataTable As New DataTable
        Try
            sqlA = New SqlDataAdapter(SQL, cnDB)
            ' Binds the SqlParameter values to the @-named placeholders in SQL. An empty
            ' ParamArray adds nothing.
            sqlA.SelectCommand.Parameters.AddRange(parametros)
            sqlA.Fill(LocalDataTable)
        Catch ex As Exception
            MsgBox(" Error SQL1: " & ex.Message & " " & SQL)
            DataTableQuery = Nothing
        End Try
        ' The table is returned even after an error, so callers get an empty or partly filled
        ' table rather than Nothing.
        Return LocalDataTable
    End Function

    Function datosQuery(SQL As String, ParamArray parametros() As SqlParameter) As SqlDataReader
        Try
            cmDB = New SqlCommand(SQL, cnDB)
            cmDB.Parameters.AddRange(parametros)
        Catch ex As Exception
            MsgBox("Error SQL2:" & ex.Message & " " & SQL)
        End Try

        ' ExecuteReader runs outside the Try, so any failure here reaches the caller instead of a
        ' message box.
        Return cmDB.ExecuteReader
    End Function

    ''' <summary>
    ''' Takes no parameters. ExecuteScalar reads the first column of the first row, for example a
    ''' COUNT returning 7 gives 7; with no rows it returns Nothing, which CInt turns into 0.
    ''' </summary>
    Function cuentaQuery(SQL As String) As Integer
        Try
            cmDB = New SqlCommand(SQL, cnDB)
        Catch ex As Exception
            MsgBox("Error SQL3:" & ex.Message & " " & SQL)
        End Try

        Return CInt(cmDB.ExecuteScalar)

    End Function
    Function runQuery(SQL As String, ParamArray parametros() As SqlParameter) As Boolean
        Dim run As Boolean = False
        Try
            cmDB = New SqlCommand(SQL, cnDB)
            cmDB.Parameters.AddRange(parametros)
            cmDB.ExecuteNonQuery()
            ' This is set True whenever ExecuteNonQuery does not throw, even if no rows were
            ' affected.
            run = True
        Catch ex As Exception
            MsgBox("Error SQL4:" & ex.Message & " " & SQL)
            run = False
        End Try
        Return run
    End Function

    ''' <summary>
    ''' Works like runQuery without parameters, but reports errors only to the log file, with no
    ''' message box.
    ''' </summary>
    Function runQuerySE(cadInsert As String) As Boolean
        Dim run As Boolean = False

        Try
            cmDB = New SqlCommand(cadInsert, cnDB)
            cmDB.ExecuteNonQuery()
            run = True
        Catch ex As Exception
            run = False
            LOGFC("Error SQL: " & ex.Message & " " & cadInsert)
        End Try

        Return run

    End Function

    Sub existeDirectorio(Directorio As String)
        Try
            If Not Directory.Exists(Directorio) Then
                ' CreateDirectory also creates any missing parent folders in the path.
                Directory.CreateDirectory(Directorio)
            End If
        Catch ex As Exception
            LOGFC("Error: Imposible acceder al directorio " & Directorio & "(" & ex.Message & ")")
        End Try
    End Sub

    Function existeArchivo(Archivo As String) As Boolean
        Try
            Return File.Exists(Archivo)
        Catch ex As Exception
            LOGFC("Error: Imposible acceder al archivo " & Archivo & "(" & ex.Message & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Despite its name, this deletes the file when it exists and returns nothing.
    ''' </summary>
    Sub existeArchivoB(Archivo As String)
        Try
            If File.Exists(Archivo) Then
                BorraArchivo(Archivo)
            End If
        Catch ex As Exception
            LOGFC("Error: Imposible acceder al archivo " & Archivo & "(" & ex.Message & ")")
        End Try
    End Sub

    Sub BorraArchivo(Archivo As String)
        Try
            File.Delete(Archivo)
        Catch ex As Exception
            LOGFC("Error: Imposible borrar el archivo " & Archivo & "(" & ex.Message & ")")
        End Try
    End Sub

    'Funcion de escritura de log
    Sub LOGFC(Str As String)
        Try
            ' "logs" is relative, so it resolves against the process's current working directory.
            existeDirectorio("logs")
            Dim TIEMPO As String = DateTime.Now.ToString
            Dim AHORA As Date = Date.Now
            ' The month is not zero-padded, so month 3 gives log-<year>3 and month 12 gives
            ' log-<year>12, giving one file per month.
            Dim nombrearchivo As String = "logs/log-" & AHORA.Year.ToString & AHORA.Month.ToString
            Dim logs As StreamWriter
            ' Nothing is written unless the logDeErrores setting is True, although the folder is
            ' still created.
            If My.Settings.logDeErrores = True Then
                ' The header lines are written only once, when that month's file first appears.
                If Not File.Exists(nombrearchivo & ".txt") Then
                    Dim crealog As StreamWriter = New StreamWriter(nombrearchivo & ".txt")
                    crealog.WriteLine("Log de errores creado el " & TIEMPO)
                    crealog.WriteLine("===============================================")
                    crealog.Close()
                End If
                ' True opens the file in append mode, so each entry is added after the earlier
                ' ones.
                logs = New StreamWriter(nombrearchivo & ".txt", True)
                logs.WriteLine("------------" & DateTime.Now.ToString & "-------------")
                logs.WriteLine(Str)
                logs.WriteLine("----------------------------------------------------")
                logs.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
