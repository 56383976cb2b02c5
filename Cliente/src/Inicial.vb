''' <summary>
''' Runs as a tray-resident Windows Forms client that connects to a TCP server through Cliente,
''' turns each "@"-separated message it receives into calls on one of two serial card devices, and
''' answers with a "TAG@OK@..." or "TAG@NO@..." line sent back through enviarAlServidor. Messages
''' prefixed DT go to routines that drive a device through DLclass on ComHandle, and VT messages go
''' to routines that use DLclass2 on ComHandle2; the matching inciarTarjeta command must open the
''' port first so that the handle is set. All routines share errD and MerrD to carry the outcome
''' from the device calls to the reply. On load the form reads its configuration; with a server
''' address it hides in the tray and connects, retrying on the ConectarSocket timer until it
''' succeeds, and without one it opens Configuracion. A dropped connection restarts the whole
''' application, while a normal close runs cerrarCliente.bat.
''' </summary>
Public Class Inicial

    ''' <summary>
    ''' Declared WithEvents so that the DatosRecibidos and ConexionTerminada handlers below are
    ''' wired to this socket client; every reply leaves through it in enviarAlServidor.
    ''' </summary>
    Private WithEvents WinSockCliente As New Cliente()

    ''' <summary>
    ''' Replaced by a fresh instance in Inicial_Load. It supplies the configuration array and the
    ''' file logging used by LOGE.
    ''' </summary>
    Public FC As New funciones
    ''' <summary>
    ''' Filled from config(1) and config(2) at load, then used by ConectarAlSocket and in the tray
    ''' and log texts.
    ''' </summary>
    Public sIP As String
    Public sPuerto As String
    Public sIDCamara As String
    Public sURLCamara As String
    Public sURLCAM As String
    Public sURLUSUARIO As String
    Public sURLCLAVE As String
    Public sPuertoSalida As String
    Public SERVIDORWEB As String
    Public USUARIOWEB As String
    Public CLAVEWEB As String
    ''' <summary>
    ''' Holds indices 0 to 6, but Inicial_Load replaces it with whatever cargarConfiguracion
    ''' returns. Only index 1 (server IP) and index 2 (port) are read here, and an empty index 1
    ''' sends startup to the configuration form.
    ''' </summary>
    Public config(6) As String
    ''' <summary>
    ''' Set to True only after Conectar returns without throwing. ConectarSocket_Tick keeps retrying
    ''' while it is False. A lost connection restarts the application instead of clearing this flag.
    ''' </summary>
    Public conectadoAlServidor As Boolean = False
    Public esperaDelServidor As Boolean
    Public esperadeCopiarFotos As Boolean = False
    Public esperaDelServidorArchivos As Boolean = False
    Public esperaDelServidorWEB As Boolean = False
    ''' <summary>
    ''' Declared without a type, so it is an Object. It keeps the "no connection" error and note
    ''' from being logged again after the first failed attempt.
    ''' </summary>
    Public cuentas = 0
    Dim az As String
    Dim sib As Integer

    Dim msn(1000) As String
    Public CadenaDeConexion As String = ""

    '' Miniciar DLCLASS
    Dim errD As Boolean = False
    ''' <summary>
    ''' errD and MerrD are shared by every device routine. Each routine sets errD to True on a failure,
    ''' then clears it after sending its reply (READ_VT and WRITE_VT also before they call VT_TD or
    ''' VT_TC), so errD must be False on entry. An exception thrown
    ''' between those points leaves it True, and the next command reports NO even when it succeeds.
    ''' </summary>
    Dim MerrD As String = ""

    ''' <summary>
    ''' ComHandle is the dispenser's port (DT, set by iniciarDLL) and ComHandle2 the reader's (VT, set
    ''' by iniciarDLL2), so starting one device leaves the other's commands on its own port.
    ''' </summary>
    Public ComHandle As Integer = 0
    Public ComHandle2 As Integer = 0
    ''' <summary>
    ''' When True, Inicial_Closing skips running the batch file. terminarConexion sets it so that a
    ''' restart does not trigger the batch.
    ''' </summary>
    Public nollamarBAT As Boolean = False
    ''' <summary>
    ''' Guards terminarConexion so that the restart sequence starts at most once, even if
    ''' ConexionTerminada is raised again.
    ''' </summary>
    Dim esllamada As Boolean = False

    Private Sub Inicial_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Turns off the cross-thread check so that LOG and the tray code can change LogTextBox and
        ' Tray from the socket event handlers without throwing InvalidOperationException,
        ' whichever thread raises those events.
        Control.CheckForIllegalCrossThreadCalls = False
        ' Must be set before the first LOG call, because LOG compares the log length against it.
        logMaximo = My.Settings.TamanoLog
        esperaDelServidor = False

        FC = New funciones
        ' Replaces the default seven-slot array. Index 1 is the server IP and index 2 is the port.
        config = FC.cargarConfiguracion()

        ' An empty IP means the client has no configuration yet, so the tray icon and socket are
        ' not created and the Configuracion form is shown instead.
        If Not config(1) = "" Then
            sIP = config(1)
            sPuerto = config(2)
            ' The tray must be built before ConectarAlSocket runs, because both the success path
            ' and the failure path write Tray.Text.
            esconderApp()
            ConectarAlSocket()
        Else
            CargarConfig()
        End If
    End Sub

    ''' <summary>
    ''' Expects "PREFIX@ARG@COMMAND", for example "DT@COM3@inciarTarjeta", which calls
    ''' iniciarDLL("COM3"). Every test is a separate If rather than ElseIf and uses exact,
    ''' case-sensitive names, so a message matching nothing gets no reply. A message with fewer than
    ''' three fields makes result(2) throw.
    ''' </summary>
    Private Sub WinSockCliente_DatosRecibidos(datos As String) Handles WinSockCliente.DatosRecibidos
        LOG("Datos recibidos  " + datos)
        Dim result As String() = datos.Split("@")
        ' The DT branch drives the DLclass device through ComHandle. Apart from inciarTarjeta and
        ' resetConexionLector, these commands assume that iniciarDLL has already stored a handle.
        If (result(0) = "DT") Then ' USO DEL DARA
            If (result(2) = "inciarTarjeta") Then ' iniciar coneccion
                iniciarDLL(result(1))
            End If
            If (result(2) = "tarjetaRFID") Then
                MR()
            End If
            If (result(2) = "tarjetaGATE") Then
                MG()
            End If
            If (result(2) = "getSensorStatus") Then
                GS()
            End If
            If (result(2) = "tarjetaRFID2") Then
                MR2()
            End If
            If (result(2) = "tarjetaACTIVE") Then
                AC()
            End If
            If (result(2) = "tarjetaERROR") Then
                MEE()
            End If

            'escritura 
            If (result(2) = "tarjetaWRITE") Then
                ' The middle field carries the text to store on the card. TW truncates it to 16
                ' characters but echoes it back whole.
                TW(result(1))
            End If
            'LECTURA 
            If (result(2) = "tarjetaREAD") Then
                TRead()
            End If

            ' The middle field is the port name to reopen after closing the current handle.
            If (result(2) = "resetConexionLector") Then
                RC(result(1))
            End If

        End If

        ' The VT branch drives the DLclass2 device through ComHandle2. Its read and write command
        ' names are "tarjetaRead" and "tarjetaWrite", which differ in case from the DT
        ' "tarjetaREAD" and "tarjetaWRITE".
        If (result(0) = "VT") Then ' VIDEO TICKET
            If (result(2) = "inciarTarjeta") Then ' conectar
                iniciarDLL2(result(1))
            End If

            If (result(2) = "getSensorStatus") Then
                GS2()
            End If

            If (result(2) = "tarjetaDEVOLVER") Then ' devolver tarjeta al cliente
                VT_TD()
            End If

            If (result(2) = "tarjetaCAPTURAR") Then ' capturar la tarjeta
                VT_TC()
            End If

            If (result(2) = "tarjetaRead") Then ' leer la tarjeta
                READ_VT()
            End If
            If (result(2) = "tarjetaWrite") Then
                WRITE_VT()
            End If

        End If

    End Sub

    'resetear conexion
    Sub RC(PORT As String)
        ' Reopens the port through iniciarDLL only when CommClose returns 0. On any other result
        ' nothing is reopened and no reply is sent to the server.
        Dim retorno As Short = 0
        retorno = DLclass.CommClose(ComHandle)

        If retorno = 0 Then
            iniciarDLL(PORT) ' reiniciar coneccion y motor
        End If
    End Sub

    'inciar dll 
    Sub iniciarDLL(PORT As String)

        ' CommOpen's return value doubles as the handle: a nonzero value means the open worked and
        ' is stored in ComHandle. On failure ComHandle keeps its previous value.
        Dim rc As Short = 0
        rc = DLclass.CommOpen(PORT)

        Dim entregadovalue As String = ""
        If rc <> 0 Then
            ' ESCRIBIMOS AL HANDLER COMHANDLE 
            ComHandle = rc
            ''code = 0x30 ,subcode = 0x33
            '' instrucciones 
            Dim swData(1024) As Byte, rData(1024) As Byte
            Dim Type As Short, Len As Short
            Dim addr As Byte, code As Byte, subcode As Byte
            Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

            Len = 0
            addr = 0
            code = &H30
            subcode = &H33
            Len = 0
            Type = 0
            ' ExecuteCommand fills replyType, s0 to s2, Type and rData by reference. Every DT
            ' routine follows this same pattern with its own code and subcode.
            rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
            ' A nonzero rc or the negative reply type 4E is a failure. Hex returns uppercase digits
            ' without padding, so every comparison must use that form.
            If rc <> 0 Or Hex(replyType) = "4E" Then
                MerrD = "Error enviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
                errD = True
            Else
                MerrD = ""
            End If
        Else
            MerrD = "Error abriendo el puerto " & PORT
            errD = True
        End If
        '' resultado 
        If errD Then
            ' The reply carries the error text, for example "I@NO@Error abriendo el puerto COM3".
            ' On success the text after "I@OK@" is empty.
            entregadovalue = "I@NO@" & MerrD
        Else
            entregadovalue = "I@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        entregadovalue = ""
        ' Cleared after the reply so that the next routine starts with errD False, as the
        ' shared-state rule requires.
        errD = False

    End Sub

    ' MR
    Sub MR()
        ' Sends code 32 with subcode 32 and no payload, then answers "MR@OK@" or "MR@NO@" with the
        ' reply type and status bytes. MR2 sends the same code and subcode and differs only in its
        ' reply tag.
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Len = 0
        addr = 0
        code = &H32
        subcode = &H32
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
        If rc <> 0 Or Hex(replyType) = "4E" Then
            MerrD = "Error enviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
            errD = True
        Else
            MerrD = ""
        End If

        '' resultado 
        If errD Then
            entregadovalue = "MR@NO@" & MerrD
        Else
            entregadovalue = "MR@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    'MG
    Sub MG()
        ' Sends code 32 with subcode 30 and no payload. It fails on a nonzero return or a 4E reply
        ' type and answers with the MG tag.
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Len = 0
        addr = 0
        code = &H32
        subcode = &H30
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
        If rc <> 0 Or Hex(replyType) = "4E" Then
            MerrD = "Error enviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
            errD = True
        Else
            MerrD = ""
        End If

        '' resultado 
        If errD Then
            entregadovalue = "MG@NO@" & MerrD
        Else
            entregadovalue = "MG@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    ''' <summary>
    ''' Sends code 31 with subcode 31 and reports the device's status bytes instead of an empty
    ''' detail.
    ''' </summary>
    Sub GS()
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Len = 0
        addr = 0
        code = &H31
        subcode = &H31
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
        If rc <> 0 Or Hex(replyType) = "4E" Then
            MerrD = "Error enviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
            errD = True
        Else
            ' Reports the first 12 reply bytes as unpadded uppercase hex, each followed by a
            ' comma. For example, bytes 30, 05 and 0A give "30,5,A," at the start, so the field
            ' widths vary and the string always ends with a comma.
            MerrD = Hex(rData(0)) & "," & Hex(rData(1)) & "," & Hex(rData(2)) & "," & Hex(rData(3)) & "," & Hex(rData(4)) & "," & Hex(rData(5)) & "," & Hex(rData(6)) & "," & Hex(rData(7)) & "," & Hex(rData(8)) & "," & Hex(rData(9)) & "," & Hex(rData(10)) & "," & Hex(rData(11)) & ","
        End If

        '' resultado 
        If errD Then
            entregadovalue = "GS@NO@" & MerrD
        Else
            entregadovalue = "GS@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    ''' <summary>
    ''' Identical to MR on the wire: same code, subcode and error check. Only the reply tag MR2
    ''' tells the server which command it answered.
    ''' </summary>
    Sub MR2()
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Len = 0
        addr = 0
        code = &H32
        subcode = &H32
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
        If rc <> 0 Or Hex(replyType) = "4E" Then
            MerrD = "Error Senviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
            errD = True
        Else
            MerrD = ""
        End If

        '' resultado 
        If errD Then
            entregadovalue = "MR2@NO@" & MerrD
        Else
            entregadovalue = "MR2@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    ' AC
    Sub AC()
        ' Two commands run in sequence. The first must return reply type 50 with rc 0 and a first
        ' data byte of 4D, and it yields the card number. The second sends the six key bytes from
        ' ClaveTarjetas and must end with status "900". The full success reply is "AC@OK@Check
        ' Pass OK@<number>@".
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte
        Dim s0 As Byte = 0, s1 As Byte = 0, s2 As Byte = 0

        Dim numero As String = ""

        Len = 2
        addr = 0
        swData(0) = &H41
        swData(1) = &H42
        code = &H60
        subcode = &H30
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)

        ' Unlike the other DT routines, success here requires reply type 50 and rc 0, rather than
        ' only the absence of 4E.
        If Hex(replyType) = "50" And rc = 0 Then

            If Hex(rData(0)) = "4D" Then

                ' The loop bound is rData(0) itself, which this branch has already checked to be
                ' 4D (77). So i runs from 0 to 77 and reads rData(4) to rData(81). Non-zero bytes
                ' are appended as unpadded hex, so 0A followed by 12 gives "A12", and zero bytes
                ' are dropped.
                For i As Integer = 0 To rData(0)
                    If rData(i + 4) <> 0 Then

                        entregadovalue += Hex(rData(i + 4))
                    End If
                Next
                numero = entregadovalue
                entregadovalue = ""

                ' CARGAR LA PASS AHORA

                Len = 11
                ' Length 11 is five fixed header bytes followed by the six key bytes below.
                Type = 0
                addr = &H0
                swData(0) = &H0
                swData(1) = &H20
                swData(2) = &H0
                swData(3) = &H1
                swData(4) = &H6
                ' ClaveTarjetas is read as six two-digit hex pairs at offsets 0, 3, 6, 9, 12 and
                ' 15, so it needs at least 17 characters with one separator character between
                ' pairs. Convert.ToByte with base 16 accepts the "0x" prefix. A shorter or non-hex
                ' value throws, and with no Try here no AC reply is sent.
                swData(5) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(0, 2), 16)
                swData(6) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(3, 2), 16)
                swData(7) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(6, 2), 16)
                swData(8) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(9, 2), 16)
                swData(9) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(12, 2), 16)
                swData(10) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(15, 2), 16)

                code = &H60
                subcode = &H33
                rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
                If Hex(replyType) = "50" Then
                    ' The status is the last two reply bytes, using Type as the reply length,
                    ' joined as unpadded hex. Bytes 90 and 00 become "90" and "0", which gives
                    ' "900" and explains the comparison below. A Type below 2 makes the index
                    ' negative and throws.
                    Dim value As String = Hex(rData(Type - 2)) & Hex(rData(Type - 1))
                    If rc = 0 And value = "900" Then
                        MerrD = "Check Pass OK"

                    Else

                        MerrD = "Error auteticando  en la tarjeta PASSS = " + My.Settings.ClaveTarjetas.Substring(0, 2) + My.Settings.ClaveTarjetas.Substring(3, 2) + My.Settings.ClaveTarjetas.Substring(6, 2) + My.Settings.ClaveTarjetas.Substring(9, 2) + My.Settings.ClaveTarjetas.Substring(12, 2) + My.Settings.ClaveTarjetas.Substring(15, 2) & " Type= " & Hex(replyType) & ", len = " & Type & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2 & "> " & value
                        errD = True
                    End If
                Else

                    MerrD = "Error con el comando autenticando = " + My.Settings.ClaveTarjetas.Substring(0, 2) + My.Settings.ClaveTarjetas.Substring(3, 2) + My.Settings.ClaveTarjetas.Substring(6, 2) + My.Settings.ClaveTarjetas.Substring(9, 2) + My.Settings.ClaveTarjetas.Substring(12, 2) + My.Settings.ClaveTarjetas.Substring(15, 2) & " Type= " & Hex(replyType) & ", len = " & Type & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2

                    errD = True

                End If

                '' resultado 
                If errD Then
                    entregadovalue = "AC@NO@" & MerrD
                Else
                    ' On success the card number gathered from the first command becomes its own
                    ' trailing field, after the "Check Pass OK" detail.
                    entregadovalue = "AC@OK@" & MerrD & "@" & numero & "@"
                End If
                enviarAlServidor(entregadovalue)
                errD = False
                ' Leaving here keeps the shared reply block at the end of the routine from sending
                ' a second AC message for the same request.
                Exit Sub
            Else

                ' Reached when the first command succeeded but rData(0) was not 4D. Only the
                ' failure reply below is sent.
                MerrD = "Error Tipo de Tarjeta  " & "Type= " & Hex(replyType) & "," & Type & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2
                errD = True
            End If

        Else

            MerrD = "Error enviando el comando  " & "Type= " & Hex(replyType) & "," & Type & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2
            errD = True
        End If

        '' resultado 
        If errD Then
            entregadovalue = "AC@NO@" & MerrD
        Else
            entregadovalue = "AC@OK@" & MerrD & "@" & numero & "@"
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    ' TW
    Sub TW(Codigo As String)
        ' Writes up to 16 ASCII characters of Codigo with one command. If that returns "900", it
        ' sends the same command again with header byte 3 changed from 1 to 2 and the data bytes
        ' zeroed. The reply is "TW@OK@OK@<Codigo>@" only if both steps end in "900".
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Type = 0
        s0 = 0
        s1 = 0
        s2 = 0
        addr = &H0
        code = &H60
        subcode = &H33
        ' Length 21 is five header bytes in swData(0) to swData(4) followed by 16 data bytes in
        ' swData(5) to swData(20).
        Len = 21

        swData(0) = &H0
        swData(1) = &HD1
        swData(2) = &H1
        swData(3) = &H1
        swData(4) = &H1

        Dim PANTEMP As Byte()

        ' Anything longer than 16 characters is cut so that it fits the 16 data bytes. ASCII
        ' encoding turns characters outside ASCII into "?".
        If Codigo.Length > 16 Then
            PANTEMP = System.Text.ASCIIEncoding.ASCII.GetBytes(Codigo.Substring(0, 16))
        Else
            PANTEMP = System.Text.ASCIIEncoding.ASCII.GetBytes(Codigo)
        End If

        ' The data area is zeroed before copying, so a short code is padded with zeros. For
        ' example, "ABC123" fills swData(5) to swData(10) and leaves swData(11) to swData(20) at
        ' 0.
        For index = 0 To 15

            swData(5 + index) = &H0

        Next

        For index = 0 To PANTEMP.Length - 1

            swData(5 + index) = PANTEMP(index)
        Next

        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)

        ' Only the reply type is tested here, and then the "900" status taken from the last two
        ' reply bytes as in AC.
        If Hex(replyType) = "50" Then
            Dim value As String = Hex(rData(Type - 2)) & Hex(rData(Type - 1))
            If value = "900" Then
                swData(3) = &H2
                For index = 0 To 15
                    swData(5 + index) = 0
                Next
                rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
                If Hex(replyType) = "50" Then
                    value = Hex(rData(Type - 2)) & Hex(rData(Type - 1))
                    If value = "900" Then
                        MerrD = "OK"
                    Else
                        MerrD = "Write Block Data Error " & value
                        errD = True
                    End If
                Else
                    MerrD = "Error enviando el comando  " & "Type= " & Hex(replyType) & "," & Hex(rData(0)) & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2 & ">"
                    errD = True
                End If
            Else
                MerrD = "Write Block Data Error " & value
                errD = True
            End If

        Else

            MerrD = "Error enviando el comando  " & "Type= " & Hex(replyType) & "," & Hex(rData(0)) & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2 & ">"
            errD = True
        End If

        '' resultado 
        If errD Then
            ' Both outcomes echo the full Codigo as received, even when only its first 16
            ' characters were written.
            entregadovalue = "TW@NO@" & MerrD & "@" & Codigo & "@"
        Else
            entregadovalue = "TW@OK@" & MerrD & "@" & Codigo & "@"
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    ' TR
    Sub TRead()
        ' Sends one code 60/33 command with a five-byte header and, on status "900", returns the
        ' first 16 reply bytes as text in "TR@OK@<text>@".
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Type = 0
        s0 = 0
        s1 = 0
        s2 = 0
        addr = &H0
        code = &H60
        subcode = &H33
        Len = 5

        swData(0) = &H0
        swData(1) = &HB0
        swData(2) = &H1
        swData(3) = &H1
        swData(4) = &H1
        Dim cadena As String = ""
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)

        If Hex(replyType) = "50" Then
            Dim value As String = Hex(rData(Type - 2)) & Hex(rData(Type - 1))

            If value = "900" Then

                ' Each byte maps to the character with the same code through Convert.ToChar(Byte).
                ' Zero bytes therefore stay in the reply as NUL characters rather than ending the
                ' string.
                For t = 0 To 15

                    cadena = cadena & Convert.ToChar(rData(t))
                Next
                MerrD = cadena

            Else
                MerrD = "Write Block Data Error " & value
                errD = True
            End If

        Else

            MerrD = "Error enviando el comando  " & "Type= " & Hex(replyType) & "," & Hex(rData(0)) & "   , S0= " & s0 & ", S1=" & s1 & ", S2=" & s2 & ">"
            errD = True
        End If

        '' resultado 
        If errD Then
            entregadovalue = "TR@NO@" & MerrD
        Else
            entregadovalue = "TR@OK@" & MerrD & "@"
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub
    ' MEE
    Sub MEE()
        ' Sends code 32 with subcode 33 and no payload, and answers with the tag ME, not MEE.
        Dim rc As Short = 0
        Dim entregadovalue As String = ""
        Dim swData(1024) As Byte, rData(1024) As Byte
        Dim Type As Short, Len As Short
        Dim addr As Byte, code As Byte, subcode As Byte
        Dim replyType As Byte, s0 As Byte, s1 As Byte, s2 As Byte

        Len = 0
        addr = 0
        code = &H32
        subcode = &H33
        Len = 0
        Type = 0
        rc = DLclass.ExecuteCommand(ComHandle, addr, code, subcode, Len, swData, replyType, s0, s1, s2, Type, rData)
        If rc <> 0 Or Hex(replyType) = "4E" Then
            MerrD = "Error enviando el comando  " & Hex(replyType) & " , " & s0 & "," & s1 & "," & s2
            errD = True
        Else
            MerrD = ""
        End If

        '' resultado 
        If errD Then
            entregadovalue = "ME@NO@" & MerrD
        Else
            entregadovalue = "ME@OK@" & MerrD
        End If
        enviarAlServidor(entregadovalue)
        errD = False

    End Sub

    '' Funciones para Ticket de Video
    Sub iniciarDLL2(PORT As String)

        ' Any exception in here is swallowed. No I2 reply is sent, and errD keeps whatever value
        ' it had when the exception was thrown.
        Try
            Dim rc As Short = 0
            ' As with CommOpen, a nonzero return is the handle and is stored in ComHandle2. On
            ' failure the old ComHandle2 stays.
            rc = DLclass2.CRT310NROpen(PORT)

            Dim entregadovalue As String = ""
            If rc <> 0 Then
                ' ESCRIBIMOS AL HANDLER COMHANDLE
                ComHandle2 = rc
                Dim Len As Short, Type As Short
                Dim code As Byte, subcode As Byte
                Dim MF As Byte = 0
                Dim s0 As Byte, s1 As Byte
                Dim swData(1024) As Byte, rData(1024) As Byte

                code = &H30
                subcode = &H30
                s0 = 0
                s1 = 0

                ' Length 13 matches the thirteen bytes placed in swData(0) to swData(12) below.
                Len = &HD
                Type = &H0

                swData(0) = &H33
                swData(1) = &H32
                swData(2) = &H34
                swData(3) = &H31
                swData(4) = &H30
                swData(5) = &H30
                swData(6) = &H30
                swData(7) = &H30
                swData(8) = &H30
                swData(9) = &H30
                swData(10) = &H30
                swData(11) = &H30
                swData(12) = &H30

                ' The sixth argument, called MF here, receives the reply-type byte. The other VT
                ' routines pass s0 in that position, so their "50" check tests the same byte.
                rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, MF, s0, s1, Type, rData)

                ' Only this first step requires reply type 50. The follow-up command at code 3A is
                ' judged by rc alone.
                If rc = 0 And Hex(MF) = "50" Then

                    code = &H3A
                    subcode = &H30
                    s0 = 0
                    s1 = 0
                    Len = 0
                    Type = &H0
                    swData(0) = &H31

                    rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, MF, s0, s1, Type, rData)
                    If rc = 0 Then
                        MerrD = ""
                    Else
                        MerrD = "Error permitiendo tarjetas " & Hex(MF) & " , " & s0 & "," & s1
                        errD = True
                    End If

                Else
                    MerrD = "Error inicializando  " & Hex(MF) & " , " & s0 & "," & s1
                    errD = True
                End If
            Else
                MerrD = "Error abriendo el puerto " & PORT
                errD = True
            End If
            '' resultado
            If errD Then
                entregadovalue = "I2@NO@" & MerrD
            Else
                entregadovalue = "I2@OK@" & MerrD
            End If
            LOG("Respuesta:" & entregadovalue)
            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends code 33 with subcode 30 on ComHandle2 and answers "VT_TD@OK@" when rc is 0 and the
    ''' reply-type byte is 50. READ_VT also calls it after a failed read.
    ''' </summary>
    Sub VT_TD()
        Try
            Dim rc As Short = 0
            Dim entregadovalue As String = ""
            Dim Len As Short
            Dim Type As Short
            Dim code As Byte, subcode As Byte
            Dim s0 As Byte = 0
            Dim s1 As Byte, s2 As Byte
            Dim swData(1024) As Byte, rData(1024) As Byte
            code = &H33
            subcode = &H30
            s1 = 0
            s2 = 0
            Len = 0
            Type = 0
            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)

            If rc = 0 And Hex(s0) = "50" Then
                MerrD = ""
            Else
                MerrD = "Error enviando el comando  " & Hex(s0) & " , " & s1 & "," & s2
                errD = True
            End If

            '' resultado 
            If errD Then
                entregadovalue = "VT_TD@NO@" & MerrD
            Else
                entregadovalue = "VT_TD@OK@" & MerrD
            End If
            LOG("Respuesta:" & entregadovalue)

            ' The reply is logged first and then sent. If the send throws, the Catch swallows it
            ' and errD is not cleared.
            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False
        Catch ex As Exception

        End Try
    End Sub

    '' Capturar tarjeta 
    Sub VT_TC()
        ' Same as VT_TD except for subcode 31. WRITE_VT calls it after a failed write.
        Try
            Dim rc As Short = 0
            Dim entregadovalue As String = ""
            Dim Len As Short
            Dim Type As Short
            Dim code As Byte, subcode As Byte
            Dim s0 As Byte = 0
            Dim s1 As Byte, s2 As Byte
            Dim swData(1024) As Byte, rData(1024) As Byte
            code = &H33
            subcode = &H31
            s1 = 0
            s2 = 0
            Len = 0
            Type = 0
            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)

            If rc = 0 And Hex(s0) = "50" Then
                MerrD = ""

            Else
                MerrD = "Error enviando el comando  " & Hex(s0) & " , " & s1 & "," & s2
                errD = True
            End If

            '' resultado 
            If errD Then
                entregadovalue = "VT_TC@NO@" & MerrD
            Else
                entregadovalue = "VT_TC@OK@" & MerrD
            End If

            LOG("Respuesta:" & entregadovalue)

            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False
        Catch ex As Exception

        End Try
    End Sub
    'get Status de los sensores
    Sub GS2()
        ' Queries the reader's sensors with code 31 and subcode 40. Unlike the other routines, it
        ' presets Type to &H40 before the call.
        Try
            Dim rc As Short = 0
            Dim entregadovalue As String = ""
            Dim Len As Short, Type As Short
            Dim code As Byte, subcode As Byte
            Dim s0 As Byte = 0
            Dim s1 As Byte, s2 As Byte
            Dim swData(1024) As Byte, rData(1024) As Byte
            code = &H31
            subcode = &H40
            s1 = 0
            s2 = 0
            Len = 0
            Type = &H40

            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
            If rc = 0 And Hex(s0) = "50" Then
                ' The detail lists rData(0) twice and then rData(1) to rData(6), all as unpadded
                ' hex, followed by five fixed "30" fields. That makes 13 comma-separated values
                ' with no trailing comma, unlike the 12 trailing-comma fields from GS.
                MerrD = Hex(rData(0)) & "," & Hex(rData(0)) & "," & Hex(rData(1)) & "," & Hex(rData(2)) & "," & Hex(rData(3)) & "," & Hex(rData(4)) & "," & Hex(rData(5)) & "," & Hex(rData(6)) & ",30,30,30,30,30"
            Else
                MerrD = "Error obteniendo los sensores  " & Hex(s0) & " , " & s1 & "," & s2
                errD = True
            End If
            If errD Then
                entregadovalue = "GS2@NO@" & MerrD
            Else
                entregadovalue = "GS2@OK@" & MerrD
            End If
            LOG("Respuesta:" & entregadovalue)
            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False
        Catch ex As Exception

        End Try
    End Sub

    ' REAR tarjeta 2 sectore y password 
    Sub READ_VT()
        ' Runs five DLclass2 commands in a chain, each needing rc 0 and reply type 50: check the
        ' card type, load the key, authenticate, read sector 5, read sector 6. The first failure
        ' stops the chain and sets MerrD.
        Try
            Dim rc As Short = 0
            Dim cadena As String = ""
            Dim entregadovalue As String = ""
            Dim Len As Short, Type As Short
            Dim code As Byte, subcode As Byte
            Dim s0 As Byte = 0
            Dim s1 As Byte, s2 As Byte
            Dim swData(1024) As Byte, rData(1024) As Byte

            code = &H5A
            subcode = &H30
            s1 = 0
            s2 = 0
            Len = &H3
            swData(0) = &H41
            swData(1) = &H42
            swData(2) = &H4D
            Type = 0
            Dim sector5 As String = ""
            Dim sector6 As String = ""
            Dim result As String = ""

            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
            If rc = 0 And Hex(s0) = "50" Then

                ' rData(3) to rData(6) become the card identifier as unpadded hex. For example,
                ' bytes 0A, 1B, 2C and 3D give "A1B2C3D".
                If Hex(rData(0)) = "4D" Then '' tipo de Tarjeta
                    For i = 0 To 3

                        cadena = cadena & Hex(rData(3 + i))

                    Next

                    ''Loader Vaule key

                    code = &H5A
                    subcode = &H33
                    s1 = 0
                    s2 = 0
                    ' Length 9 is three fixed bytes followed by the six ClaveTarjetas key bytes.
                    ' The key string must follow the same 17-character pair layout as in AC, or
                    ' Convert.ToByte or Substring throws into the Catch.
                    Len = 9
                    swData(0) = &H4C '' loader code
                    swData(1) = &H0
                    swData(2) = &H1
                    swData(3) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(0, 2), 16)
                    swData(4) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(3, 2), 16)
                    swData(5) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(6, 2), 16)
                    swData(6) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(9, 2), 16)
                    swData(7) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(12, 2), 16)
                    swData(8) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(15, 2), 16)
                    rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                    If rc = 0 And Hex(s0) = "50" Then

                        '' activamos la tarejta
                        code = &H5A
                        subcode = &H33
                        s1 = 0
                        s2 = 0
                        Len = 3
                        swData(0) = &H41
                        swData(1) = &H0
                        swData(2) = &H1
                        rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                        If rc = 0 And Hex(s0) = "50" Then
                            ''  leer  sector 5 
                            code = &H5A
                            subcode = &H33
                            s1 = 0
                            s2 = 0
                            Len = 2
                            swData(0) = &H52 '' Read sector
                            swData(1) = &H5 '' sector 5
                            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                            If rc = 0 And Hex(s0) = "50" Then

                                ''Read card data

                                For t = 1 To 16

                                    ' Sector data is taken from rData(1) to rData(16), skipping
                                    ' rData(0), which differs from TRead's offset of 0. NUL bytes
                                    ' are kept as characters.
                                    sector5 = sector5 & Convert.ToChar(rData(t))

                                Next

                                '' leer  sector 6 
                                code = &H5A
                                subcode = &H33
                                s1 = 0
                                s2 = 0
                                Len = 2
                                swData(0) = &H52 '' Read sector
                                swData(1) = &H6 '' sector 6
                                rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                                If rc = 0 And Hex(s0) = "50" Then
                                    ''Read card data

                                    For t = 1 To 16

                                        sector6 = sector6 & Convert.ToChar(rData(t))

                                    Next

                                    ' The result joins the identifier and both sectors with
                                    ' underscores, for example "A1B2C3D_" followed by the 16
                                    ' characters of sector 5, another underscore and the 16
                                    ' characters of sector 6.
                                    result = cadena & "_" & sector5 & "_" & sector6
                                    MerrD = result

                                Else
                                    MerrD = "Error leyendo tarjeta s6  " & Hex(s0) & " , " & s1 & "," & s2
                                    errD = True
                                End If
                            Else
                                MerrD = "Error leyendo tarjeta s6  " & Hex(s0) & " , " & s1 & "," & s2
                                errD = True
                            End If

                        Else
                            MerrD = "Error check Password  " & Hex(s0) & " , " & s1 & "," & s2
                            errD = True
                        End If

                    Else
                        MerrD = "Error loader Password  " & Hex(s0) & " , " & s1 & "," & s2
                        errD = True
                    End If

                Else
                    errD = True
                    MerrD = "Tarjeta no Valida"

                End If
            Else
                MerrD = "Error activando  " & Hex(s0) & " , " & s1 & "," & s2
                errD = True
            End If

            '' resultado 
            If errD Then
                entregadovalue = "READTV@NO@" & MerrD
                ' VT_TD runs before this reply is sent, so on failure the server gets the VT_TD@
                ' reply first and then READTV@NO. errD is cleared first so that VT_TD's reply tells
                ' only whether the card was given back.
                errD = False
                VT_TD()
            Else
                entregadovalue = "READTV@OK@" & MerrD
            End If
            LOG("Respuesta:" & entregadovalue)
            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False


        Catch ex As Exception
            ' On an exception only VT_TD runs, so the server gets a VT_TD reply but no READTV
            ' reply for this request.
            VT_TD()
        End Try
    End Sub
    ' Escribe en la tarjeta 
    Sub WRITE_VT()
        ' Uses the same card check, key load and authentication steps as READ_VT. It then writes
        ' 16 bytes to block 5 and 16 zero bytes to block 6, and replies "WRITETV@OK@" with an
        ' empty detail when both writes succeed.
        Try
            Dim rc As Short = 0
            Dim cadena As String = ""
            Dim entregadovalue As String = ""
            Dim Len As Short, Type As Short
            Dim code As Byte, subcode As Byte
            Dim s0 As Byte = 0
            Dim s1 As Byte, s2 As Byte
            Dim swData(1024) As Byte, rData(1024) As Byte

            code = &H5A
            subcode = &H30
            s1 = 0
            s2 = 0
            Len = &H3
            swData(0) = &H41
            swData(1) = &H42
            swData(2) = &H4D
            Type = 0

            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
            If rc = 0 And Hex(s0) = "50" Then

                If Hex(rData(0)) = "4D" Then '' tipo de Tarjeta
                    For i = 0 To 3

                        cadena = cadena + Hex(rData(3 + i))
                    Next

                    ''Loader Vaule key

                    code = &H5A
                    subcode = &H33
                    s1 = 0
                    s2 = 0
                    Len = 9
                    swData(0) = &H4C '' loader code
                    swData(1) = &H0
                    swData(2) = &H1
                    swData(3) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(0, 2), 16)
                    swData(4) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(3, 2), 16)
                    swData(5) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(6, 2), 16)
                    swData(6) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(9, 2), 16)
                    swData(7) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(12, 2), 16)
                    swData(8) = Convert.ToByte("0x" + My.Settings.ClaveTarjetas.Substring(15, 2), 16)

                    rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                    If rc = 0 And Hex(s0) = "50" Then

                        '' activamos la tarejta
                        code = &H5A
                        subcode = &H33
                        s1 = 0
                        s2 = 0
                        Len = 3
                        swData(0) = &H41
                        swData(1) = &H0
                        swData(2) = &H1

                        rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                        If rc = 0 And Hex(s0) = "50" Then

                            ''write tarjeta 

                            code = &H5A
                            subcode = &H33
                            s1 = 0
                            s2 = 0
                            ' Length 18 is the write code, the block number and 16 data bytes.
                            ' Block 5 receives 2D followed by fifteen zeros.
                            Len = 18
                            swData(0) = &H57 '' write code
                            swData(1) = &H5   '' block 
                            swData(2) = &H2D
                            swData(3) = &H0
                            swData(4) = &H0
                            swData(5) = &H0
                            swData(6) = &H0
                            swData(7) = &H0
                            swData(8) = &H0
                            swData(9) = &H0
                            swData(10) = &H0
                            swData(11) = &H0
                            swData(12) = &H0
                            swData(13) = &H0
                            swData(14) = &H0
                            swData(15) = &H0
                            swData(16) = &H0
                            swData(17) = &H0

                            rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                            If rc = 0 And Hex(s0) = "50" Then

                                'write
                                code = &H5A
                                subcode = &H33
                                s1 = 0
                                s2 = 0
                                ' Block 6 is written only if the block 5 write succeeded, and all
                                ' 16 of its data bytes are zero.
                                Len = 18
                                swData(0) = &H57 '' write code
                                swData(1) = &H6   '' block 
                                swData(2) = &H0
                                swData(3) = &H0
                                swData(4) = &H0
                                swData(5) = &H0
                                swData(6) = &H0
                                swData(7) = &H0
                                swData(8) = &H0
                                swData(9) = &H0
                                swData(10) = &H0
                                swData(11) = &H0
                                swData(12) = &H0
                                swData(13) = &H0
                                swData(14) = &H0
                                swData(15) = &H0
                                swData(16) = &H0
                                swData(17) = &H0

                                rc = DLclass2.RS232_ExeCommand(ComHandle2, code, subcode, Len, swData, s0, s1, s2, Type, rData)
                                If rc = 0 And Hex(s0) = "50" Then

                                    MerrD = ""

                                Else

                                    MerrD = "Error escribiendo tarejta  S6 " & Hex(s0) & " , " & s1 & "," & s2
                                    errD = True
                                End If

                            Else

                                MerrD = "Error escribiendo tarejta  S5 " & Hex(s0) & " , " & s1 & "," & s2
                                errD = True
                            End If

                        Else
                            MerrD = "Error check Password  " & Hex(s0) & " , " & s1 & "," & s2
                            errD = True
                        End If

                    Else
                        MerrD = "Error loader Password  " & Hex(s0) & " , " & s1 & "," & s2
                        errD = True
                    End If

                Else
                    errD = True
                    MerrD = "Tarjeta no Valida"

                End If
            Else
                MerrD = "Error activando  " & Hex(s0) & " , " & s1 & "," & s2
                errD = True
            End If

            '' resultado 
            If errD Then
                entregadovalue = "WRITETV@NO@" & MerrD
                ' VT_TC runs before this reply is sent, so on failure the server gets the VT_TC@
                ' reply first and then WRITETV@NO. errD is cleared first, as in READ_VT.
                errD = False
                VT_TC()
            Else
                entregadovalue = "WRITETV@OK@" & MerrD
            End If
            LOG("Respuesta:" & entregadovalue)
            enviarAlServidor(entregadovalue)
            entregadovalue = ""
            errD = False


        Catch ex As Exception
            ' On an exception VT_TC runs and no WRITETV reply is sent, which mirrors READ_VT's use
            ' of VT_TD.
            VT_TC()
        End Try
    End Sub

    ''' <summary>
    ''' Each call tries to connect once. Any exception from Conectar sends control to the Catch,
    ''' which starts the retry timer, so conectadoAlServidor becomes True only after a connection
    ''' that did not throw.
    ''' </summary>
    Sub ConectarAlSocket()
        LOG("Intentando conectase al socket")
        Try


            With WinSockCliente
                .IPDelHost = sIP
                .PuertoDelHost = sPuerto

                .Conectar()
                LOG("Conectado al servidor " + sIP + " por el puerto " + sPuerto & "")
                Tray.Text = "Conectados " + sIP + ":" + sPuerto

                conectadoAlServidor = True

            End With
        Catch ex As Exception
            ' ConectarSocket is started on every failure and never stopped here. Once connected,
            ' its ticks do nothing because ConectarSocket_Tick checks conectadoAlServidor first.
            ConectarSocket.Start()
            ' Logs the failure only on the first attempt of this process. Later retries stay quiet
            ' until one succeeds.
            If cuentas = 0 Then
                LOGE("Error: No hay conexión con el servidor (" & sIP & ":" & sPuerto & ")  ")
                LOG("NOTA: La conexión se restablecera cuando el servidor este en línea nuevamente")
                cuentas = cuentas + 1
            End If
            ' Guarded so that a failure while setting the tray text does not escape from the error
            ' path.
            Try
                Tray.Text = "Desconectados  " + sIP + ": " + sPuerto
            Catch ex2 As Exception

            End Try
        End Try
    End Sub

    ''' <summary>
    ''' The parameter is untyped, so it is an Object. Every device routine sends its reply line to
    ''' the server through this call.
    ''' </summary>
    Sub enviarAlServidor(Str)
        WinSockCliente.EnviarDatos(Str)
    End Sub

    ''' <summary>
    ''' Runs on each ConectarSocket interval and reconnects only while no connection has succeeded.
    ''' </summary>
    Private Sub ConectarSocket_Tick(sender As Object, e As EventArgs) Handles ConectarSocket.Tick
        If Not conectadoAlServidor Then
            ConectarAlSocket()
        End If
    End Sub

    Private Sub ConsultaBD_Tick(sender As Object, e As EventArgs)

    End Sub

    Private Sub tomarFoto_Tick(sender As Object, e As EventArgs)


    End Sub


    Private Sub EnviarImagenes_Tick(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Assigning to the WithEvents fields declared further down hooks up their Handles clauses, so
    ''' the "Abrir" and "Salir" items and the tray double-click work only after this has run.
    ''' </summary>
    Public Sub esconderApp()

        MenuVisualizacion = New ToolStripMenuItem("Abrir")
        menuSep1 = New ToolStripSeparator
        menuExit = New ToolStripMenuItem("Salir")
        MenuPrincipal = New ContextMenuStrip
        MenuPrincipal.Items.AddRange({MenuVisualizacion, menuSep1, menuExit})

        Tray = New NotifyIcon
        Tray.Icon = My.Resources.favicon
        Tray.ContextMenuStrip = MenuPrincipal
        Tray.Text = "Conectando con el servidor"

        esconderVentana()

    End Sub

    ''' <summary>
    ''' Used when no server address is configured. It starts the Inicio timer and opens a
    ''' Configuracion window, without creating the tray icon or a socket.
    ''' </summary>
    Public Sub CargarConfig()
        Inicio.Start()
        Dim p As New Configuracion
        p.Show()
    End Sub

    Dim WithEvents Tray As NotifyIcon
    Dim WithEvents MenuPrincipal As ContextMenuStrip 'the context menu itself
    Dim WithEvents MenuVisualizacion As ToolStripMenuItem
    Dim WithEvents menuSep1 As ToolStripSeparator  'a separator
    Dim WithEvents AbrirPlacasManuales As ToolStripMenuItem  'new menu item
    Dim WithEvents menuExit As ToolStripMenuItem  'new menu item
    Public logMaximo As Integer

    Private Sub WinSockCliente_ConexionTerminada() Handles WinSockCliente.ConexionTerminada
        terminarConexion()
    End Sub

    ''' <summary>
    ''' Hides the tray icon so that it does not linger, then sets nollamarBAT so that the close
    ''' caused by Application.Restart skips the batch file. Application.Restart closes the forms and
    ''' starts a fresh process, which reloads the configuration and reconnects.
    ''' </summary>
    Public Sub terminarConexion()
        If esllamada = False Then
            LOG("ERROR: El servidor se desconecto ")
            Tray.Visible = False
            nollamarBAT = True
            Application.Restart()
            esllamada = True
        End If

    End Sub

    ''' <summary>
    ''' Writes the message through FC's file log and also shows it in LogTextBox.
    ''' </summary>
    Public Sub LOGE(Str As String)
        FC.LOGFC(Str)
        LOG(Str)
    End Sub


    ''' <summary>
    ''' Newest entries go on top. The whole text is replaced only when the length is already above
    ''' logMaximo, so the box can grow to logMaximo plus one entry. For example, with logMaximo
    ''' 1000, a 1000-character log still gets the new line prepended, but a 1001-character one is
    ''' reset to the new line alone.
    ''' </summary>
    Public Sub LOG(Str As String)
        If LogTextBox.Text.Length <= logMaximo Then
            LogTextBox.Text = Str + vbCrLf + LogTextBox.Text
        Else
            LogTextBox.Text = Str
        End If
    End Sub

    ''' <summary>
    ''' Hides the window from the taskbar so that the tray icon becomes the only way back to it.
    ''' </summary>
    Sub esconderVentana()
        WindowState = FormWindowState.Minimized
        ShowInTaskbar = False
        ' Tray exists only when esconderApp ran, that is with a configured server.
        If Tray IsNot Nothing Then Tray.Visible = True
    End Sub

    Sub mostrarVentana()
        WindowState = FormWindowState.Maximized
        ShowInTaskbar = False
        Tray.Visible = True
    End Sub


    ''' <summary>
    ''' Minimizing through the window's own button goes through esconderVentana, which hides the
    ''' taskbar entry and shows the tray icon.
    ''' </summary>
    Private Sub Inicial_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If WindowState = FormWindowState.Minimized Then esconderVentana()
    End Sub

    ''' <summary>
    ''' Calls the class's own ShowDialog below, not the modal Form.ShowDialog. The window is
    ''' restored in place.
    ''' </summary>
    Private Sub MenuVisualizacion_Click(sender As Object, e As EventArgs) Handles MenuVisualizacion.Click
        ShowDialog()
    End Sub

    Private Sub menuExit_Click(sender As Object, e As EventArgs) Handles menuExit.Click
        ExitApplication()
    End Sub

    ''' <summary>
    ''' Close raises Inicial_Closing, which runs the batch file because nollamarBAT is still False
    ''' on this path.
    ''' </summary>
    Sub ExitApplication()
        Tray.Visible = False
        Close()
    End Sub

    ''' <summary>
    ''' Shadows Form.ShowDialog inside this class. It restores the window, puts it back on the
    ''' taskbar and hides the tray icon, without opening a modal dialog.
    ''' </summary>
    Sub ShowDialog()
        WindowState = FormWindowState.Normal
        ShowInTaskbar = True
        Tray.Visible = False
    End Sub

    Private Sub Tray_DoubleClick(sender As Object, e As EventArgs) Handles Tray.DoubleClick
        ShowDialog()
    End Sub

    ''' <summary>
    ''' Any exception from hiding the tray or starting the batch file is swallowed, so the form
    ''' still closes.
    ''' </summary>
    Private Sub Inicial_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

            If Tray IsNot Nothing Then Tray.Visible = False
            ' terminarConexion sets nollamarBAT before Application.Restart closes this form.
            If Not nollamarBAT Then llamarBAT()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The batch file is named without a path, so Process.Start looks for it relative to the
    ''' process's current directory.
    ''' </summary>
    Sub llamarBAT()
        Process.Start("cerrarCliente.bat")
    End Sub

    Private Sub TimerCamaraCategoria_Tick(sender As Object, e As EventArgs)

    End Sub

    Private Sub Pruebas_Tick(sender As Object, e As EventArgs)

    End Sub

    Private Sub Inicial2_Tick(sender As Object, e As EventArgs) Handles Inicial2.Tick

    End Sub

