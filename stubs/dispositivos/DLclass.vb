' Sustituto del DLL del dispensador de tarjetas con lector RF (DLclass), usado para correr y probar
' el programa aquí. Simula un dispensador con una sola tarjeta en memoria; el estado es compartido
' por todos los handles abiertos.
' Respuesta: rc 0 si el handle está abierto (si no, -1 y todo en cero); replyType &H50 (P) si el
' comando se cumplió o &H4E (N) si no se conoce; s0 la posición de la tarjeta en ASCII.
Public Class DLclass

    Private Shared Abiertos As New List(Of Integer)
    ' Como los handles de puerto del sistema, no se repiten entre los dos dispositivos: DLclass2
    ' también toma el suyo de aquí.
    Friend Shared UltimoHandle As Integer = 0
    ' Posición de la tarjeta: 0 depósito, 1 lector RF, 2 boca, 3 papelera.
    Private Shared Posicion As Integer = 0
    Private Shared Tarjeta As New TarjetaSimulada(New Byte() {&H1A, &H2B, &H3C, &H4D})

    Public Shared Function CommOpen(PORT As String) As Integer
        If String.IsNullOrEmpty(PORT) Then Return 0
        UltimoHandle += 1
        Abiertos.Add(UltimoHandle)
        Return UltimoHandle
    End Function

    Public Shared Function CommClose(ComHandle As Integer) As Integer
        If Abiertos.Remove(ComHandle) Then Return 0
        Return -1
    End Function

    Public Shared Function ExecuteCommand(ComHandle As Integer, addr As Byte, code As Byte, subcode As Byte, Len As Short, swData As Byte(),
                                          ByRef replyType As Byte, ByRef s0 As Byte, ByRef s1 As Byte, ByRef s2 As Byte,
                                          ByRef Type As Short, rData As Byte()) As Integer
        replyType = 0 : s0 = 0 : s1 = 0 : s2 = 0 : Type = 0
        If Not Abiertos.Contains(ComHandle) Then Return -1

        replyType = &H50
        Select Case CInt(code) * 256 + subcode
            Case &H3033 ' inicializar: la tarjeta vuelve al depósito
                Posicion = 0
                Tarjeta.Desactivar()
            Case &H3230 ' mover a la boca
                Posicion = 2
            Case &H3232 ' mover al lector RF
                Posicion = 1
            Case &H3233 ' mover a la papelera
                Posicion = 3
            Case &H3131 ' sensores: doce bytes, &H31 donde está la tarjeta
                For i = 0 To 11
                    rData(i) = &H30
                Next
                rData(Posicion) = &H31
                Type = 12
            Case &H6030 ' activar: tipo en rData(0), número de serie en rData(4) a rData(7)
                Tarjeta.Activar()
                rData(0) = &H4D
                rData(1) = 0 : rData(2) = 0 : rData(3) = 0
                Array.Copy(Tarjeta.Serie, 0, rData, 4, 4)
                Type = 8
            Case &H6033 ' comando a la tarjeta
                ComandoTarjeta(Len, swData, Type, rData)
            Case Else
                replyType = &H4E
        End Select
        s0 = CByte(&H30 + Posicion) : s1 = &H30 : s2 = &H30
        Return 0
    End Function

    ' swData(1) es la instrucción y swData(3) el bloque. La respuesta termina con el estado de dos
    ' bytes (90 00 si se cumplió) y Type es su largo.
    Private Shared Sub ComandoTarjeta(Len As Short, swData As Byte(), ByRef Type As Short, rData As Byte())
        Dim estado As Integer = &H9000
        Dim n As Integer = 0
        Select Case swData(1)
            Case &H20 ' cargar y comprobar la clave, swData(5) a swData(10)
                If Not Tarjeta.Autenticar(swData, 5) Then estado = &H6300
            Case &HD1 ' escribir el bloque con los datos desde swData(5)
                If Not Tarjeta.Escribir(swData(3), swData, 5, Len - 5) Then estado = &H6982
            Case &HB0 ' leer el bloque, datos desde rData(0)
                If Tarjeta.Leer(swData(3), rData, 0) Then n = 16 Else estado = &H6982
            Case Else
                estado = &H6D00
        End Select
        rData(n) = CByte(estado >> 8)
        rData(n + 1) = CByte(estado And &HFF)
        Type = CShort(n + 2)
    End Sub

End Class

' La tarjeta simulada de cada dispositivo: número de serie, clave FF FF FF FF FF FF y bloques de
' 16 bytes. Leer y escribir exigen haberla activado y autenticado con la clave.
Friend Class TarjetaSimulada
    Public ReadOnly Serie As Byte()
    Private ReadOnly Clave As Byte() = {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
    Private ReadOnly Bloques As New Dictionary(Of Integer, Byte())
    Private Activada As Boolean = False
    Private Autenticada As Boolean = False

    Public Sub New(numeroDeSerie As Byte())
        Serie = numeroDeSerie
    End Sub

    Public Sub Activar()
        Activada = True
        Autenticada = False
    End Sub

    Public Sub Desactivar()
        Activada = False
        Autenticada = False
    End Sub

    Public Function Autenticar(datos As Byte(), desde As Integer) As Boolean
        Autenticada = Activada
        For i = 0 To 5
            If datos(desde + i) <> Clave(i) Then Autenticada = False
        Next
        Return Autenticada
    End Function

    Public Function Escribir(bloque As Integer, datos As Byte(), desde As Integer, cuantos As Integer) As Boolean
        If Not Autenticada Then Return False
        Dim b(15) As Byte
        Array.Copy(datos, desde, b, 0, Math.Max(0, Math.Min(16, cuantos)))
        Bloques(bloque) = b
        Return True
    End Function

    Public Function Leer(bloque As Integer, destino As Byte(), desde As Integer) As Boolean
        If Not Autenticada Then Return False
        Dim b As Byte() = Nothing
        If Not Bloques.TryGetValue(bloque, b) Then b = New Byte(15) {}
        Array.Copy(b, 0, destino, desde, 16)
        Return True
    End Function
End Class
