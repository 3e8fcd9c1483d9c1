' Runs the main form of a tool that moves a device's parameter set between the device, this form's
' controls and .mf text files. At load it fills the port and language lists, loads the language
' strings and restores saved settings. Reading and writing the device go through
' LeerParametrosMF12 and EscribirMF12. AbrirArchivoMF and GuardarArchivoMF read and write files of
' 256 numbers, one per line, using the same byte positions. The test buttons build a short command
' frame, open the port with ConectarCom, send the frame, wait for one reply and close the port.
' Text shown to the user comes from ModLenguaje.mvarCadenasRecursos by index, so it follows the
' loaded language.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

#Region "Rutinas de acceso al MF"

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The port list goes first, as LeerConfiguracionInicio matches the saved port against it,
        ' and the language strings before it, as it shows messages 300 and 301.
        RellenarComboComs(cmbListaPuertos)
        ' Every *.lng file in the lang folder beside the executable becomes a language choice. If
        ' mvarIdioma later matches none of these items, setting SelectedItem leaves nothing
        ' selected.
        ComboIdioma.Items.AddRange(ExtraerNombresArchivos(My.Application.Info.DirectoryPath & "\lang", "*.lng"))
        Carga_Fichero_De_Lenguaje(My.Settings.Idioma)
        LeerConfiguracionInicio()
        ComboIdioma.SelectedItem = mvarIdioma
        ' Joined only now, so that showing the saved language neither reloads it nor saves the
        ' settings again.
        AddHandler ComboIdioma.SelectedIndexChanged, AddressOf ComboIdioma_SelectedIndexChanged
        InicializarVectoresLux()
        ' Setting Parent to Nothing removes the page from its tab control, so tabVisualizacion
        ' stays visible only when mvarVersionPrograma equals VERSION_FABRICANTE.
        If mvarVersionPrograma <> VERSION_FABRICANTE Then tabVisualizacion.Parent = Nothing
    End Sub

    ''' <summary>
    ''' A device read, a device write and a file save are each followed by the same
    ''' EliminarAvisoParametrosSinGuardar call, because after any of them the form's values match a
    ''' stored copy.
    ''' </summary>
    Private Sub btnLeer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeer.Click
        LeerParametrosMF12()
        EliminarAvisoParametrosSinGuardar()
    End Sub

    Private Sub btnEscribir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEscribir.Click
        EscribirMF12()
        EliminarAvisoParametrosSinGuardar()
    End Sub

    Private Sub btnAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbrir.Click
        ofdAbrir.Filter = "Parametros|*.mf"
        ' FileName is cleared first so that a cancelled dialog leaves an empty name.
        ' AbrirArchivoMF then returns at once and the buttons are left as they were.
        ofdAbrir.FileName = ""
        ofdAbrir.ShowDialog()
        ' The filter is cleared again, since GrabaMicro shares this dialog for any firmware file.
        ofdAbrir.Filter = ""
        AbrirArchivoMF(ofdAbrir.FileName)
        ' The form now holds a parameter set, so it may be saved or written, as after a read.
        If ofdAbrir.FileName <> "" Then HabilitarBotones(True)
    End Sub

    ''' <summary>
    ''' Loads up to 256 numbers, one per line, into num and spreads them over the form's controls.
    ''' Most 16-bit values are stored as two entries, high byte first, so value = num(n) * 256 +
    ''' num(n + 1). GuardarArchivoMF writes the same layout from PasarFormularioAvectorDatos, so a
    ''' saved file reopens into the same controls.
    ''' </summary>
    Public Sub AbrirArchivoMF(ByVal Archivo As String)
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'Rutina para cargar un archivo de datos de configuracion de mf
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        On Error GoTo L1 '2.5.0
        Dim tmp1 As Long
        ' Declared as num(256), so it has 257 entries. Positions never read from the file stay 0.
        Dim num(256) As Long
        Dim f As Long
        Dim i As Integer
        Dim Valor As Double
        '2.1.2
        If Archivo = "" Then Exit Sub
        Dim sr As New IO.StreamReader(Archivo)
        ' The upper bound is evaluated once, before the loop starts. If the file is already empty,
        ' EndOfStream is True, which converts to -1; 255 Or -1 is -1, so the loop body never runs.
        ' Otherwise the bound is 255 Or 0 = 255.
        For f = 0 To 255 Or sr.EndOfStream
            num(f) = CType(sr.ReadLine, Long)
            ' Shows the index of the line just read, as progress.
            lblEstadoComunicaciones.Text = Str(f)
        Next
        '' Luego debe hacerse Close para cerrar el archivo.
        sr.Close()
        '2.4.0
        lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(7)
        ' Example: entries 1 and 44 give tmp1 = 300 before ConvADLux turns it into the shown
        ' value.
        tmp1 = num(0) * 256 + num(1)
        nudLuzBalizaOn.Text = CType(ConvADLux(tmp1), String)
        tmp1 = num(2) * 256 + num(3)
        nudLuzBalizaOff.Text = CType(ConvADLux(tmp1), String)
        nudRetardoFotocelula.Text = CType(num(4), String)
        tmp1 = num(5)
        txtOffsetSincronismo.Text = Format(ConvVeintesimasSeg(tmp1), "fixed")
        tmp1 = num(6)
        ' Values other than 0 and 1 leave the visibility of these three controls unchanged.
        Select Case tmp1
            Case 0
                nudAtenuacionNocturna.Visible = False
                lblAtenuacionNocturnaUnidades.Visible = False
                lblAtenuacionNocturna.Visible = False
            Case 1
                nudAtenuacionNocturna.Visible = True
                lblAtenuacionNocturnaUnidades.Visible = True
                lblAtenuacionNocturna.Visible = True
        End Select
        ' Bit 0 of num(9) below sets this index and the same visibility again, so that bit decides
        ' the final state. For example, num(6) = 1 with num(9) = 0 ends at index 0 with the
        ' controls hidden.
        cmbFuncionalidad.SelectedIndex = tmp1 '2.3.0
        tmp1 = num(7)
        ' Any nonzero value gives True here, but bit 1 of num(9) then overwrites the check state.
        chkSleep.Checked = CType(tmp1, Boolean)
        nudIntensidadLed.Text = CType(num(8), String)
        ' num(9) is a flag byte: bit 0 selects the functionality index, bit 1 sleep, bit 2 GSM and
        ' bit 3 shipwreck. The CheckedChanged handlers of chkGsmPresente and chkNaufragio uncheck
        ' each other, so if bits 2 and 3 are both set, the later assignment (chkNaufragio) wins.
        If (num(9) And &H1) = 0 Then
            cmbFuncionalidad.SelectedIndex = 0
            nudAtenuacionNocturna.Visible = False
            lblAtenuacionNocturnaUnidades.Visible = False
            lblAtenuacionNocturna.Visible = False
        Else
            cmbFuncionalidad.SelectedIndex = 1
            nudAtenuacionNocturna.Visible = True
            lblAtenuacionNocturnaUnidades.Visible = True
            lblAtenuacionNocturna.Visible = True
        End If
        If (num(9) And &H2) = &H2 Then
            chkSleep.Checked = True
        Else
            chkSleep.Checked = False
        End If

        If (num(9) And &H4) = &H4 Then
            chkGsmPresente.Checked = True
        Else
            chkGsmPresente.Checked = False
        End If

        If (num(9) And &H8) = &H8 Then
            chkNaufragio.Checked = True
        Else
            chkNaufragio.Checked = False
        End If

        nudAtenuacionNocturna.Text = CType(num(10), String)
        nudMuestreoBateria.Value = num(11)


        nudTiempoAbsorcion.Value = CType(CType(num(12), Double) * 256 + num(13), Decimal)

        ' Every voltage pair below is divided by 26.14468085. For example, entries 1 and 50 give
        ' 306 / 26.14468085 ≈ 11.70, which Format shows with two decimals.
        Valor = (CType(num(14), Double) * 256 + num(15)) / 26.14468085
        txtVBoost.Text = Format(Valor, "fixed")

        Valor = (CType(num(16), Double) * 256 + num(17)) / 26.14468085
        txtVFlotacion.Text = Format(Valor, "fixed")

        Valor = (CType(num(18), Double) * 256 + num(19)) / 26.14468085
        txtVMinFlotacion.Text = Format(Valor, "fixed")

        txtFactorA.Text = CType(num(20), String)
        txtFactorB.Text = CType(num(21), String)
        txtFactorC.Text = CType(num(22), String)

        tmp1 = num(23)
        txtTestBateria.Text = Format(ConvVeintesimasSeg(tmp1), "fixed")

        Valor = (CType(num(24), Double) * 256 + num(25)) / 26.14468085
        txtAlarmaBateriaON.Text = Format(Valor, "fixed")
        Valor = (CType(num(26), Double) * 256 + num(27)) / 26.14468085
        txtAlarmaBateriaOFF.Text = Format(Valor, "fixed")

        Valor = (CType(num(28), Double) * 256 + num(29)) / 26.14468085
        txtAutoDeteccion6V.Text = Format(Valor, "fixed")
        Valor = (CType(num(30), Double) * 256 + num(31)) / 26.14468085
        txtAutoDeteccion24V.Text = Format(Valor, "fixed")

        nudTiempoPulsoSincro.Value = num(32)

        ' Bit 7 holds the sign and the low seven bits the size. For example, 130 becomes 2 and
        ' then 2 - 2 - 2 = -2, while 5 stays 5.
        tmp1 = num(33) 'Usaremos el bit7 para indicar signo
        If tmp1 >= 128 Then 'Signo negativo
            tmp1 = tmp1 - 128
            tmp1 = tmp1 - tmp1 - tmp1
        End If
        nudAjusteFinoTensionBateria.Value = tmp1

        ' The panel current uses its own divisor here, 158.4745785, while the LED currents below
        ' divide by FactorCorrienteCoronaLedMF12.
        Valor = (num(34) * 256 + CType(num(35), Double)) / 158.4745785
        txtMaxCorrientePanel.Text = Format(Valor, "fixed")

        Valor = (num(36) * 256 + CType(num(37), Double)) / FactorCorrienteCoronaLedMF12
        txtMaxConsumoLed.Text = Format(Valor, "fixed")

        Valor = (num(38) * 256 + CType(num(39), Double)) / FactorCorrienteCoronaLedMF12
        txtMinConsumoLed.Text = Format(Valor, "fixed")

        nudAlarmaTemperaturaMaxima.Value = num(40)
        nudTiempoAutoSleep.Value = CType(num(41) * 256 + CType(num(42), Double), Decimal)
        ' The file stores one less than the count shown, so a stored 0 appears as 1.
        nudNumeroDestellosaEjecutar.Value = CType(num(43) + 1, Decimal)

        tmp1 = num(44)
        ' Only the two low bits select the LVD option, so a stored 6 gives index 2.
        tmp1 = tmp1 And &H3
        cmbLVD.SelectedIndex = CType(tmp1, Integer)

        '2.3.0
        nudEscaneoInfrarojo.Value = num(45)

        '3.2.4 NUDPasswordInfrarojos
        nudPasswordInfrarojos.Value = CType(num(46) * 256 + CType(num(47), Double), Decimal)

        '2.5.0 Horas pico
        Valor = CType(num(48), Double) / 10
        ' The value is stored in tenths, so a stored 45 shows as 4.5.
        txtHorasPicoDia.Text = Format(Valor, "#0.0")

        nudPorcentajePWMResidual.Value = num(49)

        cmbTipoRegulacion.SelectedIndex = CType(num(50), Integer)

        '2.5.0
        cmbOrigenDestelloLVD.SelectedIndex = CType(num(51), Integer)

        '2.5.0
        cmbFuncionalidad2Puerto.SelectedIndex = CType(num(52), Integer)

        ' Codes 1, 2 and 4 map to index 1 and code 3 to index 2. Any other code, 0 included, is
        ' used as the index directly.
        Select Case num(53)
            Case 1, 2, 4 '2.1 no soportado
                cmbTipoBaliza.SelectedIndex = 1
            Case 3
                cmbTipoBaliza.SelectedIndex = 2
            Case Else 'Default Case
                cmbTipoBaliza.SelectedIndex = CType(num(53), Integer)
        End Select

        nudDuracionTelemandoIRDA.Value = CType(((num(54) * 256) + num(55)), Decimal)
        nudIntervaloWakeupBT.Value = num(56)
        nudDuracionWakeupBT.Value = num(57)

        If num(58) = 1 Then chkSincronismoGPS.CheckState = System.Windows.Forms.CheckState.Checked Else chkSincronismoGPS.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Setting CheckState raises CheckedChanged only when the state actually changes, so the
        ' handler is called directly to apply its effects in every case.
        chkSincronismoGPS_CheckedChanged(Nothing, Nothing)
        nudMaxGPSOn.Value = num(59)
        nudMaxGPSOff.Value = CType(num(60) * 256 + CType(num(61), Long), Decimal)
        nudMinSatelites.Value = num(62)
        nudMinCalidadGPS.Value = num(63)

        nudNumeroDestellosaEjecutar2.Value = CType(num(64) * 256 + CType(num(65), Long), Decimal)

        nudOffsetSincronismoGPS.Value = num(66)

        'Nocturnidad
        nudNivelLuminosidad.Value = num(67)

        'Configuracion mensaje 21-6
        If num(68) = 1 Then chkEnableMensaje21.CheckState = System.Windows.Forms.CheckState.Checked Else chkEnableMensaje21.CheckState = System.Windows.Forms.CheckState.Unchecked
        ' Codes above 2 fall back to index 0, whereas the sensor type and rest state below simply
        ' keep the previous selection when the code is out of range.
        If num(69) <= 2 Then cmbTipoMensaje6.SelectedIndex = CType(num(69), Integer) Else cmbTipoMensaje6.SelectedIndex = 0 'Flag

        'Temporizacion del sensor externo 1
        nudTemporizacionExterna1.Value = CType((num(70) * 256 + CType((num(71)), Long)) / 10, Decimal)
        'Tipo de acción del sensor externo 1
        If num(72) <= 2 Then
            ' The sensor timing just above is stored in tenths, so entries 1 and 44 give 300 / 10
            ' = 30.
            cmbTipoExterna1.SelectedIndex = CType(num(72), Integer)
        End If
        'Estado de reposo
        If num(73) <= 1 Then
            cmbReposoExterna1.SelectedIndex = CType(num(73), Integer)
        End If


        'Temporizacion del sensor externo 2
        nudTemporizacionExterna2.Value = CType((num(74) * 256 + CType((num(75)), Long)) / 10, Decimal)
        'Tipo de acción del sensor externo 2
        If num(76) <= 2 Then
            cmbTipoExterna2.SelectedIndex = CType(num(76), Integer)
        End If
        'Estado de reposo
        If num(77) <= 1 Then
            cmbReposoExterna2.SelectedIndex = CType(num(77), Integer)
        End If

        'Datos de la baliza
        Valor = num(227) * CType(65536, Double) + num(228) * 256 + num(229)
        ' Entries 225 and 226 form the integer part, and entries 227 to 229 form a 24-bit fraction
        ' in units of 1e-7. For example, 0, 12 with 76, 75, 64 give 12 + 5000000 / 10000000 =
        ' 12.5.
        Valor = (Valor / 10000000) + (num(225) * 256) + num(226)
        txtFactorConversionCorrienteMF12.Text = CType(Valor, String)

        ' Entries 231 to 246 hold 16 character codes, each turned into one character with Chr.
        txtIdentificacion.Text = ""
        For f = 0 To 15
            txtIdentificacion.Text = txtIdentificacion.Text & Chr(CInt(num(231 + f)))
        Next f
        ' The identification number comes from entries 254 and 255, high byte first.
        txtNumeroID.Text = CType(num(254) * 256 + num(255), String)

        Exit Sub
L1:
        ' Resume Next returns to the statement after the one that failed, so the error message
        ' appears once for each failing line.
        MsgBox(Err.Description)
        Resume Next
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        GuardarArchivoMF()
        EliminarAvisoParametrosSinGuardar()
    End Sub

    ''' <summary>
    ''' Builds the 256 values from the form, asks where to save them, and may change the file name
    ''' to add the connected model. It writes one value per line, in the order AbrirArchivoMF reads
    ''' them. Any exception, including CInt on model text that is not numeric, ends in the Catch
    ''' message box.
    ''' </summary>
    Public Sub GuardarArchivoMF()
        Try
            Dim FicheroDestino As String
            'Rutina para guardar un archivo de datos de configuracion de mf
            Dim iDatos() As Long
            Dim f As Integer
            iDatos = PasarFormularioAvectorDatos()
            ' A Nothing result from PasarFormularioAvectorDatos stops the save before any dialog
            ' appears.
            If iDatos Is Nothing Then MsgBox(ModLenguaje.mvarCadenasRecursos(323), MsgBoxStyle.Critical, "Error") : Exit Sub
            sfdGuardar.Filter = "Parametros|*.mf"
            ' A cancelled dialog keeps the name of an earlier save in FileName, so only OK saves.
            If sfdGuardar.ShowDialog() <> DialogResult.OK Then Exit Sub
            FicheroDestino = sfdGuardar.FileName
            If FicheroDestino = "" Then Exit Sub

            ' With no model shown, the user is told and the chosen name is kept. Models 5, 6 and 7
            ' replace the extension with a model suffix and .mf. Any other model keeps the name as
            ' chosen.
            If txtModelo.Text = "" Then  'Ignoramos en caso de que no esté conectado al MF
                MsgBox(ModLenguaje.mvarCadenasRecursos(203), MsgBoxStyle.Information, "")
            ElseIf CInt(txtModelo.Text) = 5 Then
                ' Example: C:\data\boya.txt with model 5 becomes C:\data\_MF05.mf appended to the
                ' base name, that is C:\data\boya_MF05.mf.
                FicheroDestino = Path.GetDirectoryName(FicheroDestino) & "\" & Path.GetFileNameWithoutExtension(FicheroDestino) & "_MF05.mf"
            ElseIf CInt(txtModelo.Text) = 6 Then
                FicheroDestino = Path.GetDirectoryName(FicheroDestino) & "\" & Path.GetFileNameWithoutExtension(FicheroDestino) & "_MF06.mf"
            ElseIf CInt(txtModelo.Text) = 7 Then
                FicheroDestino = Path.GetDirectoryName(FicheroDestino) & "\" & Path.GetFileNameWithoutExtension(FicheroDestino) & "_MF12.mf" '2.2.4
            End If

            Using sw As New IO.StreamWriter(FicheroDestino)
                ' Indices 0 to 255 are written, 256 lines in all, matching the 256 lines that
                ' AbrirArchivoMF reads back.
                For f = 0 To 255
                    sw.WriteLine(iDatos(f))
                    lblEstadoComunicaciones.Text = CType(f, String)
                Next
                sw.Close()
            End Using
            MsgBox(FicheroDestino & ControlChars.CrLf & ModLenguaje.mvarCadenasRecursos(204), MsgBoxStyle.Information)
            lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(204)
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub 'End GuardarArchivoMF

    ''' <summary>
    ''' Opens help with whatever the system starts for the given path. With no model it is the help
    ''' folder itself. Models 5 and 6 use the MF06 document and every other model uses MF12, with a
    ''' language suffix taken from ComboIdioma.
    ''' </summary>
    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        '2.1.2
        Try
            Dim FicheroOrigen As String, sufijo As String

            FicheroOrigen = ""
            sufijo = ""
            If txtModelo.Text = "" Then 'Ignoramos en caso de que no esté conectado al MF
                FicheroOrigen = My.Application.Info.DirectoryPath & "\help\"
            Else

                ' When ComboIdioma has no selection, SelectedItem is Nothing and ToString throws;
                ' the outer Catch then shows the error.
                If ComboIdioma.SelectedItem.ToString.ToUpper = "SPANISH" Then
                    sufijo = "_ESP"
                ElseIf ComboIdioma.SelectedItem.ToString.ToUpper = "FRENCH" Then
                    sufijo = "_FRA"
                Else
                    sufijo = "_ING"
                End If
                If CInt(txtModelo.Text) = 5 Then
                    FicheroOrigen = My.Application.Info.DirectoryPath & "\help\MF06" & sufijo & ".pdf"
                ElseIf CInt(txtModelo.Text) = 6 Then
                    FicheroOrigen = My.Application.Info.DirectoryPath & "\help\MF06" & sufijo & ".pdf"
                ElseIf CInt(txtModelo.Text) = 7 Then
                    FicheroOrigen = My.Application.Info.DirectoryPath & "\help\MF12" & sufijo & ".pdf"
                ElseIf CInt(txtModelo.Text) = 12 Then '2.3.0
                    FicheroOrigen = My.Application.Info.DirectoryPath & "\help\MF12" & sufijo & ".pdf"
                Else
                    FicheroOrigen = My.Application.Info.DirectoryPath & "\help\MF12" & sufijo & ".pdf"
                End If
            End If

            ' The inner Try reports a failed start, such as a missing document, without going
            ' through the outer handler.
            Dim proc As New Process()
            Try
                proc.StartInfo.FileName = FicheroOrigen
                proc.Start()
            Catch ex As Exception
                MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            End Try

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub
#End Region

