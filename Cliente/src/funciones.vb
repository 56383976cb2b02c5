''' <summary>
''' Funciones del cliente: el cifrado de config2.cfn (el mismo de SIGIR, así su Encoder/Decoder
''' lee estos archivos) y el log de errores.
''' </summary>
Public Class funciones

    Private Function cifrado() As Security.Cryptography.TripleDESCryptoServiceProvider
        Dim alg As New Security.Cryptography.TripleDESCryptoServiceProvider
        alg.Key = Convert.FromBase64String("rpaSPvIvVLlrcmtzPU9/c67Gkj7yL1S5")
        alg.IV = Text.Encoding.ASCII.GetBytes("4dfeftde")
        Return alg
    End Function

    'Funcion de encriptacion
    Function Encriptar(ByVal Input As String) As String
        Dim InBytes() As Byte = Text.Encoding.UTF8.GetBytes(Input)
        Return Convert.ToBase64String(cifrado.CreateEncryptor.TransformFinalBlock(InBytes, 0, InBytes.Length))
    End Function

    'Lee config2.cfn ("@@@@" IP "@@@@" puerto): elemento 1 la IP, elemento 2 el puerto, vacíos si falta o no se puede leer
    Function cargarConfiguracion() As String()
        Try
            Dim InBytes() As Byte = Convert.FromBase64String(IO.File.ReadAllText("config2.cfn"))
            Dim tmp() As String = Split(Text.Encoding.UTF8.GetString(cifrado.CreateDecryptor.TransformFinalBlock(InBytes, 0, InBytes.Length)), "@@@@")
            Return New String() {"", tmp(1), tmp(2)}
        Catch ex As Exception
            Return New String() {"", "", ""}
        End Try
    End Function

    'Funcion de escritura de log
    Sub LOGFC(Str As String)
        Try
            IO.Directory.CreateDirectory("logs")
            Dim AHORA As Date = Date.Now
            Dim nombrearchivo As String = "logs/log-" & AHORA.Year.ToString & AHORA.Month.ToString & ".txt"
            If Not IO.File.Exists(nombrearchivo) Then
                IO.File.WriteAllText(nombrearchivo, "Log de errores creado el " & AHORA.ToString & vbCrLf & "===============================================" & vbCrLf)
            End If
            IO.File.AppendAllText(nombrearchivo, "------------" & DateTime.Now.ToString & "-------------" & vbCrLf & Str & vbCrLf & "----------------------------------------------------" & vbCrLf)
        Catch ex As Exception

        End Try
    End Sub
End Class
