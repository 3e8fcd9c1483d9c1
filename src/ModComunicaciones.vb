' Talks to a device over frmPrincipal.comActivo using fixed 8-byte binary frames, with a text
' variant that appends a hex checksum after "*". ConectarCom and DesconectarCom open and close the
' port and switch the status image. EnviarTrama_esperarRespuesta first writes a checksum from
' CheckSum into the frame, then sends it through EnviarTrama. It then polls BrilaLor.VectorRes
' until a reply of at least eight bytes echoes the address byte it sent. The port must already be
' open, and the call does not return until a reply is accepted or all attempts are used up,
' pumping UI messages with Application.DoEvents meanwhile.
Imports System.Threading
Imports System.Windows.Forms

Module ModComunicaciones

    ''' <summary>
    ''' Decoded reply: Eme and Efe are always set to 'M' and 'F' here, and the other fields are
    ''' copied from byte positions 2 to 7 of the received frame.
    ''' </summary>
    Public Structure TramaRecibida
        Dim Eme As Byte
        Dim Efe As Byte
        Dim NumeroSerie As Long
        Dim Resultado As Byte
        Dim Direccion As Byte
        Dim Dato As Byte
        Dim Checksum As Byte
    End Structure

    Public Const MAX_REINTENTOS As Byte = 5
    Public Const MAX_RETARDO_COMUNICACIONES As Integer = 500
    ''' <summary>
    ''' CORRECTO and INCORRECTO are the ASCII ACK (6) and NAK (21) control codes, used as result
    ''' values in replies.
    ''' </summary>
    Public Const CORRECTO As Byte = 6
    Public Const INCORRECTO As Byte = 21
    Public Const DESCONOCIDO As Byte = 39
    ''' <summary>
    ''' Byte offsets within an 8-byte frame; POSCOMANDO and POSRESULTADO share index 4, so a
    ''' request's command byte sits where the reply carries its result code.
    ''' </summary>
    Public Const POSNUMSERIEH As Byte = 2
    Public Const POSNUMSERIEL As Byte = 3
    Public Const POSCOMANDO As Byte = 4
    Public Const POSRESULTADO As Byte = 4
    Public Const POSDIRECCION As Byte = 5
    Public Const POSDATO As Byte = 6
    Public Const POSCHECKSUM As Byte = 7

    Public Const LECTURA_PARAMETROS As Byte = 1
    Public Const ESCRITURA_PARAMETROS As Byte = 2
    Public Const LECTURA_DESTELLOS_USUARIO As Byte = 3
    Public Const ESCRITURA_DESTELLOS_USUARIO As Byte = 4
    Public Const VISUALIZACION_VALORES_INSTANTANEOS As Byte = 5
    Public Const TELEMANDO As Byte = 6
    Public Const PARAMETROSxDEFECTO As Byte = 7
    Public Const RESTAURARxDEFECTO As Byte = 8
    Public Const LECTURA_TABLA_OCULTACION As Byte = 128
    Public Const LECTURA_TABLA_OCULTACION_CLIENTE As Byte = 129
    Public Const FABRICANTE As Byte = 130
    Public Const TEST_FABRICACION As Byte = 131

    Public VectorRes() As Byte

    Public Sub RellenarComboComs(ByRef combcoms As System.Windows.Forms.ComboBox)
        'Procedimiento que añade al combo que se pasa como parámetro los puertos
        'COM que tenga el ordenador
        Dim ComNumero As String

        Try

            ' Items are appended without clearing the combo, so a second call lists each port
            ' again; the first entry is selected only when at least one item exists.
            For Each ComNumero In My.Computer.Ports.SerialPortNames


                combcoms.Items.Add(ComNumero)


            Next ComNumero
            If combcoms.Items.Count > 0 Then combcoms.SelectedIndex = 0
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub


    Public Function ConectarCom() As Boolean
        'Configuración del puerto de comunicaciones
        Try
            With frmPrincipal
                ' An already open port returns True without reading the combo, so a new selection
                ' has no effect until DesconectarCom has closed the port.
                If .comActivo.IsOpen Then Return True
                ' Only emptiness is tested on Text; the port name itself is taken from
                ' SelectedItem.
                If .cmbListaPuertos.Text = "" Then
                    MsgBox(mvarCadenasRecursos(270), MsgBoxStyle.Information)
                    Return False
                End If

                .comActivo.PortName = CStr(.cmbListaPuertos.SelectedItem)


                ' Only the baud rate is set here; the other line settings keep the component's
                ' existing values.
                .comActivo.BaudRate = 9600


                .comActivo.Open()

                ' Stores only the number, so "COM3" becomes 3; a name with no COM number gives 0.
                mvarPuertoComunicaciones = Val(Replace(CStr(.cmbListaPuertos.SelectedItem), "COM", ""))
                ' The green image is set only after Open succeeds; any failure goes to the Catch,
                ' shows the error and returns False.
                .tssEstado.BackgroundImage = My.Resources.verde_12x12

                Return True

            End With
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            Return False
        End Try

    End Function

    Public Function DesconectarCom() As Boolean
        'Función que desconecta la comunicación que se está usando

        Try

            ' Closing an already closed port counts as success and leaves the status image
            ' unchanged.
            If frmPrincipal.comActivo.IsOpen = False Then Return True

            frmPrincipal.comActivo.DiscardInBuffer()
            frmPrincipal.comActivo.DiscardOutBuffer()
            frmPrincipal.comActivo.DtrEnable = False
            frmPrincipal.comActivo.Close()
            frmPrincipal.tssEstado.BackgroundImage = My.Resources.rojo_12x12

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' When the port is closed, the frame is empty, every attempt fails or an exception occurs, it
    ''' returns Resultado = INCORRECTO with all other data fields zero, so callers test Resultado.
    ''' Trama must hold at least eight bytes, because the checksum is written into index 7 of the
    ''' caller's array.
    ''' </summary>
    Public Function EnviarTrama_esperarRespuesta(ByVal Trama() As Byte, Optional ByVal factorRetardo As Byte = 1) As TramaRecibida
        'Función que envía los mensajes a través de la comunicación serie y devuelve
        'la respuesta recibida
        Dim iteraciones As Integer = 0
        Dim timeout As Boolean
        Dim TimeOut_date As Date
        Dim Contador As Integer

        Dim ResTrama As TramaRecibida
        ResTrama.Eme = 77   'M
        ResTrama.Efe = 70   'F
        ResTrama.NumeroSerie = 0
        ResTrama.Resultado = INCORRECTO 'Error (NAK)
        ResTrama.Direccion = 0
        ResTrama.Dato = 0
        ResTrama.Checksum = 0


        If frmPrincipal.comActivo.IsOpen = False Then Return ResTrama
        If Trama.Length = 0 Then Return ResTrama


        'Calcular Checksum y asignarlo
        Trama(POSCHECKSUM) = CheckSum(Trama)

        Try
            'Enviar el mensaje y esperar respuesta

            ReDim BrilaLor.VectorRes(0)

            ' The buffer is reduced to one element once, before the loop, so the length test below
            ' passes only after new bytes arrive.
            For Contador = 1 To MAX_REINTENTOS


                Console.WriteLine("Enviando trama reintento: " & Contador)

                EnviarTrama(Trama)

                timeout = False

                ' Per-attempt deadline is 500 ms times factorRetardo; with factorRetardo 3 that is
                ' 1500 ms, so five silent attempts take about 7.5 seconds.
                TimeOut_date = Now.AddMilliseconds((MAX_RETARDO_COMUNICACIONES * factorRetardo))
                Application.DoEvents()

                While (BrilaLor.VectorRes.Length < 8)
                    Application.DoEvents()

                    If Now >= TimeOut_date Then
                        timeout = True
                        Console.WriteLine("Timeout")
                        Exit While
                    End If
                End While

                If Not timeout Then
                    iteraciones = 0
                    ' Once eight bytes are present, waits in 10 ms steps, at most 15 times (about
                    ' 150 ms), for the reply's byte at POSDIRECCION to equal the request's.
                    Console.WriteLine("Recibida trama")

                    'Esperar a tener la trama completa
                    While ((Not BrilaLor.VectorRes(POSDIRECCION) = (Trama(POSDIRECCION))) And iteraciones < 15)

                        Thread.Sleep(10)
                        Application.DoEvents()
                        iteraciones += 1

                    End While

                    If (iteraciones >= 15) Then
                        Console.WriteLine("--> iteraciones = 15: " & BrilaLor.VectorRes(POSDIRECCION) & " != " & (Trama(POSDIRECCION)))
                    End If

                    ' A matching address byte is the only test for accepting the reply.
                    If BrilaLor.VectorRes(POSDIRECCION) = (Trama(POSDIRECCION)) Then

                        'Devolver resultado recibido
                        ResTrama.NumeroSerie = ComponerEnteroconBytes(BrilaLor.VectorRes(POSNUMSERIEH), BrilaLor.VectorRes(POSNUMSERIEL))
                        ResTrama.Resultado = BrilaLor.VectorRes(POSRESULTADO)
                        ResTrama.Direccion = BrilaLor.VectorRes(POSDIRECCION)
                        ResTrama.Dato = BrilaLor.VectorRes(POSDATO)
                        ResTrama.Checksum = BrilaLor.VectorRes(POSCHECKSUM)

                        Return ResTrama

                    Else
                        'Error de dirección
                        Console.WriteLine("Error de dirección ")

                        ' On a mismatch the buffered result byte is set to INCORRECTO and the next
                        ' attempt resends the same frame.
                        BrilaLor.VectorRes(POSRESULTADO) = INCORRECTO

                    End If


                End If

                Application.DoEvents()

            Next Contador


            Return ResTrama

        Catch ex As Exception
            Return ResTrama
        End Try

    End Function

    Public Function EnviarTrama(ByRef Trama() As Byte) As Boolean
        'Función que envía los mensajes a través de la comunicación serie y devuelve
        'si se han podido enviar
        Try
            If frmPrincipal.comActivo.IsOpen Then
                If Trama.Length = 0 Then Return True
                ' Both buffers are emptied before writing, so bytes left from an earlier exchange
                ' are not taken as the reply to this one.
                frmPrincipal.comActivo.DiscardInBuffer()
                frmPrincipal.comActivo.DiscardOutBuffer()
                frmPrincipal.comActivo.Write(Trama, 0, Trama.Length)

                System.Threading.Thread.Sleep(5)

                Return True
            Else
                MsgBox(mvarCadenasRecursos(2071), MsgBoxStyle.Information)
                Return False
            End If

        Catch ex As Exception

            MsgBox(Err.Description, MsgBoxStyle.Critical)
            Return False
        End Try

    End Function

    Public Function CheckSum(ByVal Trama() As Byte) As Byte
        'Función que calcula el CheckSum de 8 bits para la trama que se le pasa como parámetro
        Dim i As Integer
        Dim Resultado As Byte

        Try
            ' XOR of the bytes from index 2 to the second-last, seeded with &HFF, so the first two
            ' bytes and the final checksum slot are excluded. For bytes 2 to 6 equal to 1, 2, 0,
            ' 0, 0 the result is &HFF Xor 1 Xor 2 = &HFC. An array shorter than three bytes skips
            ' the loop and returns &HFF.
            Resultado = &HFF
            For i = 2 To Trama.Length - 2
                Resultado = Resultado Xor Trama(i)
            Next i

            Return Resultado
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Sub ComActivo_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs)
        'Función que lee la trama recibida por el puerto serie activo
        Dim TmpString As String = ""
        Dim TmpArray() As Byte = Nothing

        Try

            ' ReadLine blocks until the port's newline sequence arrives; an empty line is ignored.
            TmpString = frmPrincipal.comActivo.ReadLine()

            If TmpString.Length > 0 Then
                Procesar_DatosRecibidos(TmpString)

            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en ComActivo_DataReceived")

        End Try
    End Sub

    Private Sub Procesar_DatosRecibidos(ByVal Recibido As String)
        Try

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error en DatosRecibidos")
        End Try
    End Sub

    Public Function EnviarTramaStr(ByVal Trama As String) As Boolean
        'Función que envía los mensajes a través de la comunicación serie y devuelve
        'si se han podido enviar
        Try
            If frmPrincipal.comActivo.IsOpen = True Then
                If Trama.Length = 0 Then Return True
                ' The checksum covers the text before "*" is added, and the result is written
                ' without a line terminator.
                Trama = Trama & "*" & CheckSumStr(Trama)

                frmPrincipal.comActivo.Write(Trama)

                Return True

            Else
                MsgBox("No existe conexión con el destinatario.", MsgBoxStyle.Information, "Sin Conexión")
            End If

            Return False

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error Enviando")
            Return False
        End Try

    End Function

    Private Function CheckSumStr(ByVal Trama As String) As String
        'Función que calcula el CheckSum de 8 bits para la trama que se le pasa como parámetro
        Dim i As Integer
        Dim Resultado As Integer

        Try
            ' XORs the character codes from the fourth character onward with &HFF and returns two
            ' hex digits. For "XYZ5" only "5" (&H35) counts, giving "CA"; a result below 16 such
            ' as &HA becomes "0A", and a string of three characters or fewer gives "FF".
            Resultado = &HFF
            For i = 4 To Len(Trama)
                Resultado = Resultado Xor Asc(Mid(Trama, i, 1))
            Next i
            CheckSumStr = Hex(Resultado)
            If CheckSumStr.Length = 1 Then CheckSumStr = "0" & CheckSumStr
        Catch ex As Exception
            Return ""
        End Try

    End Function

End Module
