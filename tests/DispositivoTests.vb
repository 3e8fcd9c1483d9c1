Imports BrilaLor.My.MyProject

''' <summary>The jobs that talk to the beacon, against its stand-in, through the main window.</summary>
<Collection("Programa")>
Public Class DispositivoTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this constructor reloads the beacon from
    ''' DatosBaliza, unlocks it and selects the port before every test, whatever the previous test
    ''' left.
    ''' </summary>
    Private ReadOnly f As BrilaLor.frmPrincipal = Forms.frmPrincipal
    Private ReadOnly b As Baliza.Baliza = Programa.Dispositivo

    Public Sub New()
        b.Cargar(Programa.DatosBaliza)
        b.Bloqueado = False
        f.cmbListaPuertos.SelectedItem = Programa.Puerto
    End Sub

    Private Function Texto(ByVal Indice As Integer) As String
        ' The status texts the tests expect are taken from the program's own string table by
        ' index, so they match in whichever language is loaded.
        Return BrilaLor.ModLenguaje.mvarCadenasRecursos(Indice)
    End Function

    <Fact>
    Public Sub LeerYEscribirLaBaliza()
        ' An odd number of twentieths (1.55 s), and a light-off reading at the end of its table.
        b.Parametros(5) = 31
        b.Parametros(2) = 3
        b.Parametros(3) = 72
        Using d As New Dialogos()
            Programa.Pulsar(f.btnLeer)
            Assert.Empty(d.Mensajes)
        End Using
        Assert.Equal(10D, f.nudLuzBalizaOn.Value)
        Assert.Equal("60", f.txtLuxONAD.Text)
        Assert.Equal("1.55", f.txtOffsetSincronismo.Text)
        Assert.Equal(550D, f.nudLuzBalizaOff.Value)
        Assert.Equal("14.42", f.txtVBoost.Text)
        Assert.Equal(-6D, f.nudAjusteFinoTensionBateria.Value)
        Assert.Equal("0.20", f.txtMinConsumoLed.Text)
        Assert.Equal(3D, f.nudNumeroDestellosaEjecutar.Value)
        Assert.Equal(12.5D, f.nudTemporizacionExterna1.Value)
        Assert.Equal(2, f.cmbTipoBaliza.SelectedIndex)
        Assert.Equal("FARO PUERTO 0001", f.txtIdentificacion.Text)
        Assert.Equal("7", f.txtModelo.Text)
        Assert.Equal("300", f.txtNumeroID.Text)
        ' Address 45 is hidden by the device's table: not read, not shown.
        Assert.Equal(0D, f.nudEscaneoInfrarojo.Value)
        Assert.True(f.btnEscribir.Enabled)

        ' Three changes on the same tab; the tab's title gains a "**" mark until the write
        ' succeeds.
        f.nudIntensidadLed.Value = 65
        f.txtVBoost.Text = "12.00"
        f.nudEscaneoInfrarojo.Value = 99
        Assert.StartsWith("**", f.tabDestellos.Text)
        Programa.Pulsar(f.btnEscribir)
        Assert.Equal(65, b.Parametros(8))
        ' The form's "12.00" goes back to the device as the byte pair 1, 58, that is 1 × 256 + 58
        ' = 314.
        Assert.Equal({1, 58}, {CInt(b.Parametros(14)), CInt(b.Parametros(15))})
        Assert.Equal(250, b.Parametros(33))
        ' The 99 typed into nudEscaneoInfrarojo is not written: address 45 is hidden, so it keeps
        ' its earlier value of 20.
        Assert.Equal(20, b.Parametros(45))
        ' Values that the user did not touch must come back unchanged from the form, including the
        ' odd 1.55 s and the pair 3, 72.
        Assert.Equal(31, b.Parametros(5))
        Assert.Equal({3, 72}, {CInt(b.Parametros(2)), CInt(b.Parametros(3))})
        Assert.DoesNotContain("*", f.tabDestellos.Text)
    End Sub

    <Fact>
    Public Sub LeerOEscribirConErrorDejaLaVentanaUsable()
        ' A read with a failed address that the user chooses not to go on with.
        b.Averiadas.Add(8)
        Using d As New Dialogos() With {.Respuesta = "No"}
            Programa.Pulsar(f.btnLeer)
            Assert.Single(d.Mensajes)
        End Using
        Assert.True(f.btnLeer.Enabled)

        b.Averiadas.Clear()
        Using d As New Dialogos()
            Programa.Pulsar(f.btnLeer)
            ' A value that is no number, then one too large for its bytes.
            f.txtNumeroID.Text = "ID"
            Programa.Pulsar(f.btnEscribir)
            ' Mensajes accumulates over the read and both writes in this Using, so the counts are
            ' totals: each bad write adds one message.
            Assert.Equal(2, d.Mensajes.Count)
            Assert.True(f.btnLeer.Enabled)
            ' 70000 is numeric but does not fit the bytes of its field, so the write is refused
            ' again.
            f.txtNumeroID.Text = "70000"
            Programa.Pulsar(f.btnEscribir)
            Assert.Equal(3, d.Mensajes.Count)
        End Using
        Assert.True(f.btnLeer.Enabled)
        ' After failed writes the serial port must be closed, or the next job could not open it.
        Assert.False(f.comActivo.IsOpen)
    End Sub

    <Fact>
    Public Sub CadaPruebaLlegaALaBalizaYMuestraSuEstado()
        ' Each pair holds a button and the index of the status text it must leave. The label is
        ' cleared first so that a text left by the previous button cannot pass.
        For Each Prueba In {(f.btnForzarApagado, 206), (f.btnForzarEncendido, 214), (f.btnFotocelula, 216), (f.btnCatalepsia, 208), (f.btnTestBateria, 221)}
            f.lblEstadoComunicaciones.Text = ""
            Programa.Pulsar(Prueba.Item1)
            Assert.Equal(Texto(Prueba.Item2), f.lblEstadoComunicaciones.Text)
        Next
        ' Only the AIS debug button also opens a message box, whose text is checked against index
        ' 212.
        Using d As New Dialogos()
            Programa.Pulsar(f.btnActivarDebugAis)
            Assert.Equal(Texto(210), f.lblEstadoComunicaciones.Text)
            Assert.Equal({Texto(212)}, d.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub UnaBalizaQueRespondeNakDejaElFallo()
        ' A blocked device refuses every command, so each job must leave its failure status.
        b.Bloqueado = True
        Programa.Pulsar(f.btnForzarApagado)
        Assert.Equal(Texto(207), f.lblEstadoComunicaciones.Text)
        Programa.Pulsar(f.btnIniciarMF12)
        ' The status text is the same as a successful init shows in IniciarPoneACeroLosParametros.
        ' Parameter 5 keeping its value of 30, as loaded by the constructor, is what shows that
        ' nothing was zeroed.
        Assert.Equal(Texto(231), f.lblEstadoComunicaciones.Text)
        Assert.Equal(30, b.Parametros(5))
    End Sub

    <Fact>
    Public Sub AlarmasYLecturasEncienden()
        ' The telemetry tab is selected and its frame made visible before the click.
        f.tabPrincipal.SelectedTab = f.tabTelemando
        f.FrameTelemando.Visible = True
        Programa.Pulsar(f.CLeerAlarmasTelemando)
        Assert.Equal("11.70", f._TITensionBateria_1.Text)
        Assert.Equal("0.50", f._TCorrienteActualLed_1.Text)
        Assert.Equal("3.00", f._TICorrientePanel_1.Text)
        Assert.Equal("25", f._Ttemperatura_1.Text)
        Assert.Equal(Texto(224), f.TEstadoAlarmaNocheDia.Text)
        ' Alarm bits 2 and 4 set: a green LED is shown only where its alarm bit is clear.
        Assert.False(f.ImageLedVerdeAlarmaBateriaBaja.Visible)
        Assert.True(f.ImageLedVerdeAlarmaTemperatura.Visible)
        Assert.True(f.ImageLedVerdeSobretensionBateria.Visible)
        Assert.Equal({"ON", "ON"}, {f.txtEstadoEntrada1.Text, f.txtEstadoEntrada2.Text})
        Assert.True(f.imageLedVerdeEntrada1.Visible)
    End Sub

    <Fact>
    Public Sub ValoresInstantaneosConSusEscalas()
        ' Every checkbox in the frame is ticked so that all thirteen instantaneous values are
        ' requested and shown.
        For Each c In f._FrameP_6.Controls.OfType(Of CheckBox)()
            c.Checked = True
        Next
        Programa.Pulsar(f.btnLeerInstantaneos)
        Assert.Equal({"11.70", "0.50", "3.00", Texto(226), "-5", "5", "0", "70", "45", "25", "0.50", "15", "80"},
                     {f.txtVTensionBateria.Text, f.txtVCorrienteLeds.Text, f.txtVCorrientePanel.Text, f.txtVFaseBateria.Text,
                      f.txtVFormula1.Text, f.txtVFormula2.Text, f.txtVFormula3.Text, f.txtVPWMBateria.Text, f.txtVFaseAbsorcion.Text,
                      f.txtVTemperatura.Text, f.txtVCorrienteLed.Text, f.txtVMinutosHibernacion.Text, f.txtVPWMAplicado.Text})
    End Sub

    <Fact>
    Public Sub IniciarPoneACeroLosParametros()
        Programa.Pulsar(f.btnIniciarMF12)
        Assert.Equal(Texto(231), f.lblEstadoComunicaciones.Text)
        ' The first 247 parameters must be zero after the init, while parameter 251 keeps 7.
        Assert.All(b.Parametros.Take(247), Sub(v) Assert.Equal(0, v))
        Assert.Equal(7, b.Parametros(251))
    End Sub

    <Fact>
    Public Sub ValoresPorDefectoGuardadosYRestaurados()
        Using d As New Dialogos()
            ' The first restore runs before any defaults are stored. Then storing, then restoring
            ' after parameter 8 has changed, each leave a different status and the same text in a
            ' message box.
            Programa.Pulsar(f.btnRestaurarXDefecto)
            Assert.Equal(Texto(305), f.lblEstadoComunicaciones.Text)
            Programa.Pulsar(f.btnEstablecerParametroXDefecto)
            Assert.Equal(Texto(302), f.lblEstadoComunicaciones.Text)
            b.Parametros(8) = 1
            Programa.Pulsar(f.btnRestaurarXDefecto)
            Assert.Equal(Texto(304), f.lblEstadoComunicaciones.Text)
            Assert.Equal({Texto(305), Texto(302), Texto(304)}, d.Mensajes)
        End Using
        ' The restore returns parameter 8 from 1 to the stored 80 and reloads the form, so
        ' nudIntensidadLed shows 80 as well.
        Assert.Equal(80, b.Parametros(8))
        Assert.Equal(80D, f.nudIntensidadLed.Value)
    End Sub

    <Fact>
    Public Sub DepuracionGPSAbreLaConsolaConElTextoDeLaBaliza()
        Using d As New Dialogos()
            Programa.Pulsar(f.btnActivarDebugGPS)
            Assert.Equal({Texto(219)}, d.Mensajes)
        End Using
        Dim Consola = Forms.frmConsola
        ' The console fills from the beacon's serial output, so the test waits until a "$GPRMC"
        ' sentence appears.
        Assert.True(Dialogos.Esperar(Function() Consola.txtConsola.Text.Contains("$GPRMC")))
        Consola.btnBorrar.PerformClick()
        Assert.Equal("", Consola.txtConsola.Text)
        Consola.btnSalir.PerformClick()
        ' Closing the console must release its own serial port.
        Assert.False(Consola.auxSerial.IsOpen)
    End Sub
End Class
