Imports System.IO
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Text
Public Class funciones

    Sub New()

    End Sub
    'Funcion de encriptacion
    Function Encriptar(ByVal Input As String) As String
        ' Encriptar and Desencriptar must use the same key and IV, or values already stored in
        ' config.cfn and usuarios.clave can no longer be read back.
        Dim AppKey As String = "4dfeftde"
        ' The IV is the ASCII bytes of AppKey. TripleDES needs exactly 8, so AppKey must keep 8
        ' ASCII characters.
        Dim Vector() As Byte = ASCIIEncoding.ASCII.GetBytes(AppKey)
        Dim Key() As Byte = Convert.FromBase64String("rpaSPvIvVLlrcmtzPU9/c67Gkj7yL1S5")
        Dim InBytes() As Byte = UnicodeEncoding.UTF8.GetBytes(Input)

        Dim EncryptAlg As New TripleDESCryptoServiceProvider
        EncryptAlg.Key = Key
        EncryptAlg.IV = Vector

        ' Base64 turns the cipher bytes into text that can be written to a file or a string
        ' column.
        Return Convert.ToBase64String(EncryptAlg.CreateEncryptor.TransformFinalBlock(InBytes, 0, InBytes.Length))
    End Function
    'Funcion de desencriptacion
    Function Desencriptar(ByVal Input As String) As String
        Dim AppKey As String = "4dfeftde"
        Dim Vector() As Byte = System.Text.Encoding.ASCII.GetBytes(AppKey)
        Dim Key() As Byte = System.Convert.FromBase64String("rpaSPvIvVLlrcmtzPU9/c67Gkj7yL1S5")
        ' Input that isn't valid Base64 throws FormatException, and text encrypted with another
        ' key typically fails on padding with CryptographicException.
        Dim InBytes() As Byte = System.Convert.FromBase64String(Input)

        Dim DecryptAlg As New TripleDESCryptoServiceProvider
        DecryptAlg.Key = Key
        DecryptAlg.IV = Vector
        Return System.Text.Encoding.UTF8.GetString(DecryptAlg.CreateDecryptor.TransformFinalBlock(InBytes, 0, InBytes.Length))
    End Function
    'Funcion de lectura de archivo de configuración
    Function cargarConfiguracion() As String()
        Dim ArchivoConf As String
        ' Has three slots, but only slot 0, the connection string, and slot 1, the image URL, are
        ' filled. Slot 2 stays Nothing.
        Dim configuracion(2) As String
        'Carga variable
        Try
            Dim Lectura As StreamReader = New StreamReader("config.cfn")
            ArchivoConf = Lectura.ReadToEnd
            ' Closed before decoding, so a corrupt file doesn't leave it open.
            Lectura.Close()
            ' For text saved as cadena@@@@url, tmp(0) is cadena and tmp(1) is url. Without the
            ' separator tmp has one element, so tmp(1) throws and the Catch returns both slots
            ' empty, which inicial treats as no saved settings.
            Dim tmp() As String = Split(Desencriptar(ArchivoConf), "@@@@")
            configuracion(0) = tmp(0)
            configuracion(1) = tmp(1)


        Catch ex As Exception
            configuracion(0) = ""
            configuracion(1) = ""
        End Try
        Return configuracion
    End Function
    'Funcion de conversion 1->Administrador, otro->Operador
    Function nombreTipoUsuario(ByVal tipo As String) As String
        ' Only 1 maps to Administrador. Any other value, including 2, 3 or empty, gives Operador.
        If tipo = "1" Then
            Return "Administrador"
        Else
            Return "Operador"
        End If
    End Function

    Function formatearFecha(fecha As String, mascara As String) As String
        Dim resultado As String = ""
        ' Takes the part before the first space and splits it on /, expecting month/day/year. For
        ' a/b/c 10:00, tmp holds a, b and c, so YYYY-mm-dd yields c-a-b and dd-mm-YYYY>23 yields
        ' b-a-c 23:59:59. An unknown mask returns an empty string, and fewer than three parts
        ' throws.
        Dim tmp() As String = Split(Split(fecha, " ")(0), "/")
        If mascara = "YYYY-mm-dd" Then
            resultado = tmp(2) & "-" & tmp(0) & "-" & tmp(1)
        End If


        If mascara = "YYYYmmdd" Then
            resultado = tmp(2) & tmp(0) & tmp(1)
        End If

        If mascara = "dd-mm-YYYY>0" Then
            resultado = tmp(1) & "-" & tmp(0) & "-" & tmp(2) & " 00:00:00"
        End If

        If mascara = "dd-mm-YYYY>23" Then
            resultado = tmp(1) & "-" & tmp(0) & "-" & tmp(2) & " 23:59:59"
        End If

        Return resultado
    End Function
    'Reemplaza las placas con palabras reservadas agregando -
    Function PlacasReservadas(STR As String) As String
        Dim resultado As String = ""
        ' CON, AUX, NUL and PRN are reserved device names in Windows. Appending a dash makes them
        ' differ, while every other plate is returned unchanged.
        Select Case STR
            Case "CON"
                resultado = "CON-"
            Case "AUX"
                resultado = "AUX-"
            Case "NUL"
                resultado = "NUL-"
            Case "PRN"
                resultado = "PRN-"
            Case Else
                resultado = STR
                Return resultado
        End Select
        Return resultado
    End Function

    Public Function imagenABytes(ByVal ImageFilePath As String) As Byte()
        Dim ImageBytes As Byte() = Nothing
        ' This check is outside the Try, so an empty path throws to the caller. A missing file, a
        ' read error or a size beyond Int32 returns Nothing instead.
        If String.IsNullOrEmpty(ImageFilePath) Then Throw New ArgumentNullException("Image File Name Cannot be Null or Empty", "ImageFilePath")
        Try
            Dim fileInfo As New System.IO.FileInfo(ImageFilePath)
            Dim numBytes As Long = fileInfo.Length
            Dim fStream As New System.IO.FileStream(ImageFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim br As New System.IO.BinaryReader(fStream)
            ImageBytes = br.ReadBytes(Convert.ToInt32(numBytes))
            fStream.Close()
            fStream.Dispose()
            br.Close()
            Return ImageBytes
        Catch ex As Exception
            Return Nothing
        End Try
    End Function


End Class
