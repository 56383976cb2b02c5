' Sustituto del DLL del lector de tarjetas (DLclass2), usado para correr y probar el programa aquí.
' Simula un lector con una sola tarjeta en memoria; el estado es compartido por todos los handles
' abiertos.
' Respuesta: rc 0 si el handle está abierto (si no, -1 y todo en cero); MF &H50 (P) si el comando
' se cumplió o &H4E (N) si no; s0 la posición de la tarjeta en ASCII.
Public Class DLclass2

    Private Shared Abiertos As New List(Of Integer)
    ' Posición de la tarjeta: 0 dentro del lector, 1 devuelta a la boca, 2 capturada.
    Private Shared Posicion As Integer = 0
    Private Shared ClaveCargada(5) As Byte
    Private Shared Tarjeta As New TarjetaSimulada(New Byte() {&H5E, &H21, &H9C, &H7})

    Public Shared Function CRT310NROpen(PORT As String) As Integer
        If String.IsNullOrEmpty(PORT) Then Return 0
        DLclass.UltimoHandle += 1
        Abiertos.Add(DLclass.UltimoHandle)
        Return DLclass.UltimoHandle
    End Function

    Public Shared Function RS232_ExeCommand(ComHandle As Integer, code As Byte, subcode As Byte, Len As Short, swData As Byte(),
                                            ByRef MF As Byte, ByRef s0 As Byte, ByRef s1 As Byte,
                                            ByRef Type As Short, rData As Byte()) As Integer
        MF = 0 : s0 = 0 : s1 = 0 : Type = 0
        If Not Abiertos.Contains(ComHandle) Then Return -1

        Dim bien As Boolean = True
        Select Case CInt(code) * 256 + subcode
            Case &H3030 ' inicializar: la tarjeta queda dentro, sin activar
                Posicion = 0
                Tarjeta.Desactivar()
            Case &H3A30 ' permitir la entrada de tarjetas
            Case &H3330 ' devolver la tarjeta al cliente
                Posicion = 1
            Case &H3331 ' capturar la tarjeta
                Posicion = 2
            Case &H3140 ' sensores: siete bytes, &H31 donde está la tarjeta
                For i = 0 To 6
                    rData(i) = &H30
                Next
                rData(Posicion) = &H31
                Type = 7
            Case &H5A30 ' activar: tipo en rData(0), número de serie en rData(3) a rData(6)
                Tarjeta.Activar()
                rData(0) = &H4D
                rData(1) = 0 : rData(2) = 0
                Array.Copy(Tarjeta.Serie, 0, rData, 3, 4)
                Type = 7
            Case &H5A33 ' comando a la tarjeta
                bien = ComandoTarjeta(Len, swData, Type, rData)
            Case Else
                bien = False
        End Select
        MF = CByte(If(bien, &H50, &H4E))
        s0 = CByte(&H30 + Posicion) : s1 = &H30
        Return 0
    End Function

    ' swData(0) es el subcomando; rData(0) lo repite y los datos leídos van desde rData(1).
    Private Shared Function ComandoTarjeta(Len As Short, swData As Byte(), ByRef Type As Short, rData As Byte()) As Boolean
        Dim bien As Boolean = False
        Type = 1
        Select Case swData(0)
            Case &H4C ' cargar la clave, swData(3) a swData(8)
                Array.Copy(swData, 3, ClaveCargada, 0, 6)
                bien = True
            Case &H41 ' comprobar la clave cargada contra la tarjeta
                bien = Tarjeta.Autenticar(ClaveCargada, 0)
            Case &H52 ' leer el sector swData(1)
                bien = Tarjeta.Leer(swData(1), rData, 1)
                If bien Then Type = 17
            Case &H57 ' escribir el bloque swData(1) con los datos desde swData(2)
                bien = Tarjeta.Escribir(swData(1), swData, 2, Len - 2)
        End Select
        rData(0) = swData(0)
        Return bien
    End Function

End Class
