Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Stand-in for the solar beacon controller (a device this machine does not have), written from
''' what the configuration tool sends and expects. It opens a pseudo-terminal, links its other end
''' where the tool's port list finds it (/dev/ttyUSB0 unless told otherwise), answers the tool's
''' 8-byte "MF" frames from the state it keeps (starting from baliza.txt) and takes a firmware
''' upload. It writes a line for each frame it answers.
''' Frames: "MF", address high and low, command, parameter or address, data, checksum (bytes 2 to
''' 6 XORed onto FF). Replies: "MF", serial number high and low, result (6 ACK, 21 NAK), the
''' request's address byte, data, checksum.
''' </summary>
Public Class Baliza

    Public ReadOnly Parametros(255) As Byte
    Public ReadOnly Visibilidad(31) As Byte
    Public ReadOnly VisibilidadCliente(31) As Byte
    Public ReadOnly Lecturas(31) As Byte
    Public ReadOnly Pautas(255) As Byte
    ''' <summary>The parameters kept as defaults by command 7; Nothing while none are kept.</summary>
    Public Defectos As Byte()
    ''' <summary>The last firmware taken whole, and whether every check of its upload held.</summary>
    Public Firmware As Byte()
    Public FirmwareCorrecto As Boolean
    ''' <summary>
    ''' Replies the bootloader gives in place of its own, once each and in order: to block number
    ''' Bloque (1 for the first block since the header or a restart), Codigo 18 (send that block
    ''' again) or 21 (start again from block 1), as a device that lost the block would.
    ''' </summary>
    Public ReadOnly Rechazos As New List(Of (Bloque As Integer, Codigo As Byte))
    ''' <summary>What the bootloader sends when it is ready for an upload.</summary>
    Public Saludo As String = "MF>" & vbCr
    ''' <summary>Parameter addresses whose read is answered with 21, as damaged memory.</summary>
    Public ReadOnly Averiadas As New HashSet(Of Integer)
    ''' <summary>A device in a fault state answers every frame with 21.</summary>
    Public Bloqueado As Boolean
    ''' <summary>Sends GPS debug text (after command 131, address 31) until the next frame.</summary>
    Public DepuracionGPS As Boolean
    Public ReadOnly Puerto As String
    ''' <summary>How many frames it has answered.</summary>
    Public TramasRespondidas As Integer
    ''' <summary>Whether each answered frame is written to the standard output.</summary>
    Public Eco As Boolean = True

    Private Maestro As Integer = -1
    Private Activo As Boolean
    Private ReadOnly Entrada As New List(Of Byte)
    Private Estado As Fase = Fase.Tramas
    Private Abierto As Boolean
    Private UltimaActividad As Date
    Private Saludado As Boolean
    Private SiguienteLinea As Date
    Private LineasGPS As Integer
    Private RespuestaPendiente As Integer = -1
    Private MomentoRespuesta As Date
    Private LongitudFirmware As Integer
    Private Recibidos As Integer
    Private ReadOnly Recibido As New List(Of Byte)
    Private Comprobacion As Byte

    Private Enum Fase
        Tramas
        Cabecera
        Bloques
    End Enum

    Public Sub New(ByVal Puerto As String, ByVal Datos As String)
        Me.Puerto = Puerto
        Cargar(Datos)
    End Sub

    ''' <summary>Takes the state of a data file such as baliza.txt.</summary>
    Public Sub Cargar(ByVal Datos As String)
        Dim Tablas As New Dictionary(Of String, Byte()) From {
            {"parametros", Parametros}, {"visibilidad", Visibilidad}, {"cliente", VisibilidadCliente},
            {"lecturas", Lecturas}, {"pautas", Pautas}}
        For Each Tabla In Tablas.Values
            Array.Clear(Tabla, 0, Tabla.Length)
        Next
        Defectos = Nothing
        Averiadas.Clear()
        For Each Linea In File.ReadAllLines(Datos)
            Dim Campos = Linea.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If Campos.Length < 2 OrElse Campos(0).StartsWith("#") Then Continue For
            For i = 2 To Campos.Length - 1
                Tablas(Campos(0))(CInt(Campos(1)) + i - 2) = CByte(Campos(i))
            Next
        Next
    End Sub

    ''' <summary>Opens the pseudo-terminal, links it at Puerto and starts answering.</summary>
    Public Sub Iniciar()
        Maestro = posix_openpt(O_RDWR Or O_NOCTTY)
        If Maestro < 0 OrElse grantpt(Maestro) <> 0 OrElse unlockpt(Maestro) <> 0 Then Throw New IOException("posix_openpt")
        Dim Nombre(255) As Byte
        ptsname_r(Maestro, Nombre, CType(Nombre.Length, IntPtr))
        Dim Esclavo = Text.Encoding.ASCII.GetString(Nombre, 0, Array.IndexOf(Nombre, CByte(0)))
        ' Raw mode, so that nothing the tool sends is echoed or translated.
        Dim fd = open(Esclavo, O_RDWR Or O_NOCTTY)
        Dim Termios(255) As Byte
        tcgetattr(fd, Termios)
        cfmakeraw(Termios)
        tcsetattr(fd, 0, Termios)
        close(fd)
        ' Only a link of an earlier run is replaced, never a real port.
        If File.Exists(Puerto) AndAlso (File.GetAttributes(Puerto) And FileAttributes.ReparsePoint) = 0 Then Throw New IOException(Puerto & " exists")
        unlink(Puerto)
        If symlink(Esclavo, Puerto) <> 0 Then Throw New IOException("symlink " & Puerto)
        Activo = True
        Dim Hilo As New Thread(AddressOf Atender) With {.IsBackground = True, .Name = "Baliza"}
        Hilo.Start()
        Informar("beacon stand-in on " & Puerto & " (" & Esclavo & ")")
    End Sub

    Public Sub Detener()
        Activo = False
        unlink(Puerto)
    End Sub

    Private Sub Informar(ByVal Texto As String)
        If Eco Then Console.WriteLine(Texto)
    End Sub

    Private Sub Atender()
        Dim Buffer(4095) As Byte
        Dim Espera() As PollFd = {New PollFd With {.fd = Maestro, .events = POLLIN}}
        Do While Activo
            poll(Espera, 1, 10)
            If (Espera(0).revents And POLLHUP) <> 0 Then
                ' No one holds the port open. GPS debug text ends once a reader has closed it.
                If LineasGPS > 0 Then DepuracionGPS = False
                Abierto = False
                Thread.Sleep(10)
                Continue Do
            End If
            If Not Abierto Then
                Abierto = True
                UltimaActividad = Now
                Saludado = False
                Entrada.Clear()
                Estado = Fase.Tramas
            End If
            If (Espera(0).revents And POLLIN) <> 0 Then
                Dim n = read(Maestro, Buffer, CType(Buffer.Length, IntPtr)).ToInt32()
                If n > 0 Then
                    UltimaActividad = Now
                    Entrada.AddRange(Buffer.Take(n))
                    Procesar()
                End If
            End If
            Periodicas()
        Loop
    End Sub

    Private Sub Enviar(ByVal Datos() As Byte)
        write(Maestro, Datos, CType(Datos.Length, IntPtr))
    End Sub

    Private Sub Periodicas()
        If RespuestaPendiente >= 0 AndAlso Now >= MomentoRespuesta Then
            Enviar({CByte(RespuestaPendiente)})
            RespuestaPendiente = -1
        End If
        If DepuracionGPS AndAlso Now >= SiguienteLinea Then
            Enviar(Text.Encoding.ASCII.GetBytes("$GPRMC," & Now.ToString("HHmmss") & ".00,A,4330.000,N,00800.000,W,0.0,0.0," & Now.ToString("ddMMyy") & ",,,A" & vbCrLf))
            SiguienteLinea = Now.AddMilliseconds(500)
            LineasGPS += 1
        ElseIf Not DepuracionGPS AndAlso Not Saludado AndAlso Estado = Fase.Tramas AndAlso (Now - UltimaActividad).TotalMilliseconds > 700 Then
            ' The bootloader's greeting, once the port has been open and silent for a while.
            Enviar(Text.Encoding.ASCII.GetBytes(Saludo))
            Saludado = True
            Estado = Fase.Cabecera
        End If
    End Sub

    Private Sub Procesar()
        Do
            Select Case Estado
                Case Fase.Tramas
                    Dim Inicio = Enumerable.Range(0, Math.Max(Entrada.Count - 1, 0)).FirstOrDefault(Function(i) Entrada(i) = 77 AndAlso Entrada(i + 1) = 70)
                    If Entrada.Count < 2 OrElse Not (Entrada(Inicio) = 77 AndAlso Entrada(Inicio + 1) = 70) Then
                        If Entrada.Count > 1 Then Entrada.RemoveRange(0, Entrada.Count - 1)
                        Exit Do
                    End If
                    Entrada.RemoveRange(0, Inicio)
                    If Entrada.Count < 8 Then Exit Do
                    Dim Trama = Entrada.Take(8).ToArray()
                    Entrada.RemoveRange(0, 8)
                    Responder(Trama)
                Case Fase.Cabecera
                    If Entrada.Count >= 2 AndAlso Entrada(0) = 77 AndAlso Entrada(1) = 70 Then
                        Estado = Fase.Tramas
                        Continue Do
                    End If
                    If Entrada.Count < 15 Then Exit Do
                    Dim Cabecera = Entrada.Take(15).ToArray()
                    Entrada.RemoveRange(0, 15)
                    Dim Check As Byte = 255
                    For i = 0 To 13
                        Check = Check Xor Cabecera(i)
                    Next
                    If Bloqueado OrElse Check <> Cabecera(14) Then
                        Informar("firmware header refused: check " & Cabecera(14) & ", expected " & Check)
                        Enviar({21})
                        Continue Do
                    End If
                    LongitudFirmware = Cabecera(8) * 65536 + Cabecera(9) * 256 + Cabecera(10)
                    Informar("firmware header " & Text.Encoding.ASCII.GetString(Cabecera, 0, 8) & ": " & LongitudFirmware & " bytes from address " & (Cabecera(11) * 65536 + Cabecera(12) * 256 + Cabecera(13)))
                    FirmwareCorrecto = True
                    Recibidos = 0
                    Recibido.Clear()
                    Comprobacion = 255
                    Estado = Fase.Bloques
                    Enviar({6})
                Case Fase.Bloques
                    If Entrada.Count < 1 OrElse Entrada.Count < Entrada(0) + 2 Then Exit Do
                    Dim Longitud As Integer = Entrada(0)
                    Dim Bloque = Entrada.Skip(1).Take(Longitud).ToArray()
                    Dim Check = Entrada(Longitud + 1)
                    Entrada.RemoveRange(0, Longitud + 2)
                    ' The check runs over every data byte of the blocks taken since the header.
                    Dim Nueva = Comprobacion
                    For Each b In Bloque
                        Nueva = Nueva Xor b
                    Next
                    FirmwareCorrecto = FirmwareCorrecto And Check = Nueva
                    Dim Respuesta As Byte = If(Check = Nueva, CByte(6), CByte(18))
                    Dim Numero = Recibidos \ 128 + 1
                    If Rechazos.Count > 0 AndAlso Rechazos(0).Bloque = Numero Then
                        Respuesta = Rechazos(0).Codigo
                        Rechazos.RemoveAt(0)
                    End If
                    If Respuesta <> 6 Then Informar("firmware block " & Numero & " (" & Longitud & " bytes) -> " & Respuesta)
                    Select Case Respuesta
                        Case 6
                            Comprobacion = Nueva
                            Recibido.AddRange(Bloque)
                            Recibidos += Longitud
                            ' The upload ends with a short block, the remainder, which may be empty.
                            If Longitud < 128 Then
                                Firmware = Recibido.ToArray()
                                Informar("firmware taken: " & Recibidos & " bytes of " & LongitudFirmware & ", every check " & If(FirmwareCorrecto, "good", "NOT good"))
                                Estado = Fase.Tramas
                            End If
                        Case 21
                            Comprobacion = 255
                            Recibidos = 0
                            Recibido.Clear()
                    End Select
                    ' The tool empties its input right after the check byte, so the reply waits.
                    RespuestaPendiente = Respuesta
                    MomentoRespuesta = Now.AddMilliseconds(40)
            End Select
        Loop
    End Sub

    Private Sub Responder(ByVal Trama() As Byte)
        Dim Comando = Trama(4), Direccion = Trama(5), Dato = Trama(6)
        Dim Resultado As Byte = 6
        Dim Respuesta As Byte = 0
        DepuracionGPS = False
        If Bloqueado OrElse Suma(Trama) <> Trama(7) Then
            Resultado = 21
        Else
            Select Case Comando
                Case 1
                    If Averiadas.Contains(Direccion) Then Resultado = 21 Else Respuesta = Parametros(Direccion)
                Case 2
                    Parametros(Direccion) = Dato
                    Respuesta = Dato
                Case 3
                    Respuesta = Pautas(Direccion)
                Case 4
                    Pautas(Direccion) = Dato
                    Respuesta = Dato
                Case 5
                    If Direccion < 32 Then Respuesta = Lecturas(Direccion) Else Resultado = 21
                Case 6
                Case 7
                    Defectos = CType(Parametros.Clone(), Byte())
                Case 8
                    If Defectos Is Nothing Then
                        Resultado = 2
                    Else
                        Array.Copy(Defectos, Parametros, 256)
                    End If
                Case 128
                    If Direccion < 32 Then Respuesta = Visibilidad(Direccion) Else Resultado = 21
                Case 129
                    If Direccion < 32 Then Respuesta = VisibilidadCliente(Direccion) Else Resultado = 21
                Case 131
                    If Direccion = 31 Then
                        DepuracionGPS = True
                        LineasGPS = 0
                        SiguienteLinea = Now.AddMilliseconds(500)
                    End If
                Case Else
                    Resultado = 21
            End Select
        End If
        Dim Salida() As Byte = {77, 70, Parametros(249), Parametros(250), Resultado, Direccion, Respuesta, 0}
        Salida(7) = Suma(Salida)
        Enviar(Salida)
        TramasRespondidas += 1
        Informar("command " & Comando & " address " & Direccion & " data " & Dato & " -> " & Resultado & " data " & Respuesta)
    End Sub

    Private Shared Function Suma(ByVal Trama() As Byte) As Byte
        Dim Resultado As Byte = 255
        For i = 2 To 6
            Resultado = Resultado Xor Trama(i)
        Next
        Return Resultado
    End Function

    Public Shared Function Main(ByVal Argumentos() As String) As Integer
        Dim Dispositivo As New Baliza(If(Argumentos.Length > 0, Argumentos(0), "/dev/ttyUSB0"),
            If(Argumentos.Length > 1, Argumentos(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "baliza.txt")))
        Dispositivo.Iniciar()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() Dispositivo.Detener()
        Thread.Sleep(Timeout.Infinite)
        Return 0
    End Function

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100
    Private Const POLLIN As Short = 1
    Private Const POLLHUP As Short = 16

    <StructLayout(LayoutKind.Sequential)>
    Private Structure PollFd
        Public fd As Integer
        Public events As Short
        Public revents As Short
    End Structure

    Private Declare Function posix_openpt Lib "libc" (ByVal flags As Integer) As Integer
    Private Declare Function grantpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function unlockpt Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function ptsname_r Lib "libc" (ByVal fd As Integer, ByVal buf() As Byte, ByVal len As IntPtr) As Integer
    Private Declare Ansi Function open Lib "libc" (ByVal path As String, ByVal flags As Integer) As Integer
    Private Declare Function close Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function tcgetattr Lib "libc" (ByVal fd As Integer, ByVal termios() As Byte) As Integer
    Private Declare Sub cfmakeraw Lib "libc" (ByVal termios() As Byte)
    Private Declare Function tcsetattr Lib "libc" (ByVal fd As Integer, ByVal accion As Integer, ByVal termios() As Byte) As Integer
    Private Declare Ansi Function symlink Lib "libc" (ByVal destino As String, ByVal enlace As String) As Integer
    Private Declare Ansi Function unlink Lib "libc" (ByVal path As String) As Integer
    Private Declare Function poll Lib "libc" (<[In], Out> ByVal fds() As PollFd, ByVal nfds As UInteger, ByVal timeout As Integer) As Integer
    Private Declare Function read Lib "libc" (ByVal fd As Integer, <Out> ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    Private Declare Function write Lib "libc" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
End Class
