' Wraps one SQL Server connection and runs raw SQL text through it, returning tables, readers,
' counts or success flags. conectar must run first, because every query method uses the cnDB field
' it creates, and desconectar closes that connection. The commands reuse the shared cmDB field.
Imports System.Data.SqlClient

Public Class conexion
  Public cnDB As SqlConnection
  Dim cmDB As SqlCommand
  Dim sqlA As SqlDataAdapter

  ''' <summary>
  ''' Returns False when Open throws, and cnDB still holds the unopened connection.
  ''' </summary>
  Public Function conectar(ByVal str As String) As Boolean
    cnDB = New SqlConnection
    cnDB.ConnectionString = str
    Try
      cnDB.Open()
      Return True
    Catch ex As Exception

      Return False
    End Try
  End Function

  Public Sub desconectar()
    cnDB.Close()
  End Sub

  Public Function test() As String
    Return "Hola mundo"
  End Function

  Public Function DataTableQuery(ByVal SQL As String) As DataTable
    Dim CarDt As DataTable = New DataTable
    Try
      sqlA = New SqlDataAdapter(SQL, cnDB)
      sqlA.Fill(CarDt)
    Catch ex As Exception
      MsgBox(" Error SQL1: " & ex.Message)
      DataTableQuery = Nothing
    End Try
    Return CarDt
  End Function

  Public Function datosQuery(ByVal SQL As String) As SqlDataReader
    Try
      cmDB = New SqlCommand(SQL, cnDB)
    Catch ex As Exception
      MsgBox("Error SQL2:" & ex.Message.ToString)
    End Try
    Return cmDB.ExecuteReader
  End Function

  Public Function cuentaQuery(ByVal SQL As String) As Integer
    Try
      cmDB = New SqlCommand(SQL, cnDB)
    Catch ex As Exception
      MsgBox("Error SQL3:" & ex.Message.ToString)
    End Try
    ' ExecuteScalar reads the first column of the first row, and a query returning no rows gives
    ' Nothing, which CInt turns into 0.
    Return CInt(cmDB.ExecuteScalar)
  End Function
  Public Function runQuery(ByVal cadInsert As String) As Boolean
    Dim res As Boolean = False
    Try
      cmDB = New SqlCommand(cadInsert, cnDB)
      cmDB.ExecuteNonQuery()
      res = True
    Catch ex As Exception
      MsgBox("Error SQL4:" & ex.Message.ToString)
      res = False
    End Try
    Return res
  End Function

  ''' <summary>
  ''' Works like runQuery, but reports failure only through the False result, with no message box.
  ''' </summary>
  Public Function runQuerySE(ByVal cadInsert As String) As Boolean
    Dim res As Boolean = False
    Try
      cmDB = New SqlCommand(cadInsert, cnDB)
      cmDB.ExecuteNonQuery()
      res = True
    Catch ex As Exception
      res = False
    End Try
    Return res
  End Function

End Class