#Region "Rutinas de test"
    ''' <summary>
    ''' Every frame here starts 77, 70, 0, 0 and puts the command in byte 4 and its two arguments in
    ''' bytes 5 and 6. Index 7 is never set and stays 0. With TELEMANDO, this button sends (1, 0),
    ''' encendido sends (1, 1), fotocélula (1, 2), catalepsia (0, 0), battery test (2, 0) and AIS
    ''' debug (3, 1).
    ''' </summary>
    Private Sub btnForzarApagado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForzarApagado.Click
        Try
            Dim TramaLocal(7) As Byte
            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = TELEMANDO
            TramaLocal(5) = 1
            TramaLocal(6) = 0
            ' The port is opened for this one exchange. EnviarTrama_esperarRespuesta waits for a
            ' single reply, and only a CORRECTO result counts as accepted.
            ConectarCom()
            If EnviarTrama_esperarRespuesta(TramaLocal, 1).Resultado = CORRECTO Then 'Es un ACK ?
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(206)
            Else
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(207)
            End If
            DesconectarCom()
        Catch ex As Exception
            ' Closing the port in Catch as well releases it even when sending throws.
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' This frame differs from the forced off frame only in byte 5, which is 0 instead of 1.
    ''' </summary>
    Private Sub btnCatalepsia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCatalepsia.Click
        Try
            Dim TramaLocal(7) As Byte
            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = TELEMANDO
            TramaLocal(5) = 0
            TramaLocal(6) = 0
            ConectarCom()
            If EnviarTrama_esperarRespuesta(TramaLocal, 1).Resultado = CORRECTO Then 'Es un ACK ?
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(208)
            Else
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(209)
            End If
            DesconectarCom()
        Catch ex As Exception
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try

    End Sub

    Private Sub btnActivarDebugAIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivarDebugAis.Click
        Dim TramaLocal(7) As Byte
        TramaLocal(0) = 77
        TramaLocal(1) = 70
        TramaLocal(2) = 0
        TramaLocal(3) = 0
        TramaLocal(4) = TELEMANDO
        TramaLocal(5) = 3
        TramaLocal(6) = 1
        Dim tmp1 As TramaRecibida
        ConectarCom()
        tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
        ' Here the port is closed before the result is examined, so it is already closed while the
        ' message box is open.
        DesconectarCom()
        If tmp1.Resultado = CORRECTO Then 'Es un ACK ?
            lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(210)
            MsgBox(ModLenguaje.mvarCadenasRecursos(212), MsgBoxStyle.Information, Nothing)
        Else
            lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(211)
            MsgBox(ModLenguaje.mvarCadenasRecursos(213), MsgBoxStyle.Information, Nothing)
        End If
    End Sub

    Private Sub btnForzarEncendido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForzarEncendido.Click
        Try
            Dim TramaLocal(7) As Byte
            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = TELEMANDO
            TramaLocal(5) = 1
            TramaLocal(6) = 1
            ConectarCom()
            If EnviarTrama_esperarRespuesta(TramaLocal, 1).Resultado = CORRECTO Then 'Es un ACK ?
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(214)
            Else
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(215)
            End If
            DesconectarCom()
        Catch ex As Exception
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnFotocelula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFotocelula.Click
        Try
            Dim TramaLocal(7) As Byte
            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = TELEMANDO
            TramaLocal(5) = 1
            TramaLocal(6) = 2
            ConectarCom()
            If EnviarTrama_esperarRespuesta(TramaLocal, 1).Resultado = CORRECTO Then 'Es un ACK ?
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(216)
            Else
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(217)
            End If
            DesconectarCom()
        Catch ex As Exception
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Uses two steps. First, TEST_FABRICACION with (0, 1) must be accepted. Then the same frame,
    ''' with byte 5 changed to 31 and byte 6 still 1, is sent. The console form opens only if both
    ''' replies are CORRECTO.
    ''' </summary>
    Private Sub btnActivarDebugGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivarDebugGPS.Click
        Try
            Dim tmp1 As TramaRecibida

            Dim TramaLocal(7) As Byte

            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0

            TramaLocal(4) = TEST_FABRICACION
            TramaLocal(5) = 0
            TramaLocal(6) = 1
            ConectarCom()

            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            ' If the first step is refused, the port is closed and the second frame is never sent.
            If tmp1.Resultado <> CORRECTO Then 'Es un NACK ?
                MsgBox(ModLenguaje.mvarCadenasRecursos(218), MsgBoxStyle.Information, Nothing)
                DesconectarCom()
                Exit Sub
            End If

            TramaLocal(5) = 31
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            DesconectarCom()
            If tmp1.Resultado = CORRECTO Then 'Es un ACK
                MsgBox(ModLenguaje.mvarCadenasRecursos(219), MsgBoxStyle.Information, Nothing)
                frmConsola.Show()
            Else
                MsgBox(ModLenguaje.mvarCadenasRecursos(220), MsgBoxStyle.Information, Nothing)
            End If
        Catch ex As Exception
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub


    Private Sub btnTestBateria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestBateria.Click
        Try
            Dim TramaLocal(7) As Byte
            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = TELEMANDO
            TramaLocal(5) = 2
            TramaLocal(6) = 0
            ConectarCom()
            If EnviarTrama_esperarRespuesta(TramaLocal, 1).Resultado = CORRECTO Then 'Es un ACK ?
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(221)
            Else
                lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(222)
            End If
            DesconectarCom()
        Catch ex As Exception
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' This handler and chkNaufragio's make the two boxes mutually exclusive. Unchecking the other
    ''' box raises its handler, but it then sees Unchecked and changes nothing, so the calls do not
    ''' loop.
    ''' </summary>
    Private Sub chkGsmPresente_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGsmPresente.CheckedChanged
        If chkGsmPresente.CheckState = System.Windows.Forms.CheckState.Checked Then _
   chkNaufragio.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub chkNaufragio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNaufragio.CheckedChanged
        If chkNaufragio.CheckState = System.Windows.Forms.CheckState.Checked Then _
              chkGsmPresente.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Reads live values with VISUALIZACION_VALORES_INSTANTANEOS, one frame per byte index in byte
    ''' 5. Two-byte values are read high byte first at index n and low byte at n + 1. The buttons
    ''' are disabled for the whole exchange and enabled again both on success and in Catch.
    ''' </summary>
    Private Sub btnLeerAlarmasTelemando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CLeerAlarmasTelemando.Click
        '2.4.0
        Try
            'Rutina para leer medidas y alarmas del MF
            Dim tmp1 As TramaRecibida
            Dim valor As Double
            Dim TramaLocal(7) As Byte

            'Bloqueamos la pantalla
            HabilitarBotones(False)

            TramaLocal(0) = 77
            TramaLocal(1) = 70
            TramaLocal(2) = 0
            TramaLocal(3) = 0
            TramaLocal(4) = VISUALIZACION_VALORES_INSTANTANEOS

            TramaLocal(6) = 0

            ConectarCom()

            'Tensión de bateria
            TramaLocal(5) = 0
            ' Battery voltage comes from indices 0 and 1, with the same 26.14468085 divisor used
            ' for file voltages. For example, 1 and 50 give about 11.70.
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = tmp1.Dato
            valor = valor * 256
            TramaLocal(5) = 1
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = (valor + tmp1.Dato) / 26.14468085 '2.2.4
            _TITensionBateria_1.Text = VB.Format(valor, "fixed")

            'Corriente mecanismo
            TramaLocal(5) = 15
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = tmp1.Dato
            valor = valor * 256
            TramaLocal(5) = 16
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = (valor + tmp1.Dato) / FactorCorrienteCoronaLedMF12 '2.2.4
            _TCorrienteActualLed_1.Text = VB.Format(valor, "fixed")


            'Corriente Panel
            TramaLocal(5) = 4
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = tmp1.Dato
            valor = valor * 256
            TramaLocal(5) = 5
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            ' Panel current comes from indices 4 and 5 divided by 166.6666667. For example, 3 and
            ' 232 give 1000 / 166.6666667 = 6.00.
            valor = (valor + tmp1.Dato) / 166.6666667
            _TICorrientePanel_1.Text = VB.Format(valor, "fixed")

            'Lectura Temperatura
            TramaLocal(5) = 13
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)
            valor = tmp1.Dato
            ' Temperature is a single byte from index 13, shown without decimals.
            _Ttemperatura_1.Text = VB.Format(valor, "#####0")


            'Alarmas
            TramaLocal(5) = 14
            ' Each bit test compares (Dato >> n) And 1 with False, which is 0 here, so a clear bit
            ' shows the green LED and a set bit hides it. For bits 1 to 3, the LED is updated only
            ' while its label is visible and otherwise keeps its previous state. For example, Dato
            ' = &H12 hides the panel-current LED and the low-battery LED.
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)

            ' Bit0 ESTADO_PANEL radiación nocturna 0 --> Nocturno, 1 --> Diurno
            If ((tmp1.Dato >> 0) And 1) = False Then
                ' A clear bit 0 selects string 223 and a set bit selects string 224.
                TEstadoAlarmaNocheDia.Text = ModLenguaje.mvarCadenasRecursos(223) '2.5.0
            Else
                TEstadoAlarmaNocheDia.Text = ModLenguaje.mvarCadenasRecursos(224) '2.5.0
            End If
            'Bit1 ALARMA_CORRIENTE_PANEL Si nivel alto --> Error
            If _Label_49.Visible = True Then
                If ((tmp1.Dato >> 1) And 1) = False Then
                    ImageLedVerdeAlarmaConsumoAltoPanel.Visible = True
                Else
                    ImageLedVerdeAlarmaConsumoAltoPanel.Visible = False
                End If
            End If
            'Bit2 ALARMA_CORRIENTE_MECANISMO
            If _Label_46.Visible = True Then
                If ((tmp1.Dato >> 2) And 1) = False Then
                    ImageLedVerdeAlarmaConsumoBajoPanel.Visible = True
                Else
                    ImageLedVerdeAlarmaConsumoBajoPanel.Visible = False
                End If
            End If

            'Bit3 ALARMA_BAJO_CONSUMO_CORONA
            If _Label_48.Visible = True Then
                If ((tmp1.Dato >> 3) And 1) = False Then
                    ImageLedVerdeAlarmaConsumoBajoCorona.Visible = True
                Else
                    ImageLedVerdeAlarmaConsumoBajoCorona.Visible = False
                End If
            End If

            'Bit4 ALARMA_BATERIA_BAJA
            If ((tmp1.Dato >> 4) And 1) = False Then
                ImageLedVerdeAlarmaBateriaBaja.Visible = True
            Else
                ImageLedVerdeAlarmaBateriaBaja.Visible = False
            End If

            'Bit5 ALARMA_TEMPERATURA
            If ((tmp1.Dato >> 5) And 1) = False Then
                ImageLedVerdeAlarmaTemperatura.Visible = True
            Else
                ImageLedVerdeAlarmaTemperatura.Visible = False
            End If

            'Bit6 Sobretensión Batería
            If ((tmp1.Dato >> 6) And 1) = False Then
                ImageLedVerdeSobretensionBateria.Visible = True
            Else
                ImageLedVerdeSobretensionBateria.Visible = False
            End If

            'Estado entradas digitales
            TramaLocal(5) = 23
            ' Index 23 packs both inputs: bits 0 and 1 hold input 1's state text and LED, and bits
            ' 4 and 5 hold input 2's.
            tmp1 = EnviarTrama_esperarRespuesta(TramaLocal, 1)

            'Entrada digital 1
            If ((tmp1.Dato >> 0) And 1) = False Then
                txtEstadoEntrada1.Text = "OFF"
            Else
                txtEstadoEntrada1.Text = "ON"
            End If
            If ((tmp1.Dato >> 1) And 1) = False Then
                imageLedVerdeEntrada1.Visible = True
            Else
                imageLedVerdeEntrada1.Visible = False
            End If

            'Entrada digital 2
            If ((tmp1.Dato >> 4) And 1) = False Then
                txtEstadoEntrada2.Text = "OFF"
            Else
                txtEstadoEntrada2.Text = "ON"
            End If
            If ((tmp1.Dato >> 5) And 1) = False Then
                imageLedVerdeEntrada2.Visible = True
            Else
                imageLedVerdeEntrada2.Visible = False
            End If


            ' String 7 is shown only after every read has finished; an exception anywhere skips it
            ' and goes to Catch.
            DesconectarCom()
            lblEstadoComunicaciones.Text = ModLenguaje.mvarCadenasRecursos(7)
            HabilitarBotones(True)
        Catch ex As Exception
            DesconectarCom()
            HabilitarBotones(True)
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub btnLeerInstantaneos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeerInstantaneos.Click
        ' The interrogation itself is done by InterrogarMF; this button only starts it.
        InterrogarMF()
    End Sub
#End Region

End Class