#Region "Desactivar enter en la captura de datos"

    ''' <summary>
    ''' Swallows Enter and sends a Tab key instead, which moves focus to the next control rather
    ''' than acting on Enter. The three handlers below do the same.
    ''' </summary>
    Private Sub tipo_KeyPress(sender As System.Object, evento As System.Windows.Forms.KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub categoria_KeyPress(sender As System.Object, evento As System.Windows.Forms.KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub codigo_KeyPress(sender As System.Object, evento As System.Windows.Forms.KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Placa_KeyPress(sender As System.Object, evento As System.Windows.Forms.KeyPressEventArgs)
        If evento.KeyChar = ChrW(Keys.Enter) Then
            evento.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

#End Region



    Private Sub Enviar_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CamaraCategoria_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub GuardarConfiguracion_Click(sender As Object, e As EventArgs) Handles GuardarConfiguracion.Click
        Dim p As New Configuracion
        p.Show()

    End Sub

    ''' <summary>
    ''' The test buttons call the device routines directly with port "COM7". Their replies still go
    ''' to the server through enviarAlServidor, exactly as if the server had sent the command.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        iniciarDLL("COM7")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        MR()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        MG()
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        GS()
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)
        RC("COM7")
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs)
        AC()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        MEE()
    End Sub

    ''' <summary>
    ''' Like Button4 it uses "COM7", but it opens the VT device and so sets ComHandle2 instead of
    ''' ComHandle.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        iniciarDLL2("COM7")
    End Sub


    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
        READ_VT()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button8_Click_1(sender As Object, e As EventArgs) Handles Button8.Click
        VT_TD()
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        VT_TC()
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        GS2()
    End Sub

    ''' <summary>
    ''' Runs the full WRITE_VT sequence. If it fails, VT_TC also runs and sends its own reply before
    ''' the WRITETV one.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles Button3.Click
        WRITE_VT()
    End Sub
End Class
