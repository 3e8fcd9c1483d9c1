''' <summary>
''' Loads a numbered, tab-separated language file into one shared string table and then applies
''' those strings to the captions and combo-box entries of three forms. The flow is:
''' Carga_Fichero_De_Lenguaje reads the file through Abrir_Leer_Fichero, fills mvarCadenasRecursos
''' by index, and then calls CambiarIdiomaInterface. CambiarIdiomaInterface first refills the combo
''' lists through InicializarCombos and then assigns fixed indices to fixed controls. The string
''' table is the only state the methods share, so it must be loaded before either UI routine runs,
''' or the controls get empty or missing text. ExtraerNombresArchivos is a standalone helper that
''' returns the bare names of the files in a folder that match a pattern.
''' </summary>
Module ModLenguaje

    ''' <summary>
    ''' String table indexed by the numbers in the language file. It starts with only index 0 and
    ''' grows as the loader meets higher indices. The UI routines read fixed positions, such as 10
    ''' to 188 for captions and 280 to 338 for combos and optional controls.
    ''' </summary>
    Public mvarCadenasRecursos(0) As String

    ''' <summary>
    ''' Copies the loaded strings into control captions by fixed index, so the language file's
    ''' numbering and this mapping must match. To move a caption to a different string, change the
    ''' index here and not the file order.
    ''' </summary>
    Public Sub CambiarIdiomaInterface()

        ' Any out-of-range index skips only the statement that failed, so a short language file
        ' leaves the remaining captions as they were. An error raised inside InicializarCombos
        ' resumes after that call, which abandons the rest of the combo filling but still runs the
        ' caption assignments.
        On Error Resume Next

        ' The combos are rebuilt before the captions so that their translated entries follow the
        ' new language. This resets their item lists.
        InicializarCombos()

        ' The main form uses indices 10 through 176 in one contiguous run. A file that stops
        ' early, for example at 120, updates only the controls up to that index and skips the
        ' rest.
        With frmPrincipal
            .Text = mvarCadenasRecursos(10)
            .lblLVD.Text = mvarCadenasRecursos(11)
            .Frame3.Text = mvarCadenasRecursos(12)
            .Frame1.Text = mvarCadenasRecursos(13)
            .btnLeer.Text = mvarCadenasRecursos(14)
            .btnTest.Text = mvarCadenasRecursos(15)
            .chkSleep.Text = mvarCadenasRecursos(16)
            .btnAbrir.Text = mvarCadenasRecursos(17)
            .btnAyuda.Text = mvarCadenasRecursos(18)
            .btnSalir.Text = mvarCadenasRecursos(19)
            .lblVBoost.Text = mvarCadenasRecursos(20)
            ._FrameP_3.Text = mvarCadenasRecursos(21)
            ._FrameP_4.Text = mvarCadenasRecursos(22)
            ._Label_52.Text = mvarCadenasRecursos(23)
            ._Label_50.Text = mvarCadenasRecursos(24)
            ._Label_49.Text = mvarCadenasRecursos(25)
            ._Label_48.Text = mvarCadenasRecursos(26)
            ._Label_47.Text = mvarCadenasRecursos(27)
            ._Label_46.Text = mvarCadenasRecursos(28)
            ._FrameP_5.Text = mvarCadenasRecursos(29)
            ._Label_24.Text = mvarCadenasRecursos(30)
            ._Label_17.Text = mvarCadenasRecursos(31)
            ._FrameP_6.Text = mvarCadenasRecursos(32)
            ._Label_30.Text = mvarCadenasRecursos(33)
            .lblModelo.Text = mvarCadenasRecursos(34)
            .lblFactorB.Text = mvarCadenasRecursos(35)
            .lblFactorC.Text = mvarCadenasRecursos(36)
            .lblFactorA.Text = mvarCadenasRecursos(37)
            .btnGuardar.Text = mvarCadenasRecursos(38)
            .lblMaxGPSOn.Text = mvarCadenasRecursos(39)
            .lblNumeroID.Text = mvarCadenasRecursos(40)
            .btnEscribir.Text = mvarCadenasRecursos(41)
            .btnFirmware.Text = mvarCadenasRecursos(42)
            .tabDestellos.Text = mvarCadenasRecursos(43)
            .chkNaufragio.Text = mvarCadenasRecursos(44)
            .lblMaxGPSOff.Text = mvarCadenasRecursos(45)
            .tabTelemando.Text = mvarCadenasRecursos(46)
            .tabFotocelula.Text = mvarCadenasRecursos(47)
            .gbxFotocelula.Text = mvarCadenasRecursos(48)
            .lblTipoBaliza.Text = mvarCadenasRecursos(49)
            .lblVFlotacion.Text = mvarCadenasRecursos(50)
            .CEditarRitmos.Text = mvarCadenasRecursos(51)
            .btnFotocelula.Text = mvarCadenasRecursos(52)
            .btnCatalepsia.Text = mvarCadenasRecursos(53)
            .btnMedidorDac.Text = mvarCadenasRecursos(54)
            .lblLuxBalizaon.Text = mvarCadenasRecursos(55)
            .lblLuzBalizaOn.Text = mvarCadenasRecursos(56)
            .lblTestBateria.Text = mvarCadenasRecursos(57)
            .chkGsmPresente.Text = mvarCadenasRecursos(58)
            .FrameTelemando.Text = mvarCadenasRecursos(59)
            .btnTestBateria.Text = mvarCadenasRecursos(60)
            .btnIniciarMF12.Text = mvarCadenasRecursos(61)
            .lblLuxBalizaoff.Text = mvarCadenasRecursos(62)
            .lblLuzBalizaOff.Text = mvarCadenasRecursos(63)
            .tabAlimentacion.Text = mvarCadenasRecursos(64)
            .gbxAlimentacion.Text = mvarCadenasRecursos(65)
            .lblHorasPicoDia.Text = mvarCadenasRecursos(66)
            .lblMinSatelites.Text = mvarCadenasRecursos(67)
            .btnEditarRitmos.Text = mvarCadenasRecursos(68)
            .lblMinConsumoLed.Text = mvarCadenasRecursos(69)
            .lblMaxConsumoLed.Text = mvarCadenasRecursos(70)
            .lblVMinFlotacion.Text = mvarCadenasRecursos(71)
            .lblIntensidadLed.Text = mvarCadenasRecursos(72)
            .lblFuncionalidad.Text = mvarCadenasRecursos(73)
            .lblMinCalidadGPS.Text = mvarCadenasRecursos(74)
            .btnForzarApagado.Text = mvarCadenasRecursos(75)
            .tabConfiguracion.Text = mvarCadenasRecursos(76)
            .tabVisualizacion.Text = mvarCadenasRecursos(77)
            ._LabelUnidades_0.Text = mvarCadenasRecursos(78)
            .lblVBoostUnidades.Text = mvarCadenasRecursos(79)
            .lblTipoRegulacion.Text = mvarCadenasRecursos(80)
            ._LabelUnidades_26.Text = mvarCadenasRecursos(81)
            .tabComunicaciones.Text = mvarCadenasRecursos(82)
            .chkSincronismoGPS.Text = mvarCadenasRecursos(83)
            ._LabelUnidades_32.Text = mvarCadenasRecursos(84)
            ._LabelUnidades_30.Text = mvarCadenasRecursos(85)
            ._LabelUnidades_29.Text = mvarCadenasRecursos(86)
            ._LabelUnidades_28.Text = mvarCadenasRecursos(87)
            ._LabelUnidades_34.Text = mvarCadenasRecursos(88)
            ._LabelUnidades_25.Text = mvarCadenasRecursos(89)
            ._LabelUnidades_23.Text = mvarCadenasRecursos(90)
            ._LabelUnidades_22.Text = mvarCadenasRecursos(91)
            .lblIdentificacion.Text = mvarCadenasRecursos(92)
            .btnTestAutomatico.Text = mvarCadenasRecursos(93)
            .lblTiempoAbsorcion.Text = mvarCadenasRecursos(94)
            .lblAutoDeteccion6V.Text = mvarCadenasRecursos(95)
            .lblMuestreoBateria.Text = mvarCadenasRecursos(96)
            .lblTiempoAutoSleep.Text = mvarCadenasRecursos(97)
            .lblAlarmaBateriaON.Text = mvarCadenasRecursos(98)
            .btnForzarEncendido.Text = mvarCadenasRecursos(99)
            .btnActivarDebugGPS.Text = mvarCadenasRecursos(100)
            .btnActivarDebugAis.Text = mvarCadenasRecursos(101)
            ._CheckInterrogar_1.Text = mvarCadenasRecursos(102)
            ._CheckInterrogar_9.Text = mvarCadenasRecursos(103)
            ._CheckInterrogar_8.Text = mvarCadenasRecursos(104)
            ._CheckInterrogar_7.Text = mvarCadenasRecursos(105)
            ._CheckInterrogar_6.Text = mvarCadenasRecursos(106)
            ._CheckInterrogar_5.Text = mvarCadenasRecursos(107)
            ._CheckInterrogar_4.Text = mvarCadenasRecursos(108)
            ._CheckInterrogar_3.Text = mvarCadenasRecursos(109)
            ._CheckInterrogar_2.Text = mvarCadenasRecursos(110)
            ._CheckInterrogar_0.Text = mvarCadenasRecursos(111)
            .lblAnyoFabricacion.Text = mvarCadenasRecursos(112)
            .lblVersionFirmware.Text = mvarCadenasRecursos(113)
            .lblAutoDeteccion24V.Text = mvarCadenasRecursos(114)
            .lblAlarmaBateriaOFF.Text = mvarCadenasRecursos(115)
            .lblMaxGPSOnUnidades.Text = mvarCadenasRecursos(116)
            .lblEscaneoInfrarojo.Text = mvarCadenasRecursos(117)
            .lblDuracionWakeupBT.Text = mvarCadenasRecursos(118)
            ._CheckInterrogar_12.Text = mvarCadenasRecursos(119)
            ._CheckInterrogar_11.Text = mvarCadenasRecursos(120)
            .btnLeerInstantaneos.Text = mvarCadenasRecursos(121)
            ._CheckInterrogar_10.Text = mvarCadenasRecursos(122)
            .lblRetardoFotocelula.Text = mvarCadenasRecursos(123)
            .lblMaxCorrientePanel.Text = mvarCadenasRecursos(124)
            .lblOrigenDestelloLVD.Text = mvarCadenasRecursos(125)
            .lblIntervaloWakeupBT.Text = mvarCadenasRecursos(126)
            .lblMaxGPSOffUnidades.Text = mvarCadenasRecursos(127)
            .lblTiempoPulsoSincro.Text = mvarCadenasRecursos(128)
            .lblOffsetSincronismo.Text = mvarCadenasRecursos(129)
            .lblSemanaFabricacion.Text = mvarCadenasRecursos(130)
            .btnTransmitirUsuario.Text = mvarCadenasRecursos(131)
            .lblVFlotacionUnidades.Text = mvarCadenasRecursos(132)
            .lblAtenuacionNocturna.Text = mvarCadenasRecursos(133)
            .lblPasswordInfrarojos.Text = mvarCadenasRecursos(134)
            .CLeerAlarmasTelemando.Text = mvarCadenasRecursos(135)
            .lblTestBateriaUnidades.Text = mvarCadenasRecursos(136)
            .lblNumSerieFabricacion.Text = mvarCadenasRecursos(137)
            .lblIdentificadorPautas.Text = mvarCadenasRecursos(138)
            .lblHardwaredestellador.Text = mvarCadenasRecursos(139)
            .lblsegRetardoFotocelula.Text = mvarCadenasRecursos(140)
            .lblHorasPicoDiaUnidades.Text = mvarCadenasRecursos(141)
            .lblFuncionalidad2Puerto.Text = mvarCadenasRecursos(142)
            .lblOffsetSincronismoGPS.Text = mvarCadenasRecursos(143)
            .lblOffsetSincronismoseg.Text = mvarCadenasRecursos(144)
            .lblEstadoComunicaciones.Text = mvarCadenasRecursos(145)
            .btnTestAutomaticoMF1204.Text = mvarCadenasRecursos(146)
            .lblMinConsumoLedUnidades.Text = mvarCadenasRecursos(147)
            .lblMaxConsumoLedUnidades.Text = mvarCadenasRecursos(148)
            .lblVMinFlotacionUnidades.Text = mvarCadenasRecursos(149)
            .lblPorcentajePWMResidual.Text = mvarCadenasRecursos(150)
            .lblIntensidadLedUnidades.Text = mvarCadenasRecursos(151)
            .lblDuracionTelemandoIRDA.Text = mvarCadenasRecursos(152)
            .lblAlarmaTemperaturaMaxima.Text = mvarCadenasRecursos(153)
            .lblAutoDeteccion6VUnidades.Text = mvarCadenasRecursos(154)
            .lblTiempoAbsorcionUnidades.Text = mvarCadenasRecursos(155)
            .lblMuestreoBateriaUnidades.Text = mvarCadenasRecursos(156)
            .lblTiempoAutoSleepUnidades.Text = mvarCadenasRecursos(157)
            .lblAlarmaBateriaONUnidades.Text = mvarCadenasRecursos(158)
            .lblOffsetSincronismoGPSseg.Text = mvarCadenasRecursos(159)
            .lblAutoDeteccion24VUnidades.Text = mvarCadenasRecursos(160)
            .lblAjusteFinoTensionBateria.Text = mvarCadenasRecursos(161)
            .lblAlarmaBateriaOFFUnidades.Text = mvarCadenasRecursos(162)
            .lblNumeroDestellosaEjecutar.Text = mvarCadenasRecursos(163)
            .lblDuracionWakeupBTUnidades.Text = mvarCadenasRecursos(164)
            .lblEscaneoInfrarojoUnidades.Text = mvarCadenasRecursos(165)
            .lblMaxCorrientePanelUnidades.Text = mvarCadenasRecursos(166)
            .lblNumeroDestellosaEjecutar2.Text = mvarCadenasRecursos(167)
            .lblIntervaloWakeupBTUnidades.Text = mvarCadenasRecursos(168)
            .lblTiempoPulsoSincroUnidades.Text = mvarCadenasRecursos(169)
            .lblAtenuacionNocturnaUnidades.Text = mvarCadenasRecursos(170)
            .lblPorcentajePWMResidualUnidades.Text = mvarCadenasRecursos(171)
            .lblDuracionTelemandoIRDAUnidades.Text = mvarCadenasRecursos(172)
            .lblAlarmaTemperaturaMaximaUnidades.Text = mvarCadenasRecursos(173)
            .lblAjusteFinoTensionBateriaUnidades.Text = mvarCadenasRecursos(174)
            .lblNivelLuminosidad.Text = mvarCadenasRecursos(175)
            .lblSobretensionBateria.Text = mvarCadenasRecursos(176)
        End With

        ' The console form takes indices 177 to 179.
        With frmConsola
            .btnSalir.Text = mvarCadenasRecursos(177)
            .btnBorrar.Text = mvarCadenasRecursos(178)
            .Text = mvarCadenasRecursos(179)
        End With

        ' The pattern form starts at 182, so indices 180 and 181 are not read by this routine.
        With frmPautas
            .btnNuevo.Text = mvarCadenasRecursos(182)
            .btnAbrir.Text = mvarCadenasRecursos(183)
            .btnGuardar.Text = mvarCadenasRecursos(184)
            .btnLeer.Text = mvarCadenasRecursos(185)
            .btnEscribir.Text = mvarCadenasRecursos(186)
            .btnSalir.Text = mvarCadenasRecursos(187)
            .Text = mvarCadenasRecursos(188)
        End With

        ' Length above 310 guarantees that index 310 exists, but not that the higher indices do.
        ' For example, a file whose largest index is 320 gives length 321, so the block runs: 310,
        ' 313 and 314 are set, and 330 to 338 each fail and are skipped individually.
        If mvarCadenasRecursos.Length > 310 Then
            frmPrincipal.chkEnableMensaje21.Text = mvarCadenasRecursos(310)
            frmPrincipal.lblTipoMensaje6.Text = mvarCadenasRecursos(338)
            frmPrincipal.btnAbrirAdjunto.Text = mvarCadenasRecursos(313)
            frmPrincipal.btnGuardarAdjunto.Text = mvarCadenasRecursos(314)
            frmPrincipal.grbExternas.Text = mvarCadenasRecursos(330)
            frmPrincipal.lblExterna1.Text = mvarCadenasRecursos(331)
            frmPrincipal.lblExterna2.Text = mvarCadenasRecursos(332)
            frmPrincipal.lblTipoExterna.Text = mvarCadenasRecursos(333)
            frmPrincipal.lblEstadoExterna.Text = mvarCadenasRecursos(334)
            frmPrincipal.lblTemporizacionExterna.Text = mvarCadenasRecursos(335)
            frmPrincipal.lblEstadoAlarmaEntrada1.Text = mvarCadenasRecursos(336)
            frmPrincipal.lblEstadoAlarmaEntrada2.Text = mvarCadenasRecursos(337)

        End If

    End Sub

    ''' <summary>
    ''' Each combo is cleared and refilled, so each entry's position is what SelectedIndex reports
    ''' to the rest of the program. Changing the order of the Add calls changes the meaning of the
    ''' stored selection indices.
    ''' </summary>
    Public Sub InicializarCombos()

        With frmPrincipal

            'Funcionalidad
            .cmbFuncionalidad.Items.Clear()
            ' The first selection is forced to entry 0 only when nothing is selected, so the combo
            ' never shows blank after a refill.
            .cmbFuncionalidad.Items.Add(mvarCadenasRecursos(280))
            .cmbFuncionalidad.Items.Add(mvarCadenasRecursos(281))
            If .cmbFuncionalidad.SelectedIndex < 0 Then .cmbFuncionalidad.SelectedIndex = 0

            'LVD
            .cmbLVD.Items.Clear()
            ' These LVD entries are literal numbers, not looked up in the string table, so they
            ' stay the same in every language. Their order, not their numeric value, decides the
            ' SelectedIndex.
            .cmbLVD.Items.Add("100")
            .cmbLVD.Items.Add("0")
            .cmbLVD.Items.Add("30")
            .cmbLVD.Items.Add("60")
            If .cmbLVD.SelectedIndex < 0 Then .cmbLVD.SelectedIndex = 0

            'TipoRegulacion
            .cmbTipoRegulacion.Items.Clear()
            .cmbTipoRegulacion.Items.Add(mvarCadenasRecursos(282))
            .cmbTipoRegulacion.Items.Add(mvarCadenasRecursos(283))
            .cmbTipoRegulacion.Items.Add(mvarCadenasRecursos(284))
            .cmbTipoRegulacion.Items.Add(mvarCadenasRecursos(285))
            If .cmbTipoRegulacion.SelectedIndex < 0 Then .cmbTipoRegulacion.SelectedIndex = 0

            'Origen LVD
            .cmbOrigenDestelloLVD.Items.Clear()
            ' These two source names are also fixed text and are not translated.
            .cmbOrigenDestelloLVD.Items.Add("DIP")
            .cmbOrigenDestelloLVD.Items.Add("BriraTix")
            If .cmbOrigenDestelloLVD.SelectedIndex < 0 Then .cmbOrigenDestelloLVD.SelectedIndex = 0

            'Funcionalidad2doPuerto
            .cmbFuncionalidad2Puerto.Items.Clear()
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(286))
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(287))
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(288))
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(289))
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(290))
            ' The list skips from index 290 to 295 and 296, so entry 5 of this combo shows string
            ' 295.
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(295))
            .cmbFuncionalidad2Puerto.Items.Add(mvarCadenasRecursos(296))
            If .cmbFuncionalidad2Puerto.SelectedIndex < 0 Then .cmbFuncionalidad2Puerto.SelectedIndex = 0

            'Tipo baliza
            .cmbTipoBaliza.Items.Clear()
            ' The text indices are taken in the order 291, 297, 294.
            .cmbTipoBaliza.Items.Add(mvarCadenasRecursos(291))
            .cmbTipoBaliza.Items.Add(mvarCadenasRecursos(297))
            .cmbTipoBaliza.Items.Add(mvarCadenasRecursos(294))
            If .cmbTipoBaliza.SelectedIndex < 0 Then .cmbTipoBaliza.SelectedIndex = 0

            'Tipos de alarma para las entradas digitales
            .cmbTipoExterna1.Items.Clear()
            ' Both digital inputs use the same three type strings (325 to 327) and the same two
            ' rest-state strings (328 and 329), so editing one entry in the file changes both
            ' combos.
            .cmbTipoExterna1.Items.Add(mvarCadenasRecursos(325))
            .cmbTipoExterna1.Items.Add(mvarCadenasRecursos(326))
            .cmbTipoExterna1.Items.Add(mvarCadenasRecursos(327))
            If .cmbTipoExterna1.SelectedIndex < 0 Then .cmbTipoExterna1.SelectedIndex = 0

            'Estado de reposo de la alarma para las entradas digitales
            .cmbReposoExterna1.Items.Clear()
            .cmbReposoExterna1.Items.Add(mvarCadenasRecursos(328))
            .cmbReposoExterna1.Items.Add(mvarCadenasRecursos(329))
            If .cmbReposoExterna1.SelectedIndex < 0 Then .cmbReposoExterna1.SelectedIndex = 0

            'Tipos de alarma para las entradas digitales
            .cmbTipoExterna2.Items.Clear()
            .cmbTipoExterna2.Items.Add(mvarCadenasRecursos(325))
            .cmbTipoExterna2.Items.Add(mvarCadenasRecursos(326))
            .cmbTipoExterna2.Items.Add(mvarCadenasRecursos(327))
            If .cmbTipoExterna2.SelectedIndex < 0 Then .cmbTipoExterna2.SelectedIndex = 0

            'Estado de reposo de la alarma para las entradas digitales
            .cmbReposoExterna2.Items.Clear()
            .cmbReposoExterna2.Items.Add(mvarCadenasRecursos(328))
            .cmbReposoExterna2.Items.Add(mvarCadenasRecursos(329))
            If .cmbReposoExterna2.SelectedIndex < 0 Then .cmbReposoExterna2.SelectedIndex = 0

            'Tipo mensaje6
            .cmbTipoMensaje6.Items.Clear()
            ' Unlike the other combos, this one is given no default selection after being
            ' refilled. It can stay at index -1 until other code or the user picks an entry.
            .cmbTipoMensaje6.Items.Add(mvarCadenasRecursos(325))
            .cmbTipoMensaje6.Items.Add("GLA")
            .cmbTipoMensaje6.Items.Add("MSM")

        End With


    End Sub

    ''' <summary>
    ''' Builds the path lang\&lt;nomFile&gt;.lng under the application folder, loads each
    ''' "index&lt;TAB&gt;text" line into the string table, and refreshes the interface. It returns
    ''' False on an empty or unreadable file, or on any exception while parsing.
    ''' </summary>
    Public Function Carga_Fichero_De_Lenguaje(ByVal nomFile As String) As Boolean

        Try
            Dim intContador As Integer = 0
            Dim Lineas() As String
            Dim DatosFila() As String
            Dim DatosArchivo As String = ""

            ' A read failure comes back as an empty string from Abrir_Leer_Fichero, so a missing
            ' file and an empty file both end at the length check below and return False.
            DatosArchivo = Abrir_Leer_Fichero(My.Application.Info.DirectoryPath & "\lang\" & nomFile & ".lng")
            If DatosArchivo.Length = 0 Then
                Return False
            End If

            ' Lines are split only on CR LF pairs. A line break without the CR stays inside the
            ' same line and makes that line fail the two-field check.
            Lineas = Split(DatosArchivo, vbCrLf)
            If Lineas.Length = 0 Then
                Return False
            End If

            ' intContador is the largest index seen in this file and starts at 0 on every call.
            ' The first index above 0 resizes the table to that size, so the final upper bound
            ' equals the largest index in the file. Strings left at higher indices by a previously
            ' loaded file do not survive.
            For i As Integer = 0 To Lineas.Length - 1

                ' A line is used only when it splits into exactly two fields. Blank lines, lines
                ' without a tab, and lines with extra tabs are silently ignored.
                DatosFila = Split(Lineas(i), vbTab)

                If DatosFila.Length = 2 Then
                    ' CInt throws on a non-numeric index, and a negative index throws on
                    ' assignment. Either case jumps to Catch, which keeps the lines already stored
                    ' but skips the interface refresh. Example: the lines "10<TAB>A" then
                    ' "5<TAB>B" resize to 0..10 and store A, then store B directly at 5. A
                    ' repeated index overwrites the earlier text.
                    If CInt(DatosFila(0)) > intContador Then ' Si el valor actual es mayor que el de la variable
                        ' Actualizamos el valor de la variable
                        intContador = CInt(DatosFila(0))
                        ' Y al vector le damos mas espacio
                        ReDim Preserve mvarCadenasRecursos(intContador)
                        ' El ultimo elemento del array recibe el valor de lectura
                        mvarCadenasRecursos(intContador) = DatosFila(1)
                    Else
                        ' Si el valor actual no supera el total
                        ' Asignamos el valor normal
                        mvarCadenasRecursos(CInt(DatosFila(0))) = DatosFila(1)
                    End If

                End If

            Next

            ' The refresh runs only after the whole file has parsed without an exception, so the
            ' controls never receive a half-loaded table from this path.
            CambiarIdiomaInterface()

            Return True

        Catch ex As Exception

            ' Returning False leaves whatever strings were stored before the failure in the shared
            ' table.
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Reads the whole file as text, decoded as UTF-7, and shows the wait cursor on the main form
    ''' while it does so. Any failure returns an empty string instead of throwing.
    ''' </summary>
    Public Function Abrir_Leer_Fichero(ByVal ruta_fichero As String) As String

        Try

            ' Refresh repaints the form so the wait cursor appears before the blocking read
            ' starts.
            frmPrincipal.Cursor = Cursors.WaitCursor
            frmPrincipal.Refresh()

            Dim DatosArchivo As String = ""
            DatosArchivo = My.Computer.FileSystem.ReadAllText(ruta_fichero, System.Text.Encoding.UTF7)

            frmPrincipal.Cursor = Cursors.Default

            Return DatosArchivo

        Catch ex As Exception

            frmPrincipal.Cursor = Cursors.Default
            ' The cursor is restored on the error path as well, so a failed read does not leave
            ' the form showing the wait cursor.
            Return ""

        End Try


    End Function

    ''' <summary>
    ''' Returns the names, without folder or extension, of the files matching the Extension wildcard
    ''' pattern, searching either the top folder or every subfolder. When nothing matches, or when
    ''' the search throws, it returns Nothing instead of an empty array, so callers must check for
    ''' Nothing.
    ''' </summary>
    Public Function ExtraerNombresArchivos(ByVal Directorio As String, _
                                           ByVal Extension As String, _
                                           Optional ByVal TodosSubdirectorios As Boolean = False) As String()

        Try

            ' Lista stays Nothing until the first match, and each match grows it by one with ReDim
            ' Preserve. For example, three matches end with bounds 0..2.
            Dim Lista() As String = Nothing
            Dim intContador As Integer = 0

            ' Buscar en todos los subdirectorios
            If TodosSubdirectorios Then

                ' In the recursive mode, files with the same name in different subfolders each
                ' produce their own entry, so the list can contain duplicates.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
                        Directorio, FileIO.SearchOption.SearchAllSubDirectories, Extension)

                    ReDim Preserve Lista(intContador)

                    foundFile = System.IO.Path.GetFileNameWithoutExtension(foundFile)
                    ' GetFileNameWithoutExtension has already removed the folder part, so
                    ' LastIndexOf returns -1 here and Substring(0) keeps the whole name. For
                    ' example, C:\app\lang\Espanol.lng becomes Espanol.
                    foundFile = foundFile.Substring(foundFile.LastIndexOf("\") + 1)
                    Lista(intContador) = foundFile
                    intContador += 1

                Next

            Else

                For Each foundFile As String In My.Computer.FileSystem.GetFiles( _
                    Directorio, FileIO.SearchOption.SearchTopLevelOnly, Extension)

                    ReDim Preserve Lista(intContador)

                    foundFile = System.IO.Path.GetFileNameWithoutExtension(foundFile)
                    foundFile = foundFile.Substring(foundFile.LastIndexOf("\") + 1)
                    Lista(intContador) = foundFile
                    intContador += 1

                Next

            End If

            ' The order of the returned names is the order in which GetFiles produced them. The
            ' code does not sort them.
            Return Lista

        Catch ex As Exception

            ' An invalid or missing directory lands here, and the caller gets the same Nothing as
            ' for a folder with no matches.
            Return Nothing

        End Try
    End Function

End Module
