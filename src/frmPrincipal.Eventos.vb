' Handles the main form's events that talk to a device over the serial port comActivo, plus a few
' events that only change the form. Most device exchanges build an eight-byte frame that starts
' with the bytes M and F, followed by a command byte in slot 4 and a parameter byte in slot 5, and
' run between ConectarCom and DesconectarCom. InterrogarMF reads ticked live values one request at
' a time and scales them for display. GrabaMicro streams a firmware file in 128-byte blocks with a
' running XOR check byte and steers the upload by the device's one-byte replies. User-facing text
' comes from mvarCadenasRecursos by index, and a double-click on the logo switches a manufacturer
' mode that shows or hides tabVisualizacion.
Imports System.IO

Partial Public Class frmPrincipal
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Reads only the values whose _CheckInterrogar_n box is ticked and writes each one to its text
   ''' box. Values wider than one reply are read as two requests, high part first: for example,
   ''' replies 3 and 232 give 3*256+232 = 1000. The port is opened and closed here. An exception in
   ''' any request skips the remaining reads, and boxes already updated keep their new text.
   ''' </summary>
   Sub InterrogarMF()

      Dim VectorTransmision As Byte()
      Dim Respuesta As ModComunicaciones.TramaRecibida
      Dim Entero As Int64
      Dim Valor As Double

      Try

         Call HabilitarBotones(False)

         ' ReDim with 7 gives eight bytes, indexes 0 to 7; this method never sets byte 7, which
         ' stays 0, and only byte 5 changes between requests.
         ReDim VectorTransmision(7)
         VectorTransmision(0) = 77 'M
         VectorTransmision(1) = 70 'F
         VectorTransmision(2) = 0 'direccion del maestro
         VectorTransmision(3) = 0 'direccion del esclavo
         VectorTransmision(4) = VISUALIZACION_VALORES_INSTANTANEOS
         VectorTransmision(5) = 0 'parametro de solicitud
         VectorTransmision(6) = 0

         ' One connection serves every request below and is closed once at the end or in the Catch
         ' block.
         Call ConectarCom()

         If _CheckInterrogar_0.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 0 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            ' The first reply is the high part, so it is multiplied by 256 before the reply to
            ' parameter 1 is added.
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 1 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            ' The raw count is divided by a fixed factor, and "fixed" formats it with two
            ' decimals: 1000 gives 38.25.
            Valor /= 26.14468085
            Me.txtVTensionBateria.Text = Format$(Valor, "fixed")
         End If

         If Me._CheckInterrogar_1.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 2 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 3 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            ' Parameters 15 and 16 further down use this same factor.
            Valor /= FactorCorrienteCoronaLedMF12
            Me.txtVCorrienteLeds.Text = Format$(Valor, "fixed")
         End If

         If Me._CheckInterrogar_2.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 4 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 5 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            ' The same two-part read as above, with a different divisor: a count of 500 shows as
            ' 3.00.
            Valor /= 166.6666667
            Me.txtVCorrientePanel.Text = Format$(Valor, "fixed")
         End If

         If Me._CheckInterrogar_3.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 6 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            ' Replies 0, 1 and 2 select strings 225 to 227; any other reply shows string 228.
            Select Case Respuesta.Dato
               Case 0
                  Me.txtVFaseBateria.Text = mvarCadenasRecursos(225)
               Case 1
                  Me.txtVFaseBateria.Text = mvarCadenasRecursos(226)
               Case 2
                  Me.txtVFaseBateria.Text = mvarCadenasRecursos(227)
               Case Else
                  Me.txtVFaseBateria.Text = mvarCadenasRecursos(228)
            End Select
         End If

         If Me._CheckInterrogar_4.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 7 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Entero = Respuesta.Dato
            ' A reply above 128 encodes a negative number as 128 plus its size, so 133 shows as
            ' -5; exactly 128 shows as 0, and values up to 127 show unchanged.
            Select Case Entero
               Case Is > 128
                  Entero -= 128
                  Entero = -Entero
                  Me.txtVFormula1.Text = Format$(Entero, "####0")
               Case 128
                  Entero = 0
            End Select
            Me.txtVFormula1.Text = Format$(Entero, "####0")
         End If


         If Me._CheckInterrogar_5.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 8 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Entero = Respuesta.Dato
            ' Parameter 8 uses the same sign encoding: 140 shows as -12.
            Select Case Entero
               Case Is > 128
                  Entero -= 128
                  Entero = -Entero
               Case 128
                  Entero = 0
            End Select
            Me.txtVFormula2.Text = Format$(Entero, "####0")
         End If

         If Me._CheckInterrogar_6.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 9 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Entero = Respuesta.Dato
            ' Parameter 9 uses the same sign encoding.
            Select Case Entero
               Case Is > 128
                  Entero -= 128
                  Entero = -Entero
               Case 128
                  Entero = 0
            End Select
            Me.txtVFormula3.Text = Format$(Entero, "####0")
         End If

         If Me._CheckInterrogar_7.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 10 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            ' The box shows 100 minus the reply, so a reply of 30 shows 70.
            Me.txtVPWMBateria.Text = Format$((100 - Valor), "#####0")
         End If


         If Me._CheckInterrogar_8.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 11 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 12 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            ' A two-part value shown as a whole number with no scaling: replies 1 and 44 show 300.
            Me.txtVFaseAbsorcion.Text = Format$(Valor, "#####0")
         End If


         If Me._CheckInterrogar_9.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 13 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            ' A single reply, shown unscaled.
            Me.txtVTemperatura.Text = Format$(Valor, "#####0")
         End If


         If Me._CheckInterrogar_10.CheckState = CheckState.Checked Then
            ' Parameter 14 is not requested; 15 and 16 form one two-part value.
            VectorTransmision(5) = 15 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 16 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            Valor /= FactorCorrienteCoronaLedMF12
            Me.txtVCorrienteLed.Text = Format$(Valor, "fixed")
         End If

         If Me._CheckInterrogar_11.CheckState = CheckState.Checked Then
            ' Parameters 17 and 18 form one whole number with no scaling.
            VectorTransmision(5) = 17 'Minutos de hibernacion alta y baja
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Valor *= 256
            VectorTransmision(5) = 18 'parametro de solicitud
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor += Respuesta.Dato
            Me.txtVMinutosHibernacion.Text = Format$(Valor, "#####0")
         End If

         If Me._CheckInterrogar_12.CheckState = CheckState.Checked Then
            VectorTransmision(5) = 22 'pwm aplicado
            Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 1)
            Valor = Respuesta.Dato
            Me.txtVPWMAplicado.Text = Format$(Valor, "##0")
         End If

         ' On success the port is closed before the status text and the buttons are restored.
         Call DesconectarCom()

         lblEstadoComunicaciones.Text = mvarCadenasRecursos(7)

         Call HabilitarBotones(True)


      Catch ex As Exception
         ' Err.Description holds the message of the caught exception; buttons are re-enabled
         ' before the port is closed.
         Call HabilitarBotones(True)
         Call DesconectarCom()
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
      End Try


   End Sub

   ''' <summary>
   ''' Sends an ESCRITURA_PARAMETROS frame for each parameter index from 0 to 246, with byte 6 at 0,
   ''' and stops at the first reply whose Resultado is not CORRECTO.
   ''' </summary>
   Private Sub btnIniciarMF12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIniciarMF12.Click
      Dim VectorTransmision As Byte()
      Dim RespuestaRecibida As ModComunicaciones.TramaRecibida
      Dim I As Integer
      Try
         ReDim VectorTransmision(7)
         VectorTransmision(0) = 77 'M
         VectorTransmision(1) = 70 'F
         VectorTransmision(2) = 0 'direccion del maestro
         VectorTransmision(3) = 0 'direccion del esclavo
         VectorTransmision(4) = ESCRITURA_PARAMETROS
         VectorTransmision(5) = 0 'parametro de solicitud
         VectorTransmision(6) = 0

         Call HabilitarBotones(False)

         Call ConectarCom()

         lblEstadoComunicaciones.Text = mvarCadenasRecursos(229)
         ' CByte(I) cannot overflow, because the highest index, 246, fits in a byte.
         For I = 0 To 246
            VectorTransmision(5) = CByte(I)
            VectorTransmision(6) = 0

            RespuestaRecibida = EnviarTrama_esperarRespuesta(VectorTransmision, 1)

            If RespuestaRecibida.Resultado <> CORRECTO Then
               ' String 230 is followed by the failing index, and the one-second Sleep blocks the
               ' form while it is shown.
               lblEstadoComunicaciones.Text = mvarCadenasRecursos(230) & CStr(I)
               Beep()
               System.Threading.Thread.Sleep(1000)
               Exit For
            Else
               lblEstadoComunicaciones.Text = CStr(I)
            End If
         Next

         ' This runs whether or not the loop stopped early, so string 231 replaces both the index
         ' and the failure text.
         lblEstadoComunicaciones.Text = mvarCadenasRecursos(231)

         Call HabilitarBotones(True)

         Call DesconectarCom()


      Catch ex As Exception
         Call HabilitarBotones(True)
         Call DesconectarCom()
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
      End Try

   End Sub

   Private Sub CEditarRitmos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CEditarRitmos.Click
      ' ShowDialog blocks here until frmPautas is closed.
      Call frmPautas.ShowDialog()
   End Sub

   Private Sub btnTransmitirUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransmitirUsuario.Click
      ' AbrirPautasUsuario runs before EscribirPautasUsuario.
      frmPautas.AbrirPautasUsuario()
      frmPautas.EscribirPautasUsuario()
   End Sub

   Private Sub btnFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirmware.Click
      Call GrabaMicro()
   End Sub

   ''' <summary>
   ''' Uploads a firmware file over comActivo in four steps: wait for a greeting containing MF, send
   ''' a header with its own check byte, wait for one reply byte, and, if that byte is 6, send the
   ''' file in blocks. Every exit goes through Fin, the Catch block or the early return after a
   ''' cancelled dialog, and the Finally block closes the file.
   ''' </summary>
   Sub GrabaMicro()

      Dim I As Integer
      Dim Dato As Byte
      Dim DatoPrevio As Byte
      Dim DatoEnviado As Byte
      Dim DireccionInicio As Long
      Dim Ruta As String
      Dim StrRespuesta As String
      Dim Bloque As Integer
      Dim Bloques As Integer
      Dim LongitudBloque As Integer
      Dim RestoHasta128 As Integer
      Dim LongitudPrograma As Long
      Dim Descartados As Integer
      Dim Reintentos As Integer
      Dim VectorRecepcion As Byte()
      Dim DatoRecepcion As Byte

      Dim FicheroProgramaDescarga As System.IO.FileStream = Nothing

      Try

         VectorRecepcion = Nothing

         ' The length sent and uploaded is fixed at 32768 bytes, whatever the file's size, which
         ' gives 256 full blocks and a remainder of 0.
         LongitudPrograma = &H8000

         DireccionInicio = 0
         LongitudBloque = 128
         ' The program length is split into whole 128-byte blocks and a remainder. For example,
         ' 300 gives 2 blocks and 44 remaining bytes.
         Bloques = CInt(LongitudPrograma \ LongitudBloque)
         RestoHasta128 = CInt(LongitudPrograma - Bloques * LongitudBloque)
         ' Each counter is decremented before it is tested against 0, so the third 21 reply or the
         ' third 18 reply ends the upload.
         Reintentos = 3
         Descartados = 3
         ofdAbrir.FileName = ""
         ofdAbrir.ShowDialog()
         Ruta = ofdAbrir.FileName
         ' FileName is cleared before the dialog opens, so a cancelled dialog leaves it empty and
         ' the method returns before the port is touched.
         If Ruta = "" Then Exit Sub

         lblEstadoComunicaciones.Text = mvarCadenasRecursos(232)
         Call HabilitarBotones(False)

         ' DtrEnable is set before ConectarCom is called, so DTR is raised as soon as the port
         ' opens.
         comActivo.DtrEnable = True
         Call ConectarCom()

         lblEstadoComunicaciones.Text = mvarCadenasRecursos(233)
         System.Threading.Thread.Sleep(500)
         ' Bytes that arrived during the 500 ms pause are dropped, so only a greeting sent after
         ' this point ends the wait.
         comActivo.DiscardInBuffer()
         ' This loop has no time limit. It ends only when four bytes are waiting, and DoEvents
         ' keeps the form repainting in the meantime.
         Do
            Call My.Application.DoEvents()
         Loop Until comActivo.BytesToRead >= 4

         ' The extra 100 ms lets the rest of the greeting arrive, so the read takes every byte
         ' waiting at that moment.
         System.Threading.Thread.Sleep(100)
         ReDim VectorRecepcion(comActivo.BytesToRead - 1)
         Call comActivo.Read(VectorRecepcion, 0, comActivo.BytesToRead)
         ' The label shows the upper index and then each byte in decimal: received bytes 77, 70,
         ' 13 and 10 give "3=> 77-70-13-10-".
         Me.lblEstadoComunicaciones.Text = UBound(VectorRecepcion) & "=> "
         StrRespuesta = ""
         For I = 0 To UBound(VectorRecepcion)
            Me.lblEstadoComunicaciones.Text = Me.lblEstadoComunicaciones.Text & VectorRecepcion(I) & "-"
            StrRespuesta = StrRespuesta & Chr(VectorRecepcion(I))
         Next


         ' If MF is missing, Fin shows failure string 237, because DatoRecepcion is still 0.
         If InStr(StrRespuesta, "MF") = 0 Then GoTo Fin


         Call My.Application.DoEvents()
         ' The header check byte starts at 255 and is XORed with each of the 14 header bytes as it
         ' is sent: eight ASCII letters, three length bytes and three start-address bytes. The
         ' result goes out as the 15th byte.
         Dato = 255
         DatoEnviado = CByte(Asc("T"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("E"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("C"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("N"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("O"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("S"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("E"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(Asc("L"))
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         ' The masks keep one byte each, high to low, so 32768 goes out as 0, 128, 0.
         DatoEnviado = CByte((LongitudPrograma And 16711680) \ 65536)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte((LongitudPrograma And 65280) \ 256)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(LongitudPrograma And 255)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         ' A start address of 0 goes out as 0, 0, 0.
         DatoEnviado = CByte((DireccionInicio And 16711680) \ 65536)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte((DireccionInicio And 65280) \ 256)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         DatoEnviado = CByte(DireccionInicio And 255)
         Dato = Dato Xor DatoEnviado
         comActivo.Write(New Byte() {DatoEnviado}, 0, 1)

         comActivo.Write(New Byte() {Dato}, 0, 1)

         lblEstadoComunicaciones.Text = mvarCadenasRecursos(234)

         ' There is no time limit here either; only the first byte received is used as the answer
         ' to the header.
         Do
            Call My.Application.DoEvents()
         Loop Until comActivo.BytesToRead >= 1

         ReDim VectorRecepcion(comActivo.BytesToRead - 1)
         Call comActivo.Read(VectorRecepcion, 0, comActivo.BytesToRead)

         DatoRecepcion = VectorRecepcion(0)

         Select Case DatoRecepcion

            Case 6
               lblEstadoComunicaciones.Text = mvarCadenasRecursos(235) & Ruta
               ' The file is opened read-only and is closed in the Finally block on every path
               ' that opens it.
               FicheroProgramaDescarga = New System.IO.FileStream(Ruta, FileMode.Open, FileAccess.Read)

               ' The check byte starts at 255 and is not reset between blocks. Each check byte
               ' therefore covers every data byte the device has taken since this point, not only
               ' its own block; a block sent again leaves it as it was before that block.
               Dato = 255

PrimerBloque:
               ' Each block is sent as a length byte, then 128 data bytes, each XORed into Dato
               ' and followed by a 1 ms pause, then the running check byte.
               For Bloque = 1 To Bloques
                  ' DatoPrevio keeps the check value from before this block, so a repeat of the
                  ' block can undo its bytes.
                  DatoPrevio = Dato
                  comActivo.Write(New Byte() {CByte(LongitudBloque)}, 0, 1)
                  For I = 1 To LongitudBloque
                     ' ReadByte returns -1 past the end of the file, and CByte(-1) throws, so a
                     ' file shorter than 32768 bytes ends in the Catch block.
                     DatoEnviado = CByte(FicheroProgramaDescarga.ReadByte())
                     comActivo.Write(New Byte() {DatoEnviado}, 0, 1)
                     Dato = Dato Xor DatoEnviado
                     Call System.Threading.Thread.Sleep(1)
                  Next

                  comActivo.Write(New Byte() {Dato}, 0, 1)
                  ' Bytes received before this point are dropped, so the wait below reacts to the
                  ' reply that arrives afterwards.
                  comActivo.DiscardInBuffer()
                  Call System.Threading.Thread.Sleep(10)
                  lblEstadoComunicaciones.Text = mvarCadenasRecursos(236) & CStr(Bloque)

                  Do
                     Call My.Application.DoEvents()
                  Loop Until comActivo.BytesToRead >= 1
                  ReDim VectorRecepcion(comActivo.BytesToRead - 1)
                  Call comActivo.Read(VectorRecepcion, 0, comActivo.BytesToRead)
                  DatoRecepcion = VectorRecepcion(0)

                  Select Case DatoRecepcion

                     ' Any reply other than 18 or 21, including 6, moves on to the next block.
                     Case 6

                     Case 18
                        ' Lowering Bloque before Next, and going back in the file, sends the same
                        ' block again. Descartados is never reset, so three such repeats are
                        ' allowed across the whole upload, not three per block.
                        Bloque -= 1
                        Descartados -= 1
                        If Descartados = 0 Then
                           lblEstadoComunicaciones.Text = mvarCadenasRecursos(237)
                           GoTo Fin
                        End If
                        ' Seeking back by one block length makes the next pass read the same 128
                        ' bytes again.
                        FicheroProgramaDescarga.Seek(-LongitudBloque, SeekOrigin.Current)
                        Dato = DatoPrevio

                     Case 21
                        ' Setting Bloque to 0 makes Next restart at block 1, from the start of the
                        ' file. Reintentos is shared by the whole upload, so at most three restarts
                        ' are allowed.
                        Bloque = 0
                        Reintentos -= 1
                        If Reintentos = 0 Then
                           lblEstadoComunicaciones.Text = mvarCadenasRecursos(237)
                           GoTo Fin
                        End If
                        FicheroProgramaDescarga.Seek(0, SeekOrigin.Begin)
                        Dato = 255
                  End Select

               Next

               ' The remainder goes out as one final short block with its own length byte and
               ' check byte. Its reply is handled with the same codes as a full block: 18 sends it
               ' again and 21 starts again from block 1.
UltimoBloque:
               ' With a remainder of 0, this sends a length byte of 0 followed directly by the
               ' check byte, which then equals Dato as it stood after block 256.
               DatoPrevio = Dato
               comActivo.Write(New Byte() {CByte(RestoHasta128)}, 0, 1)
               For I = 1 To RestoHasta128
                  DatoEnviado = CByte(FicheroProgramaDescarga.ReadByte())
                  comActivo.Write(New Byte() {DatoEnviado}, 0, 1)
                  Dato = Dato Xor DatoEnviado
                  Call System.Threading.Thread.Sleep(1)
               Next

               comActivo.Write(New Byte() {Dato}, 0, 1)
               comActivo.DiscardInBuffer()
               Call System.Threading.Thread.Sleep(10)
               ' After the For loop, Bloque is one past the last block, which is 257 for 32768
               ' bytes.
               lblEstadoComunicaciones.Text = mvarCadenasRecursos(238) & CStr(Bloque)

               Do
                  Call My.Application.DoEvents()
               Loop Until comActivo.BytesToRead >= 1
               ReDim VectorRecepcion(comActivo.BytesToRead - 1)
               Call comActivo.Read(VectorRecepcion, 0, comActivo.BytesToRead)
               DatoRecepcion = VectorRecepcion(0)

               Select Case DatoRecepcion

                  Case 6

                  Case 18
                     ' Because of the GoTo below, this decrement changes only the number shown,
                     ' not which bytes are sent again.
                     Bloque -= 1
                     Descartados -= 1
                     If Descartados = 0 Then
                        lblEstadoComunicaciones.Text = mvarCadenasRecursos(237)
                        GoTo Fin
                     End If
                     FicheroProgramaDescarga.Seek(-RestoHasta128, SeekOrigin.Current)
                     Dato = DatoPrevio
                     GoTo UltimoBloque

                  Case 21
                     Bloque = 0
                     Reintentos -= 1
                     If Reintentos = 0 Then
                        lblEstadoComunicaciones.Text = mvarCadenasRecursos(237)
                        GoTo Fin
                     End If
                     FicheroProgramaDescarga.Seek(0, SeekOrigin.Begin)
                     Dato = 255
                     ' Jumping to PrimerBloque runs the For statement again, which resets Bloque
                     ' to 1.
                     GoTo PrimerBloque
               End Select
               FicheroProgramaDescarga.Close()

               lblEstadoComunicaciones.Text = mvarCadenasRecursos(239)

            ' If the header is answered with 21, nothing is uploaded. The code falls through to
            ' re-enable the buttons, show the failure and close the port.
            Case 21

         End Select

' Reached by falling through or by GoTo on an abort. DatoRecepcion holds the last reply read, or 0
' if no reply was read.
Fin:
         Call HabilitarBotones(True)
         ' Only an upload whose last reply was 6 is reported as finished.
         lblEstadoComunicaciones.Text = mvarCadenasRecursos(If(DatoRecepcion = 6, 239, 237))
         Call DesconectarCom()


      Catch ex As Exception
         Call HabilitarBotones(True)
         Call DesconectarCom()
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
         ' Exit Sub in the Catch block still runs the Finally block.
         Exit Sub
      Finally
         ' After a cancelled dialog the stream was never opened and is still Nothing, so nothing
         ' is closed on that path.
         If FicheroProgramaDescarga IsNot Nothing Then FicheroProgramaDescarga.Close()
      End Try

   End Sub

   Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
      Try
         ' Exceptions raised while the form closes are shown in a message box instead of ending
         ' the program.
         Call Me.Close()
      Catch ex As Exception
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
      End Try

   End Sub

   ''' <summary>
   ''' In manufacturer mode, a double-click drops to client mode without asking. Otherwise it asks
   ''' for a code, and only a number equal to VERSION_FABRICANTE turns manufacturer mode on.
   ''' </summary>
   Private Sub imgLogo_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgLogo.DoubleClick

      Try
         If mvarVersionPrograma = VERSION_FABRICANTE Then
            mvarVersionPrograma = VERSION_CLIENTE
            Me.tabVisualizacion.Parent = Nothing
            Me.Text = Me.Text.Replace(mvarCadenasRecursos(240), "")
         Else
            Dim Codigo As String
            Codigo = InputBox(mvarCadenasRecursos(241), mvarCadenasRecursos(4))
            ' CInt throws on an empty or non-numeric entry, which includes a cancelled InputBox,
            ' so the Catch block falls back to client mode and hides the tab.
            If CInt(Codigo) = VERSION_FABRICANTE Then
               mvarVersionPrograma = VERSION_FABRICANTE
               MsgBox(mvarCadenasRecursos(242), MsgBoxStyle.Information)

               Me.Text = Me.Text & mvarCadenasRecursos(240)

               ' The tab is added only when it is detached, so repeated unlocks never add it
               ' twice; inserting at Count puts it last.
               If IsNothing(Me.tabVisualizacion.Parent) Then
                  Me.tabPrincipal.TabPages.Insert(Me.tabPrincipal.TabPages.Count, Me.tabVisualizacion)
               End If
            Else
               Me.tabVisualizacion.Parent = Nothing
               Me.Text = Replace(Me.Text, mvarCadenasRecursos(240), "")
            End If

         End If
      Catch ex As Exception
         mvarVersionPrograma = VERSION_CLIENTE
         Me.tabVisualizacion.Parent = Nothing

      End Try

   End Sub

   Private Sub cmbListaPuertos_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbListaPuertos.SelectedIndexChanged

      ' Names of the form COMn keep n; a name with no COM number, such as /dev/ttyUSB0, gives 0.
      mvarPuertoComunicaciones = CByte(Val(cmbListaPuertos.Text.Replace("COM", "")))

   End Sub

   Private Sub btnMedidorDac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMedidorDac.Click
      ' Show opens frmDAC without blocking this form.
      frmDAC.Show()
   End Sub

   Sub chkSincronismoGPS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSincronismoGPS.CheckedChanged
      Try
         ' Checked enables the same 13 GPS controls that any other state disables.
         If chkSincronismoGPS.CheckState = CheckState.Checked Then
            Me.nudMaxGPSOn.Enabled = True
            Me.nudMaxGPSOff.Enabled = True
            Me.nudMinSatelites.Enabled = True
            Me.nudMinCalidadGPS.Enabled = True
            Me.nudOffsetSincronismoGPS.Enabled = True
            Me.lblMaxGPSOn.Enabled = True
            Me.lblMaxGPSOff.Enabled = True
            Me.lblMaxGPSOnUnidades.Enabled = True
            Me.lblMaxGPSOffUnidades.Enabled = True
            Me.lblMinCalidadGPS.Enabled = True
            Me.lblMinSatelites.Enabled = True
            Me.lblOffsetSincronismoGPS.Enabled = True
            Me.lblOffsetSincronismoGPSseg.Enabled = True
         Else
            Me.nudMaxGPSOn.Enabled = False
            Me.nudMaxGPSOff.Enabled = False
            Me.nudMinSatelites.Enabled = False
            Me.nudMinCalidadGPS.Enabled = False
            Me.nudOffsetSincronismoGPS.Enabled = False
            Me.lblMaxGPSOn.Enabled = False
            Me.lblMaxGPSOff.Enabled = False
            Me.lblMaxGPSOnUnidades.Enabled = False
            Me.lblMaxGPSOffUnidades.Enabled = False
            Me.lblMinCalidadGPS.Enabled = False
            Me.lblMinSatelites.Enabled = False
            Me.lblOffsetSincronismoGPS.Enabled = False
            Me.lblOffsetSincronismoGPSseg.Enabled = False
         End If
      Catch ex As Exception
      End Try
   End Sub

   Private Sub imgLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

   End Sub

   ''' <summary>
   ''' SerialPort raises DataReceived on a background thread. Bytes read here leave the port's
   ''' buffer, so BytesToRead no longer counts them anywhere else.
   ''' </summary>
   Private Sub comActivo_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles comActivo.DataReceived
      Try

         Dim I As Integer
         I = comActivo.BytesToRead
         If I = 0 Then Exit Sub

         ' With 7 or fewer bytes waiting, nothing is read, and the bytes stay buffered for a later
         ' event. More than 7 guarantees indexes 0 to 7 exist for the copy.
         If I > 7 Then
            Dim Buffer(I - 1) As Byte
            Call comActivo.Read(Buffer, 0, I)

            ' Only the first eight bytes of a batch that starts with M and F are kept in
            ' VectorRes; the rest of the batch is discarded.
            If Buffer(0) = 77 And Buffer(1) = 70 Then
               ReDim VectorRes(7)
               Array.Copy(Buffer, VectorRes, 8)
            End If
         End If
      Catch ex As Exception
      End Try
   End Sub

   Private Sub ComboIdioma_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

      Try
         ' If the language file fails to load, End stops the whole program after the message. On
         ' success, the choice is stored and saved through GuardarConfiguracionInicio.
         If Carga_Fichero_De_Lenguaje(Me.ComboIdioma.SelectedItem.ToString) = False Then
            MsgBox("Error. Falta el fichero de idioma", MsgBoxStyle.Critical)
            End
         Else
            mvarIdioma = Me.ComboIdioma.SelectedItem.ToString
            Call GuardarConfiguracionInicio()
         End If
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Sends a single PARAMETROSxDEFECTO frame and reports success with string 302 or failure with
   ''' 303. Unlike the other exchanges, it leaves the buttons enabled.
   ''' </summary>
   Private Sub btnEstablecerParametroXDefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEstablecerParametroXDefecto.Click

      Dim VectorTransmision As Byte()
      Dim Respuesta As ModComunicaciones.TramaRecibida

      Try
         ReDim VectorTransmision(7)
         VectorTransmision(0) = 77 'M
         VectorTransmision(1) = 70 'F
         VectorTransmision(2) = 0 'direccion del maestro
         VectorTransmision(3) = 0 'direccion del esclavo
         VectorTransmision(4) = PARAMETROSxDEFECTO
         VectorTransmision(5) = 0 'parametro de solicitud
         VectorTransmision(6) = 0

         Call ConectarCom()

         Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 2)

         If Respuesta.Resultado = CORRECTO Then
            lblEstadoComunicaciones.Text = mvarCadenasRecursos(302)
            Call MsgBox((mvarCadenasRecursos(302)), MsgBoxStyle.Information)
         Else
            Call MsgBox((mvarCadenasRecursos(303)), MsgBoxStyle.Information)
            lblEstadoComunicaciones.Text = mvarCadenasRecursos(303)
         End If


         Call DesconectarCom()

      Catch ex As Exception
         Call DesconectarCom()
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
      End Try
   End Sub

   ''' <summary>
   ''' Sends RESTAURARxDEFECTO with a wait cursor shown during the blocking call, and the Catch
   ''' block restores the cursor.
   ''' </summary>
   Private Sub btnRestaurarXDefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurarXDefecto.Click

      Dim VectorTransmision As Byte()
      Dim Respuesta As ModComunicaciones.TramaRecibida

      Try
         ReDim VectorTransmision(7)
         VectorTransmision(0) = 77 'M
         VectorTransmision(1) = 70 'F
         VectorTransmision(2) = 0 'direccion del maestro
         VectorTransmision(3) = 0 'direccion del esclavo
         VectorTransmision(4) = RESTAURARxDEFECTO
         VectorTransmision(5) = 0 'parametro de solicitud
         VectorTransmision(6) = 0

         Call ConectarCom()
         Me.Cursor = Cursors.WaitCursor
         Respuesta = EnviarTrama_esperarRespuesta(VectorTransmision, 3)
         Me.Cursor = Cursors.Default

         If Respuesta.Resultado <> CORRECTO Then
            ' A Resultado of 2 gets its own message, 305; any other failure shows 306.
            If Respuesta.Resultado = 2 Then
               lblEstadoComunicaciones.Text = mvarCadenasRecursos(305)
               Call MsgBox((mvarCadenasRecursos(305)), MsgBoxStyle.Information)
            Else
               lblEstadoComunicaciones.Text = mvarCadenasRecursos(306)
               Call MsgBox((mvarCadenasRecursos(306)), MsgBoxStyle.Information)
            End If
         Else
            ' On success, btnLeer_Click runs directly, with Nothing as sender and arguments, while
            ' this method's port is still open and before the success message.
            btnLeer_Click(Nothing, Nothing)
            lblEstadoComunicaciones.Text = mvarCadenasRecursos(304)
            Call MsgBox((mvarCadenasRecursos(304)), MsgBoxStyle.Information)
         End If


         Call DesconectarCom()

      Catch ex As Exception
         Me.Cursor = Cursors.Default
         Call DesconectarCom()
         MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
      End Try


   End Sub

   Private Sub Fotocelula_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudLuzBalizaOn.ValueChanged, nudLuzBalizaOff.ValueChanged, nudRetardoFotocelula.ValueChanged
      Try
         ' Any asterisk already in the tab title prevents a second mark, so "Luz" becomes
         ' "**Luz**" only once, whichever of the three values changed.
         If InStr(tabFotocelula.Text, "*") = 0 Then
            tabFotocelula.Text = "**" & tabFotocelula.Text & "**"
         End If
      Catch ex As Exception

      End Try
   End Sub
End Class
