Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabPrincipal = New System.Windows.Forms.TabControl()
        Me.tabFotocelula = New System.Windows.Forms.TabPage()
        Me.gbxFotocelula = New System.Windows.Forms.GroupBox()
        Me.nudRetardoFotocelula = New System.Windows.Forms.NumericUpDown()
        Me.nudLuzBalizaOff = New System.Windows.Forms.NumericUpDown()
        Me.nudLuzBalizaOn = New System.Windows.Forms.NumericUpDown()
        Me.txtLuxOFFAD = New System.Windows.Forms.TextBox()
        Me.txtLuxONAD = New System.Windows.Forms.TextBox()
        Me.lblsegRetardoFotocelula = New System.Windows.Forms.Label()
        Me.lblLuxBalizaoff = New System.Windows.Forms.Label()
        Me.lblLuxBalizaon = New System.Windows.Forms.Label()
        Me.lblRetardoFotocelula = New System.Windows.Forms.Label()
        Me.lblLuzBalizaOn = New System.Windows.Forms.Label()
        Me.lblLuzBalizaOff = New System.Windows.Forms.Label()
        Me.tabAlimentacion = New System.Windows.Forms.TabPage()
        Me.gbxAlimentacion = New System.Windows.Forms.GroupBox()
        Me.nudAlarmaTemperaturaMaxima = New System.Windows.Forms.NumericUpDown()
        Me.nudAjusteFinoTensionBateria = New System.Windows.Forms.NumericUpDown()
        Me.nudTiempoAbsorcion = New System.Windows.Forms.NumericUpDown()
        Me.nudMuestreoBateria = New System.Windows.Forms.NumericUpDown()
        Me.cmbTipoBaliza = New System.Windows.Forms.ComboBox()
        Me.txtHorasPicoDia = New System.Windows.Forms.TextBox()
        Me.txtMinConsumoLed = New System.Windows.Forms.TextBox()
        Me.txtMaxConsumoLed = New System.Windows.Forms.TextBox()
        Me.txtMaxCorrientePanel = New System.Windows.Forms.TextBox()
        Me.txtTestBateria = New System.Windows.Forms.TextBox()
        Me.txtFactorC = New System.Windows.Forms.TextBox()
        Me.txtFactorB = New System.Windows.Forms.TextBox()
        Me.txtVFlotacion = New System.Windows.Forms.TextBox()
        Me.txtVBoost = New System.Windows.Forms.TextBox()
        Me.txtVMinFlotacion = New System.Windows.Forms.TextBox()
        Me.txtAutoDeteccion24V = New System.Windows.Forms.TextBox()
        Me.txtAutoDeteccion6V = New System.Windows.Forms.TextBox()
        Me.txtFactorA = New System.Windows.Forms.TextBox()
        Me.lblTipoBaliza = New System.Windows.Forms.Label()
        Me.lblHorasPicoDia = New System.Windows.Forms.Label()
        Me.lblHorasPicoDiaUnidades = New System.Windows.Forms.Label()
        Me.lblAlarmaTemperaturaMaximaUnidades = New System.Windows.Forms.Label()
        Me.lblAlarmaTemperaturaMaxima = New System.Windows.Forms.Label()
        Me.lblMinConsumoLedUnidades = New System.Windows.Forms.Label()
        Me.lblMaxConsumoLedUnidades = New System.Windows.Forms.Label()
        Me.lblMaxCorrientePanelUnidades = New System.Windows.Forms.Label()
        Me.lblAjusteFinoTensionBateriaUnidades = New System.Windows.Forms.Label()
        Me.lblAutoDeteccion24VUnidades = New System.Windows.Forms.Label()
        Me.lblAutoDeteccion6VUnidades = New System.Windows.Forms.Label()
        Me.lblTestBateriaUnidades = New System.Windows.Forms.Label()
        Me.lblVMinFlotacionUnidades = New System.Windows.Forms.Label()
        Me.lblVFlotacionUnidades = New System.Windows.Forms.Label()
        Me.lblVBoostUnidades = New System.Windows.Forms.Label()
        Me.lblTiempoAbsorcionUnidades = New System.Windows.Forms.Label()
        Me.lblMuestreoBateriaUnidades = New System.Windows.Forms.Label()
        Me.lblAjusteFinoTensionBateria = New System.Windows.Forms.Label()
        Me.lblMinConsumoLed = New System.Windows.Forms.Label()
        Me.lblMaxConsumoLed = New System.Windows.Forms.Label()
        Me.lblMaxCorrientePanel = New System.Windows.Forms.Label()
        Me.lblTestBateria = New System.Windows.Forms.Label()
        Me.lblFactorB = New System.Windows.Forms.Label()
        Me.lblFactorC = New System.Windows.Forms.Label()
        Me.lblFactorA = New System.Windows.Forms.Label()
        Me.lblVFlotacion = New System.Windows.Forms.Label()
        Me.lblVBoost = New System.Windows.Forms.Label()
        Me.lblVMinFlotacion = New System.Windows.Forms.Label()
        Me.lblTiempoAbsorcion = New System.Windows.Forms.Label()
        Me.lblAutoDeteccion24V = New System.Windows.Forms.Label()
        Me.lblAutoDeteccion6V = New System.Windows.Forms.Label()
        Me.lblMuestreoBateria = New System.Windows.Forms.Label()
        Me.tabDestellos = New System.Windows.Forms.TabPage()
        Me._FrameP_3 = New System.Windows.Forms.GroupBox()
        Me.nudNumeroDestellosaEjecutar2 = New System.Windows.Forms.NumericUpDown()
        Me.nudNumeroDestellosaEjecutar = New System.Windows.Forms.NumericUpDown()
        Me.nudTiempoAutoSleep = New System.Windows.Forms.NumericUpDown()
        Me.nudAtenuacionNocturna = New System.Windows.Forms.NumericUpDown()
        Me.nudNivelLuminosidad = New System.Windows.Forms.NumericUpDown()
        Me.nudPorcentajePWMResidual = New System.Windows.Forms.NumericUpDown()
        Me.nudIntensidadLed = New System.Windows.Forms.NumericUpDown()
        Me.txtAlarmaBateriaOFF = New System.Windows.Forms.TextBox()
        Me.chkNaufragio = New System.Windows.Forms.CheckBox()
        Me.chkSleep = New System.Windows.Forms.CheckBox()
        Me.cmbFuncionalidad = New System.Windows.Forms.ComboBox()
        Me.cmbOrigenDestelloLVD = New System.Windows.Forms.ComboBox()
        Me.cmbTipoRegulacion = New System.Windows.Forms.ComboBox()
        Me.cmbLVD = New System.Windows.Forms.ComboBox()
        Me.txtAlarmaBateriaON = New System.Windows.Forms.TextBox()
        Me.CEditarRitmos = New System.Windows.Forms.Button()
        Me.lblAlarmaBateriaOFF = New System.Windows.Forms.Label()
        Me.lblAlarmaBateriaOFFUnidades = New System.Windows.Forms.Label()
        Me.lblOrigenDestelloLVD = New System.Windows.Forms.Label()
        Me.lblTipoRegulacion = New System.Windows.Forms.Label()
        Me._LabelUnidades_26 = New System.Windows.Forms.Label()
        Me.lblNivelLuminosidad = New System.Windows.Forms.Label()
        Me.lblPorcentajePWMResidual = New System.Windows.Forms.Label()
        Me.lblPorcentajePWMResidualUnidades = New System.Windows.Forms.Label()
        Me.lblLVD = New System.Windows.Forms.Label()
        Me.lblNumeroDestellosaEjecutar2 = New System.Windows.Forms.Label()
        Me.lblNumeroDestellosaEjecutar = New System.Windows.Forms.Label()
        Me.lblAtenuacionNocturnaUnidades = New System.Windows.Forms.Label()
        Me.lblTiempoAutoSleep = New System.Windows.Forms.Label()
        Me.lblTiempoAutoSleepUnidades = New System.Windows.Forms.Label()
        Me.lblAlarmaBateriaONUnidades = New System.Windows.Forms.Label()
        Me.lblIntensidadLedUnidades = New System.Windows.Forms.Label()
        Me.lblAlarmaBateriaON = New System.Windows.Forms.Label()
        Me.lblAtenuacionNocturna = New System.Windows.Forms.Label()
        Me.lblIntensidadLed = New System.Windows.Forms.Label()
        Me.lblFuncionalidad = New System.Windows.Forms.Label()
        Me.tabComunicaciones = New System.Windows.Forms.TabPage()
        Me._FrameP_4 = New System.Windows.Forms.GroupBox()
        Me.btnGuardarAdjunto = New System.Windows.Forms.Button()
        Me.btnAbrirAdjunto = New System.Windows.Forms.Button()
        Me.chkEnableMensaje21 = New System.Windows.Forms.CheckBox()
        Me.chkSincronismoGPS = New System.Windows.Forms.CheckBox()
        Me.nudIntervaloWakeupBT = New System.Windows.Forms.NumericUpDown()
        Me.lblIntervaloWakeupBT = New System.Windows.Forms.Label()
        Me.txtOffsetSincronismo = New System.Windows.Forms.TextBox()
        Me.nudOffsetSincronismoGPS = New System.Windows.Forms.NumericUpDown()
        Me.nudMinCalidadGPS = New System.Windows.Forms.NumericUpDown()
        Me.nudMinSatelites = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxGPSOff = New System.Windows.Forms.NumericUpDown()
        Me.nudMaxGPSOn = New System.Windows.Forms.NumericUpDown()
        Me.nudPasswordInfrarojos = New System.Windows.Forms.NumericUpDown()
        Me.nudEscaneoInfrarojo = New System.Windows.Forms.NumericUpDown()
        Me.nudDuracionTelemandoIRDA = New System.Windows.Forms.NumericUpDown()
        Me.nudDuracionWakeupBT = New System.Windows.Forms.NumericUpDown()
        Me.nudTiempoPulsoSincro = New System.Windows.Forms.NumericUpDown()
        Me.cmbTipoMensaje6 = New System.Windows.Forms.ComboBox()
        Me.cmbFuncionalidad2Puerto = New System.Windows.Forms.ComboBox()
        Me.chkGsmPresente = New System.Windows.Forms.CheckBox()
        Me.lblTipoMensaje6 = New System.Windows.Forms.Label()
        Me.lblFuncionalidad2Puerto = New System.Windows.Forms.Label()
        Me.lblIntervaloWakeupBTUnidades = New System.Windows.Forms.Label()
        Me.lblDuracionWakeupBTUnidades = New System.Windows.Forms.Label()
        Me.lblDuracionTelemandoIRDAUnidades = New System.Windows.Forms.Label()
        Me.lblOffsetSincronismoGPSseg = New System.Windows.Forms.Label()
        Me.lblEscaneoInfrarojoUnidades = New System.Windows.Forms.Label()
        Me.lblOffsetSincronismoGPS = New System.Windows.Forms.Label()
        Me.lblMinCalidadGPS = New System.Windows.Forms.Label()
        Me.lblMinSatelites = New System.Windows.Forms.Label()
        Me.lblMaxGPSOff = New System.Windows.Forms.Label()
        Me.lblMaxGPSOffUnidades = New System.Windows.Forms.Label()
        Me.lblMaxGPSOnUnidades = New System.Windows.Forms.Label()
        Me.lblMaxGPSOn = New System.Windows.Forms.Label()
        Me.lblPasswordInfrarojos = New System.Windows.Forms.Label()
        Me.lblEscaneoInfrarojo = New System.Windows.Forms.Label()
        Me.lblTiempoPulsoSincroUnidades = New System.Windows.Forms.Label()
        Me.lblOffsetSincronismoseg = New System.Windows.Forms.Label()
        Me.lblDuracionWakeupBT = New System.Windows.Forms.Label()
        Me.lblTiempoPulsoSincro = New System.Windows.Forms.Label()
        Me.lblDuracionTelemandoIRDA = New System.Windows.Forms.Label()
        Me.lblOffsetSincronismo = New System.Windows.Forms.Label()
        Me.tabTelemando = New System.Windows.Forms.TabPage()
        Me.grbExternas = New System.Windows.Forms.GroupBox()
        Me.lblExterna2 = New System.Windows.Forms.Label()
        Me.lblEstadoExterna = New System.Windows.Forms.Label()
        Me.lblTipoExterna = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTemporizacionExterna = New System.Windows.Forms.Label()
        Me.lblExterna1 = New System.Windows.Forms.Label()
        Me.cmbReposoExterna2 = New System.Windows.Forms.ComboBox()
        Me.cmbReposoExterna1 = New System.Windows.Forms.ComboBox()
        Me.cmbTipoExterna2 = New System.Windows.Forms.ComboBox()
        Me.nudTemporizacionExterna2 = New System.Windows.Forms.NumericUpDown()
        Me.cmbTipoExterna1 = New System.Windows.Forms.ComboBox()
        Me.nudTemporizacionExterna1 = New System.Windows.Forms.NumericUpDown()
        Me.FrameTelemando = New System.Windows.Forms.GroupBox()
        Me.CLeerAlarmasTelemando = New System.Windows.Forms.Button()
        Me.btnTestBateria = New System.Windows.Forms.Button()
        Me.btnForzarApagado = New System.Windows.Forms.Button()
        Me.btnForzarEncendido = New System.Windows.Forms.Button()
        Me.btnFotocelula = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.imageLedVerdeEntrada2 = New System.Windows.Forms.PictureBox()
        Me.imageLedVerdeEntrada1 = New System.Windows.Forms.PictureBox()
        Me.txtEstadoEntrada2 = New System.Windows.Forms.TextBox()
        Me.txtEstadoEntrada1 = New System.Windows.Forms.TextBox()
        Me.ImageLedVerdeSobretensionBateria = New System.Windows.Forms.PictureBox()
        Me.ImageLedRojoSobretensionBateria = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me._Ttemperatura_1 = New System.Windows.Forms.TextBox()
        Me._TCorrienteActualLed_1 = New System.Windows.Forms.TextBox()
        Me._TICorrientePanel_1 = New System.Windows.Forms.TextBox()
        Me._TITensionBateria_1 = New System.Windows.Forms.TextBox()
        Me.TEstadoAlarmaNocheDia = New System.Windows.Forms.TextBox()
        Me.ImageLedVerdeAlarmaTemperatura = New System.Windows.Forms.PictureBox()
        Me._LabelUnidades_32 = New System.Windows.Forms.Label()
        Me.ImageLedRojoAlarmaTemperatura = New System.Windows.Forms.PictureBox()
        Me.lblEstadoAlarmaEntrada2 = New System.Windows.Forms.Label()
        Me.lblEstadoAlarmaEntrada1 = New System.Windows.Forms.Label()
        Me.lblSobretensionBateria = New System.Windows.Forms.Label()
        Me._Label_52 = New System.Windows.Forms.Label()
        Me.ImageLedVerdeAlarmaConsumoAltoPanel = New System.Windows.Forms.PictureBox()
        Me.ImageLedVerdeAlarmaConsumoBajoPanel = New System.Windows.Forms.PictureBox()
        Me.ImageLedVerdeAlarmaConsumoBajoCorona = New System.Windows.Forms.PictureBox()
        Me.ImageLedVerdeAlarmaBateriaBaja = New System.Windows.Forms.PictureBox()
        Me._LabelUnidades_30 = New System.Windows.Forms.Label()
        Me._LabelUnidades_29 = New System.Windows.Forms.Label()
        Me._LabelUnidades_28 = New System.Windows.Forms.Label()
        Me._Label_50 = New System.Windows.Forms.Label()
        Me._Label_49 = New System.Windows.Forms.Label()
        Me._Label_48 = New System.Windows.Forms.Label()
        Me._Label_47 = New System.Windows.Forms.Label()
        Me._Label_46 = New System.Windows.Forms.Label()
        Me.ImageLedRojoAlarmaConsumoAltoPanel = New System.Windows.Forms.PictureBox()
        Me.ImageLedRojoAlarmaConsumoBajoPanel = New System.Windows.Forms.PictureBox()
        Me.ImageLedRojoAlarmaConsumoBajoCorona = New System.Windows.Forms.PictureBox()
        Me.ImageLedRojoAlarmaBateriaBaja = New System.Windows.Forms.PictureBox()
        Me.imageLedRojoEntrada1 = New System.Windows.Forms.PictureBox()
        Me.imageLedRojoEntrada2 = New System.Windows.Forms.PictureBox()
        Me.tabConfiguracion = New System.Windows.Forms.TabPage()
        Me._FrameP_5 = New System.Windows.Forms.GroupBox()
        Me.cmbListaPuertos = New System.Windows.Forms.ComboBox()
        Me.ComboIdioma = New System.Windows.Forms.ComboBox()
        Me._Label_24 = New System.Windows.Forms.Label()
        Me._Label_17 = New System.Windows.Forms.Label()
        Me.tabVisualizacion = New System.Windows.Forms.TabPage()
        Me._FrameP_6 = New System.Windows.Forms.GroupBox()
        Me.btnIniciarMF12 = New System.Windows.Forms.Button()
        Me.txtFactorConversionCorrienteMF12 = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_12 = New System.Windows.Forms.CheckBox()
        Me.txtVPWMAplicado = New System.Windows.Forms.TextBox()
        Me.btnActivarDebugGPS = New System.Windows.Forms.Button()
        Me.btnActivarDebugAis = New System.Windows.Forms.Button()
        Me.btnCatalepsia = New System.Windows.Forms.Button()
        Me.txtVCorrienteLeds = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_1 = New System.Windows.Forms.CheckBox()
        Me.txtVMinutosHibernacion = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_11 = New System.Windows.Forms.CheckBox()
        Me.btnLeerInstantaneos = New System.Windows.Forms.Button()
        Me._CheckInterrogar_9 = New System.Windows.Forms.CheckBox()
        Me.txtVTemperatura = New System.Windows.Forms.TextBox()
        Me.txtVFaseAbsorcion = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_8 = New System.Windows.Forms.CheckBox()
        Me.txtVPWMBateria = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_7 = New System.Windows.Forms.CheckBox()
        Me.txtVFormula3 = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_6 = New System.Windows.Forms.CheckBox()
        Me.txtVFormula2 = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_5 = New System.Windows.Forms.CheckBox()
        Me.txtVFormula1 = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_4 = New System.Windows.Forms.CheckBox()
        Me.txtVFaseBateria = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_3 = New System.Windows.Forms.CheckBox()
        Me.txtVCorrientePanel = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_2 = New System.Windows.Forms.CheckBox()
        Me.txtVCorrienteLed = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_10 = New System.Windows.Forms.CheckBox()
        Me.txtVTensionBateria = New System.Windows.Forms.TextBox()
        Me._CheckInterrogar_0 = New System.Windows.Forms.CheckBox()
        Me.TTabla = New System.Windows.Forms.TextBox()
        Me._Label_30 = New System.Windows.Forms.Label()
        Me._LabelUnidades_34 = New System.Windows.Forms.Label()
        Me._LabelUnidades_25 = New System.Windows.Forms.Label()
        Me._LabelUnidades_23 = New System.Windows.Forms.Label()
        Me._LabelUnidades_22 = New System.Windows.Forms.Label()
        Me._LabelUnidades_0 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.txtSemanaFabricacion = New System.Windows.Forms.TextBox()
        Me.txtAnyoFabricacion = New System.Windows.Forms.TextBox()
        Me.txtNumSerieFabricacion = New System.Windows.Forms.TextBox()
        Me.txtIdentificacion = New System.Windows.Forms.TextBox()
        Me.txtModelo = New System.Windows.Forms.TextBox()
        Me.txtIdentificadorPautas = New System.Windows.Forms.TextBox()
        Me.txtHardwaredestellador = New System.Windows.Forms.TextBox()
        Me.txtVersionFirmware = New System.Windows.Forms.TextBox()
        Me.txtNumeroID = New System.Windows.Forms.TextBox()
        Me.lblSemanaFabricacion = New System.Windows.Forms.Label()
        Me.lblAnyoFabricacion = New System.Windows.Forms.Label()
        Me.lblNumSerieFabricacion = New System.Windows.Forms.Label()
        Me.lblIdentificacion = New System.Windows.Forms.Label()
        Me.lblIdentificadorPautas = New System.Windows.Forms.Label()
        Me.lblHardwaredestellador = New System.Windows.Forms.Label()
        Me.lblVersionFirmware = New System.Windows.Forms.Label()
        Me.lblModelo = New System.Windows.Forms.Label()
        Me.lblNumeroID = New System.Windows.Forms.Label()
        Me.btnAbrir = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.btnEscribir = New System.Windows.Forms.Button()
        Me.comActivo = New System.IO.Ports.SerialPort(Me.components)
        Me.BarraEstado = New System.Windows.Forms.StatusStrip()
        Me.tssEstado = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pbarEstadoComunicaciones = New System.Windows.Forms.ToolStripProgressBar()
        Me.lblEstadoComunicaciones = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnFirmware = New System.Windows.Forms.Button()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnTestAutomatico = New System.Windows.Forms.Button()
        Me.btnTestAutomaticoMF1204 = New System.Windows.Forms.Button()
        Me.ofdAbrir = New System.Windows.Forms.OpenFileDialog()
        Me.sfdGuardar = New System.Windows.Forms.SaveFileDialog()
        Me.btnAyuda = New System.Windows.Forms.Button()
        Me.btnTransmitirUsuario = New System.Windows.Forms.Button()
        Me.btnEditarRitmos = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.btnMedidorDac = New System.Windows.Forms.Button()
        Me.btnEstablecerParametroXDefecto = New System.Windows.Forms.Button()
        Me.btnRestaurarXDefecto = New System.Windows.Forms.Button()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.tabPrincipal.SuspendLayout()
        Me.tabFotocelula.SuspendLayout()
        Me.gbxFotocelula.SuspendLayout()
        CType(Me.nudRetardoFotocelula, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLuzBalizaOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLuzBalizaOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAlimentacion.SuspendLayout()
        Me.gbxAlimentacion.SuspendLayout()
        CType(Me.nudAlarmaTemperaturaMaxima, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAjusteFinoTensionBateria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTiempoAbsorcion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMuestreoBateria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDestellos.SuspendLayout()
        Me._FrameP_3.SuspendLayout()
        CType(Me.nudNumeroDestellosaEjecutar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNumeroDestellosaEjecutar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTiempoAutoSleep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAtenuacionNocturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNivelLuminosidad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPorcentajePWMResidual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIntensidadLed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabComunicaciones.SuspendLayout()
        Me._FrameP_4.SuspendLayout()
        CType(Me.nudIntervaloWakeupBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOffsetSincronismoGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinCalidadGPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMinSatelites, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxGPSOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxGPSOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPasswordInfrarojos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudEscaneoInfrarojo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDuracionTelemandoIRDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDuracionWakeupBT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTiempoPulsoSincro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTelemando.SuspendLayout()
        Me.grbExternas.SuspendLayout()
        CType(Me.nudTemporizacionExterna2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTemporizacionExterna1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameTelemando.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.imageLedVerdeEntrada2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageLedVerdeEntrada1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeSobretensionBateria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoSobretensionBateria, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeAlarmaTemperatura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoAlarmaTemperatura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeAlarmaConsumoAltoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeAlarmaConsumoBajoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeAlarmaConsumoBajoCorona, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedVerdeAlarmaBateriaBaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoAlarmaConsumoAltoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoAlarmaConsumoBajoPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoAlarmaConsumoBajoCorona, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageLedRojoAlarmaBateriaBaja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageLedRojoEntrada1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageLedRojoEntrada2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabConfiguracion.SuspendLayout()
        Me._FrameP_5.SuspendLayout()
        Me.tabVisualizacion.SuspendLayout()
        Me._FrameP_6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.BarraEstado.SuspendLayout()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabPrincipal
        '
        Me.tabPrincipal.Controls.Add(Me.tabFotocelula)
        Me.tabPrincipal.Controls.Add(Me.tabAlimentacion)
        Me.tabPrincipal.Controls.Add(Me.tabDestellos)
        Me.tabPrincipal.Controls.Add(Me.tabComunicaciones)
        Me.tabPrincipal.Controls.Add(Me.tabTelemando)
        Me.tabPrincipal.Controls.Add(Me.tabConfiguracion)
        Me.tabPrincipal.Controls.Add(Me.tabVisualizacion)
        Me.tabPrincipal.Location = New System.Drawing.Point(202, 12)
        Me.tabPrincipal.Name = "tabPrincipal"
        Me.tabPrincipal.SelectedIndex = 0
        Me.tabPrincipal.Size = New System.Drawing.Size(508, 404)
        Me.tabPrincipal.TabIndex = 0
        '
        'tabFotocelula
        '
        Me.tabFotocelula.BackColor = System.Drawing.SystemColors.Control
        Me.tabFotocelula.Controls.Add(Me.gbxFotocelula)
        Me.tabFotocelula.Location = New System.Drawing.Point(4, 22)
        Me.tabFotocelula.Name = "tabFotocelula"
        Me.tabFotocelula.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFotocelula.Size = New System.Drawing.Size(500, 378)
        Me.tabFotocelula.TabIndex = 0
        Me.tabFotocelula.Text = " Fotocélula"
        '
        'gbxFotocelula
        '
        Me.gbxFotocelula.BackColor = System.Drawing.SystemColors.Control
        Me.gbxFotocelula.Controls.Add(Me.nudRetardoFotocelula)
        Me.gbxFotocelula.Controls.Add(Me.nudLuzBalizaOff)
        Me.gbxFotocelula.Controls.Add(Me.nudLuzBalizaOn)
        Me.gbxFotocelula.Controls.Add(Me.txtLuxOFFAD)
        Me.gbxFotocelula.Controls.Add(Me.txtLuxONAD)
        Me.gbxFotocelula.Controls.Add(Me.lblsegRetardoFotocelula)
        Me.gbxFotocelula.Controls.Add(Me.lblLuxBalizaoff)
        Me.gbxFotocelula.Controls.Add(Me.lblLuxBalizaon)
        Me.gbxFotocelula.Controls.Add(Me.lblRetardoFotocelula)
        Me.gbxFotocelula.Controls.Add(Me.lblLuzBalizaOn)
        Me.gbxFotocelula.Controls.Add(Me.lblLuzBalizaOff)
        Me.gbxFotocelula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbxFotocelula.Location = New System.Drawing.Point(10, 10)
        Me.gbxFotocelula.Name = "gbxFotocelula"
        Me.gbxFotocelula.Padding = New System.Windows.Forms.Padding(0)
        Me.gbxFotocelula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbxFotocelula.Size = New System.Drawing.Size(480, 355)
        Me.gbxFotocelula.TabIndex = 4
        Me.gbxFotocelula.TabStop = False
        Me.gbxFotocelula.Text = "  Fotocelula  "
        '
        'nudRetardoFotocelula
        '
        Me.nudRetardoFotocelula.Location = New System.Drawing.Point(136, 72)
        Me.nudRetardoFotocelula.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudRetardoFotocelula.Name = "nudRetardoFotocelula"
        Me.nudRetardoFotocelula.Size = New System.Drawing.Size(49, 20)
        Me.nudRetardoFotocelula.TabIndex = 220
        '
        'nudLuzBalizaOff
        '
        Me.nudLuzBalizaOff.Location = New System.Drawing.Point(136, 48)
        Me.nudLuzBalizaOff.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLuzBalizaOff.Name = "nudLuzBalizaOff"
        Me.nudLuzBalizaOff.Size = New System.Drawing.Size(49, 20)
        Me.nudLuzBalizaOff.TabIndex = 220
        '
        'nudLuzBalizaOn
        '
        Me.nudLuzBalizaOn.Location = New System.Drawing.Point(136, 24)
        Me.nudLuzBalizaOn.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudLuzBalizaOn.Name = "nudLuzBalizaOn"
        Me.nudLuzBalizaOn.Size = New System.Drawing.Size(49, 20)
        Me.nudLuzBalizaOn.TabIndex = 220
        '
        'txtLuxOFFAD
        '
        Me.txtLuxOFFAD.AcceptsReturn = True
        Me.txtLuxOFFAD.BackColor = System.Drawing.SystemColors.Window
        Me.txtLuxOFFAD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLuxOFFAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLuxOFFAD.Location = New System.Drawing.Point(257, 52)
        Me.txtLuxOFFAD.MaxLength = 0
        Me.txtLuxOFFAD.Name = "txtLuxOFFAD"
        Me.txtLuxOFFAD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLuxOFFAD.Size = New System.Drawing.Size(49, 20)
        Me.txtLuxOFFAD.TabIndex = 135
        '
        'txtLuxONAD
        '
        Me.txtLuxONAD.AcceptsReturn = True
        Me.txtLuxONAD.BackColor = System.Drawing.SystemColors.Window
        Me.txtLuxONAD.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLuxONAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLuxONAD.Location = New System.Drawing.Point(257, 28)
        Me.txtLuxONAD.MaxLength = 0
        Me.txtLuxONAD.Name = "txtLuxONAD"
        Me.txtLuxONAD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLuxONAD.Size = New System.Drawing.Size(49, 20)
        Me.txtLuxONAD.TabIndex = 134
        '
        'lblsegRetardoFotocelula
        '
        Me.lblsegRetardoFotocelula.BackColor = System.Drawing.SystemColors.Control
        Me.lblsegRetardoFotocelula.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsegRetardoFotocelula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsegRetardoFotocelula.Location = New System.Drawing.Point(194, 73)
        Me.lblsegRetardoFotocelula.Name = "lblsegRetardoFotocelula"
        Me.lblsegRetardoFotocelula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsegRetardoFotocelula.Size = New System.Drawing.Size(25, 17)
        Me.lblsegRetardoFotocelula.TabIndex = 80
        Me.lblsegRetardoFotocelula.Text = "s."
        '
        'lblLuxBalizaoff
        '
        Me.lblLuxBalizaoff.BackColor = System.Drawing.SystemColors.Control
        Me.lblLuxBalizaoff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLuxBalizaoff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLuxBalizaoff.Location = New System.Drawing.Point(194, 47)
        Me.lblLuxBalizaoff.Name = "lblLuxBalizaoff"
        Me.lblLuxBalizaoff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLuxBalizaoff.Size = New System.Drawing.Size(34, 19)
        Me.lblLuxBalizaoff.TabIndex = 79
        Me.lblLuxBalizaoff.Text = "Lux."
        '
        'lblLuxBalizaon
        '
        Me.lblLuxBalizaon.BackColor = System.Drawing.SystemColors.Control
        Me.lblLuxBalizaon.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLuxBalizaon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLuxBalizaon.Location = New System.Drawing.Point(194, 27)
        Me.lblLuxBalizaon.Name = "lblLuxBalizaon"
        Me.lblLuxBalizaon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLuxBalizaon.Size = New System.Drawing.Size(34, 15)
        Me.lblLuxBalizaon.TabIndex = 78
        Me.lblLuxBalizaon.Text = "Lux."
        '
        'lblRetardoFotocelula
        '
        Me.lblRetardoFotocelula.BackColor = System.Drawing.SystemColors.Control
        Me.lblRetardoFotocelula.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRetardoFotocelula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRetardoFotocelula.Location = New System.Drawing.Point(25, 74)
        Me.lblRetardoFotocelula.Name = "lblRetardoFotocelula"
        Me.lblRetardoFotocelula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRetardoFotocelula.Size = New System.Drawing.Size(129, 17)
        Me.lblRetardoFotocelula.TabIndex = 13
        Me.lblRetardoFotocelula.Text = "Retardo fotocelula :"
        '
        'lblLuzBalizaOn
        '
        Me.lblLuzBalizaOn.BackColor = System.Drawing.SystemColors.Control
        Me.lblLuzBalizaOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLuzBalizaOn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLuzBalizaOn.Location = New System.Drawing.Point(25, 27)
        Me.lblLuzBalizaOn.Name = "lblLuzBalizaOn"
        Me.lblLuzBalizaOn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLuzBalizaOn.Size = New System.Drawing.Size(129, 17)
        Me.lblLuzBalizaOn.TabIndex = 12
        Me.lblLuzBalizaOn.Text = "Nivel luz" & ChrW(160) & " baliza ON :"
        '
        'lblLuzBalizaOff
        '
        Me.lblLuzBalizaOff.BackColor = System.Drawing.SystemColors.Control
        Me.lblLuzBalizaOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLuzBalizaOff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLuzBalizaOff.Location = New System.Drawing.Point(25, 50)
        Me.lblLuzBalizaOff.Name = "lblLuzBalizaOff"
        Me.lblLuzBalizaOff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLuzBalizaOff.Size = New System.Drawing.Size(121, 17)
        Me.lblLuzBalizaOff.TabIndex = 11
        Me.lblLuzBalizaOff.Text = "Nivel luz" & ChrW(160) & " baliza OFF :"
        '
        'tabAlimentacion
        '
        Me.tabAlimentacion.BackColor = System.Drawing.SystemColors.Control
        Me.tabAlimentacion.Controls.Add(Me.gbxAlimentacion)
        Me.tabAlimentacion.Location = New System.Drawing.Point(4, 22)
        Me.tabAlimentacion.Name = "tabAlimentacion"
        Me.tabAlimentacion.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAlimentacion.Size = New System.Drawing.Size(500, 378)
        Me.tabAlimentacion.TabIndex = 1
        Me.tabAlimentacion.Text = " Alimentación "
        '
        'gbxAlimentacion
        '
        Me.gbxAlimentacion.BackColor = System.Drawing.SystemColors.Control
        Me.gbxAlimentacion.Controls.Add(Me.nudAlarmaTemperaturaMaxima)
        Me.gbxAlimentacion.Controls.Add(Me.nudAjusteFinoTensionBateria)
        Me.gbxAlimentacion.Controls.Add(Me.nudTiempoAbsorcion)
        Me.gbxAlimentacion.Controls.Add(Me.nudMuestreoBateria)
        Me.gbxAlimentacion.Controls.Add(Me.cmbTipoBaliza)
        Me.gbxAlimentacion.Controls.Add(Me.txtHorasPicoDia)
        Me.gbxAlimentacion.Controls.Add(Me.txtMinConsumoLed)
        Me.gbxAlimentacion.Controls.Add(Me.txtMaxConsumoLed)
        Me.gbxAlimentacion.Controls.Add(Me.txtMaxCorrientePanel)
        Me.gbxAlimentacion.Controls.Add(Me.txtTestBateria)
        Me.gbxAlimentacion.Controls.Add(Me.txtFactorC)
        Me.gbxAlimentacion.Controls.Add(Me.txtFactorB)
        Me.gbxAlimentacion.Controls.Add(Me.txtVFlotacion)
        Me.gbxAlimentacion.Controls.Add(Me.txtVBoost)
        Me.gbxAlimentacion.Controls.Add(Me.txtVMinFlotacion)
        Me.gbxAlimentacion.Controls.Add(Me.txtAutoDeteccion24V)
        Me.gbxAlimentacion.Controls.Add(Me.txtAutoDeteccion6V)
        Me.gbxAlimentacion.Controls.Add(Me.txtFactorA)
        Me.gbxAlimentacion.Controls.Add(Me.lblTipoBaliza)
        Me.gbxAlimentacion.Controls.Add(Me.lblHorasPicoDia)
        Me.gbxAlimentacion.Controls.Add(Me.lblHorasPicoDiaUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAlarmaTemperaturaMaximaUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAlarmaTemperaturaMaxima)
        Me.gbxAlimentacion.Controls.Add(Me.lblMinConsumoLedUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblMaxConsumoLedUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblMaxCorrientePanelUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAjusteFinoTensionBateriaUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAutoDeteccion24VUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAutoDeteccion6VUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblTestBateriaUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblVMinFlotacionUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblVFlotacionUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblVBoostUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblTiempoAbsorcionUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblMuestreoBateriaUnidades)
        Me.gbxAlimentacion.Controls.Add(Me.lblAjusteFinoTensionBateria)
        Me.gbxAlimentacion.Controls.Add(Me.lblMinConsumoLed)
        Me.gbxAlimentacion.Controls.Add(Me.lblMaxConsumoLed)
        Me.gbxAlimentacion.Controls.Add(Me.lblMaxCorrientePanel)
        Me.gbxAlimentacion.Controls.Add(Me.lblTestBateria)
        Me.gbxAlimentacion.Controls.Add(Me.lblFactorB)
        Me.gbxAlimentacion.Controls.Add(Me.lblFactorC)
        Me.gbxAlimentacion.Controls.Add(Me.lblFactorA)
        Me.gbxAlimentacion.Controls.Add(Me.lblVFlotacion)
        Me.gbxAlimentacion.Controls.Add(Me.lblVBoost)
        Me.gbxAlimentacion.Controls.Add(Me.lblVMinFlotacion)
        Me.gbxAlimentacion.Controls.Add(Me.lblTiempoAbsorcion)
        Me.gbxAlimentacion.Controls.Add(Me.lblAutoDeteccion24V)
        Me.gbxAlimentacion.Controls.Add(Me.lblAutoDeteccion6V)
        Me.gbxAlimentacion.Controls.Add(Me.lblMuestreoBateria)
        Me.gbxAlimentacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbxAlimentacion.Location = New System.Drawing.Point(10, 10)
        Me.gbxAlimentacion.Name = "gbxAlimentacion"
        Me.gbxAlimentacion.Padding = New System.Windows.Forms.Padding(0)
        Me.gbxAlimentacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbxAlimentacion.Size = New System.Drawing.Size(480, 355)
        Me.gbxAlimentacion.TabIndex = 40
        Me.gbxAlimentacion.TabStop = False
        Me.gbxAlimentacion.Text = "Alimentacion"
        '
        'nudAlarmaTemperaturaMaxima
        '
        Me.nudAlarmaTemperaturaMaxima.Location = New System.Drawing.Point(139, 78)
        Me.nudAlarmaTemperaturaMaxima.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudAlarmaTemperaturaMaxima.Name = "nudAlarmaTemperaturaMaxima"
        Me.nudAlarmaTemperaturaMaxima.Size = New System.Drawing.Size(49, 20)
        Me.nudAlarmaTemperaturaMaxima.TabIndex = 220
        '
        'nudAjusteFinoTensionBateria
        '
        Me.nudAjusteFinoTensionBateria.Location = New System.Drawing.Point(385, 25)
        Me.nudAjusteFinoTensionBateria.Maximum = New Decimal(New Integer() {127, 0, 0, 0})
        Me.nudAjusteFinoTensionBateria.Minimum = New Decimal(New Integer() {127, 0, 0, -2147483648})
        Me.nudAjusteFinoTensionBateria.Name = "nudAjusteFinoTensionBateria"
        Me.nudAjusteFinoTensionBateria.Size = New System.Drawing.Size(49, 20)
        Me.nudAjusteFinoTensionBateria.TabIndex = 220
        '
        'nudTiempoAbsorcion
        '
        Me.nudTiempoAbsorcion.Location = New System.Drawing.Point(385, 52)
        Me.nudTiempoAbsorcion.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTiempoAbsorcion.Name = "nudTiempoAbsorcion"
        Me.nudTiempoAbsorcion.Size = New System.Drawing.Size(49, 20)
        Me.nudTiempoAbsorcion.TabIndex = 220
        '
        'nudMuestreoBateria
        '
        Me.nudMuestreoBateria.Location = New System.Drawing.Point(385, 193)
        Me.nudMuestreoBateria.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudMuestreoBateria.Name = "nudMuestreoBateria"
        Me.nudMuestreoBateria.Size = New System.Drawing.Size(49, 20)
        Me.nudMuestreoBateria.TabIndex = 220
        Me.nudMuestreoBateria.Visible = False
        '
        'cmbTipoBaliza
        '
        Me.cmbTipoBaliza.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.cmbTipoBaliza.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoBaliza.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoBaliza.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoBaliza.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoBaliza.Location = New System.Drawing.Point(139, 158)
        Me.cmbTipoBaliza.Name = "cmbTipoBaliza"
        Me.cmbTipoBaliza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoBaliza.Size = New System.Drawing.Size(97, 21)
        Me.cmbTipoBaliza.TabIndex = 210
        '
        'txtHorasPicoDia
        '
        Me.txtHorasPicoDia.AcceptsReturn = True
        Me.txtHorasPicoDia.BackColor = System.Drawing.SystemColors.Window
        Me.txtHorasPicoDia.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHorasPicoDia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHorasPicoDia.Location = New System.Drawing.Point(139, 132)
        Me.txtHorasPicoDia.MaxLength = 0
        Me.txtHorasPicoDia.Name = "txtHorasPicoDia"
        Me.txtHorasPicoDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHorasPicoDia.Size = New System.Drawing.Size(49, 20)
        Me.txtHorasPicoDia.TabIndex = 184
        '
        'txtMinConsumoLed
        '
        Me.txtMinConsumoLed.AcceptsReturn = True
        Me.txtMinConsumoLed.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinConsumoLed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMinConsumoLed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinConsumoLed.Location = New System.Drawing.Point(139, 51)
        Me.txtMinConsumoLed.MaxLength = 0
        Me.txtMinConsumoLed.Name = "txtMinConsumoLed"
        Me.txtMinConsumoLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinConsumoLed.Size = New System.Drawing.Size(49, 20)
        Me.txtMinConsumoLed.TabIndex = 70
        '
        'txtMaxConsumoLed
        '
        Me.txtMaxConsumoLed.AcceptsReturn = True
        Me.txtMaxConsumoLed.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxConsumoLed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxConsumoLed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxConsumoLed.Location = New System.Drawing.Point(139, 24)
        Me.txtMaxConsumoLed.MaxLength = 0
        Me.txtMaxConsumoLed.Name = "txtMaxConsumoLed"
        Me.txtMaxConsumoLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxConsumoLed.Size = New System.Drawing.Size(49, 20)
        Me.txtMaxConsumoLed.TabIndex = 68
        '
        'txtMaxCorrientePanel
        '
        Me.txtMaxCorrientePanel.AcceptsReturn = True
        Me.txtMaxCorrientePanel.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxCorrientePanel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxCorrientePanel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxCorrientePanel.Location = New System.Drawing.Point(139, 105)
        Me.txtMaxCorrientePanel.MaxLength = 0
        Me.txtMaxCorrientePanel.Name = "txtMaxCorrientePanel"
        Me.txtMaxCorrientePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxCorrientePanel.Size = New System.Drawing.Size(49, 20)
        Me.txtMaxCorrientePanel.TabIndex = 66
        '
        'txtTestBateria
        '
        Me.txtTestBateria.AcceptsReturn = True
        Me.txtTestBateria.BackColor = System.Drawing.SystemColors.Window
        Me.txtTestBateria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTestBateria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestBateria.Location = New System.Drawing.Point(139, 186)
        Me.txtTestBateria.MaxLength = 0
        Me.txtTestBateria.Name = "txtTestBateria"
        Me.txtTestBateria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestBateria.Size = New System.Drawing.Size(49, 20)
        Me.txtTestBateria.TabIndex = 50
        '
        'txtFactorC
        '
        Me.txtFactorC.AcceptsReturn = True
        Me.txtFactorC.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactorC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactorC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactorC.Location = New System.Drawing.Point(139, 267)
        Me.txtFactorC.MaxLength = 0
        Me.txtFactorC.Name = "txtFactorC"
        Me.txtFactorC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactorC.Size = New System.Drawing.Size(49, 20)
        Me.txtFactorC.TabIndex = 49
        '
        'txtFactorB
        '
        Me.txtFactorB.AcceptsReturn = True
        Me.txtFactorB.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactorB.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactorB.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactorB.Location = New System.Drawing.Point(139, 240)
        Me.txtFactorB.MaxLength = 0
        Me.txtFactorB.Name = "txtFactorB"
        Me.txtFactorB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactorB.Size = New System.Drawing.Size(49, 20)
        Me.txtFactorB.TabIndex = 48
        '
        'txtVFlotacion
        '
        Me.txtVFlotacion.AcceptsReturn = True
        Me.txtVFlotacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtVFlotacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVFlotacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVFlotacion.Location = New System.Drawing.Point(385, 105)
        Me.txtVFlotacion.MaxLength = 0
        Me.txtVFlotacion.Name = "txtVFlotacion"
        Me.txtVFlotacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVFlotacion.Size = New System.Drawing.Size(49, 20)
        Me.txtVFlotacion.TabIndex = 47
        '
        'txtVBoost
        '
        Me.txtVBoost.AcceptsReturn = True
        Me.txtVBoost.BackColor = System.Drawing.SystemColors.Window
        Me.txtVBoost.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVBoost.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVBoost.Location = New System.Drawing.Point(385, 78)
        Me.txtVBoost.MaxLength = 0
        Me.txtVBoost.Name = "txtVBoost"
        Me.txtVBoost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVBoost.Size = New System.Drawing.Size(49, 20)
        Me.txtVBoost.TabIndex = 46
        '
        'txtVMinFlotacion
        '
        Me.txtVMinFlotacion.AcceptsReturn = True
        Me.txtVMinFlotacion.BackColor = System.Drawing.SystemColors.Window
        Me.txtVMinFlotacion.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVMinFlotacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVMinFlotacion.Location = New System.Drawing.Point(385, 132)
        Me.txtVMinFlotacion.MaxLength = 0
        Me.txtVMinFlotacion.Name = "txtVMinFlotacion"
        Me.txtVMinFlotacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVMinFlotacion.Size = New System.Drawing.Size(49, 20)
        Me.txtVMinFlotacion.TabIndex = 45
        '
        'txtAutoDeteccion24V
        '
        Me.txtAutoDeteccion24V.AcceptsReturn = True
        Me.txtAutoDeteccion24V.BackColor = System.Drawing.SystemColors.Window
        Me.txtAutoDeteccion24V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAutoDeteccion24V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAutoDeteccion24V.Location = New System.Drawing.Point(139, 321)
        Me.txtAutoDeteccion24V.MaxLength = 0
        Me.txtAutoDeteccion24V.Name = "txtAutoDeteccion24V"
        Me.txtAutoDeteccion24V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAutoDeteccion24V.Size = New System.Drawing.Size(49, 20)
        Me.txtAutoDeteccion24V.TabIndex = 43
        '
        'txtAutoDeteccion6V
        '
        Me.txtAutoDeteccion6V.AcceptsReturn = True
        Me.txtAutoDeteccion6V.BackColor = System.Drawing.SystemColors.Window
        Me.txtAutoDeteccion6V.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAutoDeteccion6V.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAutoDeteccion6V.Location = New System.Drawing.Point(139, 294)
        Me.txtAutoDeteccion6V.MaxLength = 0
        Me.txtAutoDeteccion6V.Name = "txtAutoDeteccion6V"
        Me.txtAutoDeteccion6V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAutoDeteccion6V.Size = New System.Drawing.Size(49, 20)
        Me.txtAutoDeteccion6V.TabIndex = 42
        '
        'txtFactorA
        '
        Me.txtFactorA.AcceptsReturn = True
        Me.txtFactorA.BackColor = System.Drawing.SystemColors.Window
        Me.txtFactorA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFactorA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFactorA.Location = New System.Drawing.Point(139, 213)
        Me.txtFactorA.MaxLength = 0
        Me.txtFactorA.Name = "txtFactorA"
        Me.txtFactorA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFactorA.Size = New System.Drawing.Size(49, 20)
        Me.txtFactorA.TabIndex = 40
        '
        'lblTipoBaliza
        '
        Me.lblTipoBaliza.AutoSize = True
        Me.lblTipoBaliza.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoBaliza.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoBaliza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipoBaliza.Location = New System.Drawing.Point(14, 162)
        Me.lblTipoBaliza.Name = "lblTipoBaliza"
        Me.lblTipoBaliza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoBaliza.Size = New System.Drawing.Size(64, 13)
        Me.lblTipoBaliza.TabIndex = 211
        Me.lblTipoBaliza.Text = "Tipo baliza :"
        '
        'lblHorasPicoDia
        '
        Me.lblHorasPicoDia.AutoSize = True
        Me.lblHorasPicoDia.BackColor = System.Drawing.SystemColors.Control
        Me.lblHorasPicoDia.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHorasPicoDia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHorasPicoDia.Location = New System.Drawing.Point(14, 135)
        Me.lblHorasPicoDia.Name = "lblHorasPicoDia"
        Me.lblHorasPicoDia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHorasPicoDia.Size = New System.Drawing.Size(86, 13)
        Me.lblHorasPicoDia.TabIndex = 186
        Me.lblHorasPicoDia.Text = "Radiación solar :"
        '
        'lblHorasPicoDiaUnidades
        '
        Me.lblHorasPicoDiaUnidades.AutoSize = True
        Me.lblHorasPicoDiaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblHorasPicoDiaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHorasPicoDiaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHorasPicoDiaUnidades.Location = New System.Drawing.Point(194, 135)
        Me.lblHorasPicoDiaUnidades.Name = "lblHorasPicoDiaUnidades"
        Me.lblHorasPicoDiaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHorasPicoDiaUnidades.Size = New System.Drawing.Size(42, 13)
        Me.lblHorasPicoDiaUnidades.TabIndex = 185
        Me.lblHorasPicoDiaUnidades.Text = "Hp/día"
        '
        'lblAlarmaTemperaturaMaximaUnidades
        '
        Me.lblAlarmaTemperaturaMaximaUnidades.AutoSize = True
        Me.lblAlarmaTemperaturaMaximaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaTemperaturaMaximaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaTemperaturaMaximaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaTemperaturaMaximaUnidades.Location = New System.Drawing.Point(194, 82)
        Me.lblAlarmaTemperaturaMaximaUnidades.Name = "lblAlarmaTemperaturaMaximaUnidades"
        Me.lblAlarmaTemperaturaMaximaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaTemperaturaMaximaUnidades.Size = New System.Drawing.Size(21, 13)
        Me.lblAlarmaTemperaturaMaximaUnidades.TabIndex = 180
        Me.lblAlarmaTemperaturaMaximaUnidades.Text = "º C"
        '
        'lblAlarmaTemperaturaMaxima
        '
        Me.lblAlarmaTemperaturaMaxima.AutoSize = True
        Me.lblAlarmaTemperaturaMaxima.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaTemperaturaMaxima.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaTemperaturaMaxima.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaTemperaturaMaxima.Location = New System.Drawing.Point(14, 82)
        Me.lblAlarmaTemperaturaMaxima.Name = "lblAlarmaTemperaturaMaxima"
        Me.lblAlarmaTemperaturaMaxima.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaTemperaturaMaxima.Size = New System.Drawing.Size(107, 13)
        Me.lblAlarmaTemperaturaMaxima.TabIndex = 179
        Me.lblAlarmaTemperaturaMaxima.Text = "Temperatura alarma :"
        '
        'lblMinConsumoLedUnidades
        '
        Me.lblMinConsumoLedUnidades.AutoSize = True
        Me.lblMinConsumoLedUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinConsumoLedUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinConsumoLedUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMinConsumoLedUnidades.Location = New System.Drawing.Point(194, 54)
        Me.lblMinConsumoLedUnidades.Name = "lblMinConsumoLedUnidades"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
