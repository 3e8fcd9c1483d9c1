Partial Class frmPrincipal
    Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.lblMinConsumoLedUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinConsumoLedUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblMinConsumoLedUnidades.TabIndex = 126
        Me.lblMinConsumoLedUnidades.Text = "A."
        Me.lblMaxConsumoLedUnidades.AutoSize = True
        Me.lblMaxConsumoLedUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxConsumoLedUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxConsumoLedUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxConsumoLedUnidades.Location = New System.Drawing.Point(194, 27)
        Me.lblMaxConsumoLedUnidades.Name = "lblMaxConsumoLedUnidades"
        Me.lblMaxConsumoLedUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxConsumoLedUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblMaxConsumoLedUnidades.TabIndex = 125
        Me.lblMaxConsumoLedUnidades.Text = "A."
        Me.lblMaxCorrientePanelUnidades.AutoSize = True
        Me.lblMaxCorrientePanelUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxCorrientePanelUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxCorrientePanelUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxCorrientePanelUnidades.Location = New System.Drawing.Point(194, 108)
        Me.lblMaxCorrientePanelUnidades.Name = "lblMaxCorrientePanelUnidades"
        Me.lblMaxCorrientePanelUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxCorrientePanelUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblMaxCorrientePanelUnidades.TabIndex = 124
        Me.lblMaxCorrientePanelUnidades.Text = "A."
        Me.lblAjusteFinoTensionBateriaUnidades.AutoSize = True
        Me.lblAjusteFinoTensionBateriaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAjusteFinoTensionBateriaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAjusteFinoTensionBateriaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAjusteFinoTensionBateriaUnidades.Location = New System.Drawing.Point(436, 29)
        Me.lblAjusteFinoTensionBateriaUnidades.Name = "lblAjusteFinoTensionBateriaUnidades"
        Me.lblAjusteFinoTensionBateriaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAjusteFinoTensionBateriaUnidades.Size = New System.Drawing.Size(39, 13)
        Me.lblAjusteFinoTensionBateriaUnidades.TabIndex = 123
        Me.lblAjusteFinoTensionBateriaUnidades.Text = "uc a/d"
        Me.lblAutoDeteccion24VUnidades.AutoSize = True
        Me.lblAutoDeteccion24VUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAutoDeteccion24VUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoDeteccion24VUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoDeteccion24VUnidades.Location = New System.Drawing.Point(194, 325)
        Me.lblAutoDeteccion24VUnidades.Name = "lblAutoDeteccion24VUnidades"
        Me.lblAutoDeteccion24VUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoDeteccion24VUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblAutoDeteccion24VUnidades.TabIndex = 122
        Me.lblAutoDeteccion24VUnidades.Text = "V."
        Me.lblAutoDeteccion6VUnidades.AutoSize = True
        Me.lblAutoDeteccion6VUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAutoDeteccion6VUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoDeteccion6VUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoDeteccion6VUnidades.Location = New System.Drawing.Point(194, 298)
        Me.lblAutoDeteccion6VUnidades.Name = "lblAutoDeteccion6VUnidades"
        Me.lblAutoDeteccion6VUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoDeteccion6VUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblAutoDeteccion6VUnidades.TabIndex = 121
        Me.lblAutoDeteccion6VUnidades.Text = "V."
        Me.lblTestBateriaUnidades.AutoSize = True
        Me.lblTestBateriaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestBateriaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestBateriaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestBateriaUnidades.Location = New System.Drawing.Point(194, 190)
        Me.lblTestBateriaUnidades.Name = "lblTestBateriaUnidades"
        Me.lblTestBateriaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestBateriaUnidades.Size = New System.Drawing.Size(15, 13)
        Me.lblTestBateriaUnidades.TabIndex = 120
        Me.lblTestBateriaUnidades.Text = "s."
        Me.lblVMinFlotacionUnidades.AutoSize = True
        Me.lblVMinFlotacionUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblVMinFlotacionUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVMinFlotacionUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVMinFlotacionUnidades.Location = New System.Drawing.Point(436, 136)
        Me.lblVMinFlotacionUnidades.Name = "lblVMinFlotacionUnidades"
        Me.lblVMinFlotacionUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVMinFlotacionUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblVMinFlotacionUnidades.TabIndex = 119
        Me.lblVMinFlotacionUnidades.Text = "V."
        Me.lblVFlotacionUnidades.AutoSize = True
        Me.lblVFlotacionUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblVFlotacionUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVFlotacionUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVFlotacionUnidades.Location = New System.Drawing.Point(436, 109)
        Me.lblVFlotacionUnidades.Name = "lblVFlotacionUnidades"
        Me.lblVFlotacionUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVFlotacionUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblVFlotacionUnidades.TabIndex = 118
        Me.lblVFlotacionUnidades.Text = "V."
        Me.lblVBoostUnidades.AutoSize = True
        Me.lblVBoostUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblVBoostUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVBoostUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVBoostUnidades.Location = New System.Drawing.Point(436, 82)
        Me.lblVBoostUnidades.Name = "lblVBoostUnidades"
        Me.lblVBoostUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVBoostUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblVBoostUnidades.TabIndex = 117
        Me.lblVBoostUnidades.Text = "V."
        Me.lblTiempoAbsorcionUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblTiempoAbsorcionUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempoAbsorcionUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempoAbsorcionUnidades.Location = New System.Drawing.Point(438, 54)
        Me.lblTiempoAbsorcionUnidades.Name = "lblTiempoAbsorcionUnidades"
        Me.lblTiempoAbsorcionUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempoAbsorcionUnidades.Size = New System.Drawing.Size(39, 17)
        Me.lblTiempoAbsorcionUnidades.TabIndex = 116
        Me.lblTiempoAbsorcionUnidades.Text = "Min."
        Me.lblMuestreoBateriaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblMuestreoBateriaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMuestreoBateriaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMuestreoBateriaUnidades.Location = New System.Drawing.Point(436, 195)
        Me.lblMuestreoBateriaUnidades.Name = "lblMuestreoBateriaUnidades"
        Me.lblMuestreoBateriaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMuestreoBateriaUnidades.Size = New System.Drawing.Size(25, 17)
        Me.lblMuestreoBateriaUnidades.TabIndex = 115
        Me.lblMuestreoBateriaUnidades.Text = "s."
        Me.lblMuestreoBateriaUnidades.Visible = False
        Me.lblAjusteFinoTensionBateria.AutoSize = True
        Me.lblAjusteFinoTensionBateria.BackColor = System.Drawing.SystemColors.Control
        Me.lblAjusteFinoTensionBateria.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAjusteFinoTensionBateria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAjusteFinoTensionBateria.Location = New System.Drawing.Point(250, 29)
        Me.lblAjusteFinoTensionBateria.Name = "lblAjusteFinoTensionBateria"
        Me.lblAjusteFinoTensionBateria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAjusteFinoTensionBateria.Size = New System.Drawing.Size(135, 13)
        Me.lblAjusteFinoTensionBateria.TabIndex = 73
        Me.lblAjusteFinoTensionBateria.Text = "Ajuste fino tensión Bateria :"
        Me.lblMinConsumoLed.AutoSize = True
        Me.lblMinConsumoLed.BackColor = System.Drawing.SystemColors.Control
        Me.lblMinConsumoLed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMinConsumoLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMinConsumoLed.Location = New System.Drawing.Point(14, 54)
        Me.lblMinConsumoLed.Name = "lblMinConsumoLed"
        Me.lblMinConsumoLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMinConsumoLed.Size = New System.Drawing.Size(101, 13)
        Me.lblMinConsumoLed.TabIndex = 71
        Me.lblMinConsumoLed.Text = "Min. consumo leds :"
        Me.lblMaxConsumoLed.AutoSize = True
        Me.lblMaxConsumoLed.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxConsumoLed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxConsumoLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxConsumoLed.Location = New System.Drawing.Point(14, 27)
        Me.lblMaxConsumoLed.Name = "lblMaxConsumoLed"
        Me.lblMaxConsumoLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxConsumoLed.Size = New System.Drawing.Size(104, 13)
        Me.lblMaxConsumoLed.TabIndex = 69
        Me.lblMaxConsumoLed.Text = "Max. consumo leds :"
        Me.lblMaxCorrientePanel.AutoSize = True
        Me.lblMaxCorrientePanel.BackColor = System.Drawing.SystemColors.Control
        Me.lblMaxCorrientePanel.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMaxCorrientePanel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMaxCorrientePanel.Location = New System.Drawing.Point(14, 108)
        Me.lblMaxCorrientePanel.Name = "lblMaxCorrientePanel"
        Me.lblMaxCorrientePanel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMaxCorrientePanel.Size = New System.Drawing.Size(124, 13)
        Me.lblMaxCorrientePanel.TabIndex = 67
        Me.lblMaxCorrientePanel.Text = "Max. corriente de panel :"
        Me.lblTestBateria.AutoSize = True
        Me.lblTestBateria.BackColor = System.Drawing.SystemColors.Control
        Me.lblTestBateria.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTestBateria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTestBateria.Location = New System.Drawing.Point(14, 190)
        Me.lblTestBateria.Name = "lblTestBateria"
        Me.lblTestBateria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTestBateria.Size = New System.Drawing.Size(103, 13)
        Me.lblTestBateria.TabIndex = 61
        Me.lblTestBateria.Text = "Tiempo test bateria :"
        Me.lblFactorB.AutoSize = True
        Me.lblFactorB.BackColor = System.Drawing.SystemColors.Control
        Me.lblFactorB.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFactorB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFactorB.Location = New System.Drawing.Point(14, 244)
        Me.lblFactorB.Name = "lblFactorB"
        Me.lblFactorB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFactorB.Size = New System.Drawing.Size(59, 13)
        Me.lblFactorB.TabIndex = 60
        Me.lblFactorB.Text = "Factor FB :"
        Me.lblFactorC.AutoSize = True
        Me.lblFactorC.BackColor = System.Drawing.SystemColors.Control
        Me.lblFactorC.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFactorC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFactorC.Location = New System.Drawing.Point(14, 271)
        Me.lblFactorC.Name = "lblFactorC"
        Me.lblFactorC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFactorC.Size = New System.Drawing.Size(59, 13)
        Me.lblFactorC.TabIndex = 59
        Me.lblFactorC.Text = "Factor FC :"
        Me.lblFactorA.AutoSize = True
        Me.lblFactorA.BackColor = System.Drawing.SystemColors.Control
        Me.lblFactorA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFactorA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFactorA.Location = New System.Drawing.Point(14, 217)
        Me.lblFactorA.Name = "lblFactorA"
        Me.lblFactorA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFactorA.Size = New System.Drawing.Size(59, 13)
        Me.lblFactorA.TabIndex = 58
        Me.lblFactorA.Text = "Factor FA :"
        Me.lblVFlotacion.AutoSize = True
        Me.lblVFlotacion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVFlotacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVFlotacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVFlotacion.Location = New System.Drawing.Point(250, 109)
        Me.lblVFlotacion.Name = "lblVFlotacion"
        Me.lblVFlotacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVFlotacion.Size = New System.Drawing.Size(66, 13)
        Me.lblVFlotacion.TabIndex = 57
        Me.lblVFlotacion.Text = "V.Flotacion :"
        Me.lblVBoost.AutoSize = True
        Me.lblVBoost.BackColor = System.Drawing.SystemColors.Control
        Me.lblVBoost.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVBoost.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVBoost.Location = New System.Drawing.Point(250, 82)
        Me.lblVBoost.Name = "lblVBoost"
        Me.lblVBoost.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVBoost.Size = New System.Drawing.Size(50, 13)
        Me.lblVBoost.TabIndex = 56
        Me.lblVBoost.Text = "V.Boost :"
        Me.lblVMinFlotacion.AutoSize = True
        Me.lblVMinFlotacion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVMinFlotacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVMinFlotacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVMinFlotacion.Location = New System.Drawing.Point(250, 136)
        Me.lblVMinFlotacion.Name = "lblVMinFlotacion"
        Me.lblVMinFlotacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVMinFlotacion.Size = New System.Drawing.Size(86, 13)
        Me.lblVMinFlotacion.TabIndex = 55
        Me.lblVMinFlotacion.Text = "V.Min.Flotación :"
        Me.lblTiempoAbsorcion.AutoSize = True
        Me.lblTiempoAbsorcion.BackColor = System.Drawing.SystemColors.Control
        Me.lblTiempoAbsorcion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempoAbsorcion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempoAbsorcion.Location = New System.Drawing.Point(250, 56)
        Me.lblTiempoAbsorcion.Name = "lblTiempoAbsorcion"
        Me.lblTiempoAbsorcion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempoAbsorcion.Size = New System.Drawing.Size(106, 13)
        Me.lblTiempoAbsorcion.TabIndex = 54
        Me.lblTiempoAbsorcion.Text = "Tiempo Absorc.Bat. :"
        Me.lblAutoDeteccion24V.AutoSize = True
        Me.lblAutoDeteccion24V.BackColor = System.Drawing.SystemColors.Control
        Me.lblAutoDeteccion24V.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoDeteccion24V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoDeteccion24V.Location = New System.Drawing.Point(14, 325)
        Me.lblAutoDeteccion24V.Name = "lblAutoDeteccion24V"
        Me.lblAutoDeteccion24V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoDeteccion24V.Size = New System.Drawing.Size(104, 13)
        Me.lblAutoDeteccion24V.TabIndex = 53
        Me.lblAutoDeteccion24V.Text = "Autodetección 24V :"
        Me.lblAutoDeteccion6V.AutoSize = True
        Me.lblAutoDeteccion6V.BackColor = System.Drawing.SystemColors.Control
        Me.lblAutoDeteccion6V.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAutoDeteccion6V.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAutoDeteccion6V.Location = New System.Drawing.Point(14, 298)
        Me.lblAutoDeteccion6V.Name = "lblAutoDeteccion6V"
        Me.lblAutoDeteccion6V.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAutoDeteccion6V.Size = New System.Drawing.Size(98, 13)
        Me.lblAutoDeteccion6V.TabIndex = 52
        Me.lblAutoDeteccion6V.Text = "Autodetección 6V :"
        Me.lblMuestreoBateria.BackColor = System.Drawing.SystemColors.Control
        Me.lblMuestreoBateria.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMuestreoBateria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMuestreoBateria.Location = New System.Drawing.Point(250, 197)
        Me.lblMuestreoBateria.Name = "lblMuestreoBateria"
        Me.lblMuestreoBateria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMuestreoBateria.Size = New System.Drawing.Size(106, 13)
        Me.lblMuestreoBateria.TabIndex = 51
        Me.lblMuestreoBateria.Text = "Muestreo V.Bateria :"
        Me.lblMuestreoBateria.Visible = False
        Me.tabDestellos.BackColor = System.Drawing.SystemColors.Control
        Me.tabDestellos.Controls.Add(Me._FrameP_3)
        Me.tabDestellos.Location = New System.Drawing.Point(4, 22)
        Me.tabDestellos.Name = "tabDestellos"
        Me.tabDestellos.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDestellos.Size = New System.Drawing.Size(500, 378)
        Me.tabDestellos.TabIndex = 2
        Me.tabDestellos.Text = " Destellos "
        Me._FrameP_3.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_3.Controls.Add(Me.nudNumeroDestellosaEjecutar2)
        Me._FrameP_3.Controls.Add(Me.nudNumeroDestellosaEjecutar)
        Me._FrameP_3.Controls.Add(Me.nudTiempoAutoSleep)
        Me._FrameP_3.Controls.Add(Me.nudAtenuacionNocturna)
        Me._FrameP_3.Controls.Add(Me.nudNivelLuminosidad)
        Me._FrameP_3.Controls.Add(Me.nudPorcentajePWMResidual)
        Me._FrameP_3.Controls.Add(Me.nudIntensidadLed)
        Me._FrameP_3.Controls.Add(Me.txtAlarmaBateriaOFF)
        Me._FrameP_3.Controls.Add(Me.chkNaufragio)
        Me._FrameP_3.Controls.Add(Me.chkSleep)
        Me._FrameP_3.Controls.Add(Me.cmbFuncionalidad)
        Me._FrameP_3.Controls.Add(Me.cmbOrigenDestelloLVD)
        Me._FrameP_3.Controls.Add(Me.cmbTipoRegulacion)
        Me._FrameP_3.Controls.Add(Me.cmbLVD)
        Me._FrameP_3.Controls.Add(Me.txtAlarmaBateriaON)
        Me._FrameP_3.Controls.Add(Me.CEditarRitmos)
        Me._FrameP_3.Controls.Add(Me.lblAlarmaBateriaOFF)
        Me._FrameP_3.Controls.Add(Me.lblAlarmaBateriaOFFUnidades)
        Me._FrameP_3.Controls.Add(Me.lblOrigenDestelloLVD)
        Me._FrameP_3.Controls.Add(Me.lblTipoRegulacion)
        Me._FrameP_3.Controls.Add(Me._LabelUnidades_26)
        Me._FrameP_3.Controls.Add(Me.lblNivelLuminosidad)
        Me._FrameP_3.Controls.Add(Me.lblPorcentajePWMResidual)
        Me._FrameP_3.Controls.Add(Me.lblPorcentajePWMResidualUnidades)
        Me._FrameP_3.Controls.Add(Me.lblLVD)
        Me._FrameP_3.Controls.Add(Me.lblNumeroDestellosaEjecutar2)
        Me._FrameP_3.Controls.Add(Me.lblNumeroDestellosaEjecutar)
        Me._FrameP_3.Controls.Add(Me.lblAtenuacionNocturnaUnidades)
        Me._FrameP_3.Controls.Add(Me.lblTiempoAutoSleep)
        Me._FrameP_3.Controls.Add(Me.lblTiempoAutoSleepUnidades)
        Me._FrameP_3.Controls.Add(Me.lblAlarmaBateriaONUnidades)
        Me._FrameP_3.Controls.Add(Me.lblIntensidadLedUnidades)
        Me._FrameP_3.Controls.Add(Me.lblAlarmaBateriaON)
        Me._FrameP_3.Controls.Add(Me.lblAtenuacionNocturna)
        Me._FrameP_3.Controls.Add(Me.lblIntensidadLed)
        Me._FrameP_3.Controls.Add(Me.lblFuncionalidad)
        Me._FrameP_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_3.Location = New System.Drawing.Point(10, 9)
        Me._FrameP_3.Name = "_FrameP_3"
        Me._FrameP_3.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_3.Size = New System.Drawing.Size(480, 355)
        Me._FrameP_3.TabIndex = 27
        Me._FrameP_3.TabStop = False
        Me._FrameP_3.Text = "Destellos"
        Me.nudNumeroDestellosaEjecutar2.Location = New System.Drawing.Point(401, 18)
        Me.nudNumeroDestellosaEjecutar2.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudNumeroDestellosaEjecutar2.Name = "nudNumeroDestellosaEjecutar2"
        Me.nudNumeroDestellosaEjecutar2.Size = New System.Drawing.Size(45, 20)
        Me.nudNumeroDestellosaEjecutar2.TabIndex = 220
        Me.nudNumeroDestellosaEjecutar.Location = New System.Drawing.Point(401, 41)
        Me.nudNumeroDestellosaEjecutar.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudNumeroDestellosaEjecutar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumeroDestellosaEjecutar.Name = "nudNumeroDestellosaEjecutar"
        Me.nudNumeroDestellosaEjecutar.Size = New System.Drawing.Size(45, 20)
        Me.nudNumeroDestellosaEjecutar.TabIndex = 220
        Me.nudNumeroDestellosaEjecutar.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTiempoAutoSleep.Location = New System.Drawing.Point(401, 114)
        Me.nudTiempoAutoSleep.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nudTiempoAutoSleep.Name = "nudTiempoAutoSleep"
        Me.nudTiempoAutoSleep.Size = New System.Drawing.Size(45, 20)
        Me.nudTiempoAutoSleep.TabIndex = 220
        Me.nudAtenuacionNocturna.Location = New System.Drawing.Point(401, 90)
        Me.nudAtenuacionNocturna.Name = "nudAtenuacionNocturna"
        Me.nudAtenuacionNocturna.Size = New System.Drawing.Size(45, 20)
        Me.nudAtenuacionNocturna.TabIndex = 220
        Me.nudNivelLuminosidad.Location = New System.Drawing.Point(156, 81)
        Me.nudNivelLuminosidad.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudNivelLuminosidad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNivelLuminosidad.Name = "nudNivelLuminosidad"
        Me.nudNivelLuminosidad.Size = New System.Drawing.Size(49, 20)
        Me.nudNivelLuminosidad.TabIndex = 220
        Me.nudNivelLuminosidad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPorcentajePWMResidual.Location = New System.Drawing.Point(156, 51)
        Me.nudPorcentajePWMResidual.Name = "nudPorcentajePWMResidual"
        Me.nudPorcentajePWMResidual.Size = New System.Drawing.Size(49, 20)
        Me.nudPorcentajePWMResidual.TabIndex = 220
        Me.nudIntensidadLed.Location = New System.Drawing.Point(156, 24)
        Me.nudIntensidadLed.Name = "nudIntensidadLed"
        Me.nudIntensidadLed.Size = New System.Drawing.Size(49, 20)
        Me.nudIntensidadLed.TabIndex = 220
        Me.txtAlarmaBateriaOFF.AcceptsReturn = True
        Me.txtAlarmaBateriaOFF.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarmaBateriaOFF.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlarmaBateriaOFF.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlarmaBateriaOFF.Location = New System.Drawing.Point(156, 136)
        Me.txtAlarmaBateriaOFF.MaxLength = 0
        Me.txtAlarmaBateriaOFF.Name = "txtAlarmaBateriaOFF"
        Me.txtAlarmaBateriaOFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlarmaBateriaOFF.Size = New System.Drawing.Size(49, 20)
        Me.txtAlarmaBateriaOFF.TabIndex = 207
        Me.chkNaufragio.BackColor = System.Drawing.SystemColors.Control
        Me.chkNaufragio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNaufragio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNaufragio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNaufragio.Location = New System.Drawing.Point(284, 186)
        Me.chkNaufragio.Name = "chkNaufragio"
        Me.chkNaufragio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNaufragio.Size = New System.Drawing.Size(165, 20)
        Me.chkNaufragio.TabIndex = 206
        Me.chkNaufragio.Text = "Modo Naufragio"
        Me.chkNaufragio.UseVisualStyleBackColor = False
        Me.chkSleep.BackColor = System.Drawing.SystemColors.Control
        Me.chkSleep.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSleep.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSleep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSleep.Location = New System.Drawing.Point(281, 67)
        Me.chkSleep.Name = "chkSleep"
        Me.chkSleep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSleep.Size = New System.Drawing.Size(165, 20)
        Me.chkSleep.TabIndex = 205
        Me.chkSleep.Text = "SleepV2"
        Me.chkSleep.UseVisualStyleBackColor = False
        Me.cmbFuncionalidad.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFuncionalidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFuncionalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFuncionalidad.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFuncionalidad.Location = New System.Drawing.Point(156, 190)
        Me.cmbFuncionalidad.Name = "cmbFuncionalidad"
        Me.cmbFuncionalidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFuncionalidad.Size = New System.Drawing.Size(89, 21)
        Me.cmbFuncionalidad.TabIndex = 203
        Me.cmbOrigenDestelloLVD.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOrigenDestelloLVD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOrigenDestelloLVD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrigenDestelloLVD.ForeColor = System.Drawing.SystemColors.WindowFrame
        Me.cmbOrigenDestelloLVD.Location = New System.Drawing.Point(156, 244)
        Me.cmbOrigenDestelloLVD.Name = "cmbOrigenDestelloLVD"
        Me.cmbOrigenDestelloLVD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOrigenDestelloLVD.Size = New System.Drawing.Size(89, 21)
        Me.cmbOrigenDestelloLVD.TabIndex = 198
        Me.cmbTipoRegulacion.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTipoRegulacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTipoRegulacion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoRegulacion.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTipoRegulacion.Location = New System.Drawing.Point(156, 217)
        Me.cmbTipoRegulacion.Name = "cmbTipoRegulacion"
        Me.cmbTipoRegulacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTipoRegulacion.Size = New System.Drawing.Size(89, 21)
        Me.cmbTipoRegulacion.TabIndex = 196
        Me.cmbLVD.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLVD.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbLVD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLVD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLVD.Location = New System.Drawing.Point(156, 162)
        Me.cmbLVD.Name = "cmbLVD"
        Me.cmbLVD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLVD.Size = New System.Drawing.Size(89, 21)
        Me.cmbLVD.TabIndex = 148
        Me.txtAlarmaBateriaON.AcceptsReturn = True
        Me.txtAlarmaBateriaON.BackColor = System.Drawing.SystemColors.Window
        Me.txtAlarmaBateriaON.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAlarmaBateriaON.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAlarmaBateriaON.Location = New System.Drawing.Point(156, 109)
        Me.txtAlarmaBateriaON.MaxLength = 0
        Me.txtAlarmaBateriaON.Name = "txtAlarmaBateriaON"
        Me.txtAlarmaBateriaON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAlarmaBateriaON.Size = New System.Drawing.Size(49, 20)
        Me.txtAlarmaBateriaON.TabIndex = 37
        Me.CEditarRitmos.BackColor = System.Drawing.SystemColors.Control
        Me.CEditarRitmos.Cursor = System.Windows.Forms.Cursors.Default
        Me.CEditarRitmos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CEditarRitmos.Location = New System.Drawing.Point(370, 315)
        Me.CEditarRitmos.Name = "CEditarRitmos"
        Me.CEditarRitmos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CEditarRitmos.Size = New System.Drawing.Size(100, 33)
        Me.CEditarRitmos.TabIndex = 36
        Me.CEditarRitmos.Text = " Editar  Ritmos"
        Me.CEditarRitmos.UseVisualStyleBackColor = True
        Me.lblAlarmaBateriaOFF.AutoSize = True
        Me.lblAlarmaBateriaOFF.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaBateriaOFF.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaBateriaOFF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaBateriaOFF.Location = New System.Drawing.Point(25, 139)
        Me.lblAlarmaBateriaOFF.Name = "lblAlarmaBateriaOFF"
        Me.lblAlarmaBateriaOFF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaBateriaOFF.Size = New System.Drawing.Size(106, 13)
        Me.lblAlarmaBateriaOFF.TabIndex = 209
        Me.lblAlarmaBateriaOFF.Text = "Alarma Batería OFF :"
        Me.lblAlarmaBateriaOFFUnidades.AutoSize = True
        Me.lblAlarmaBateriaOFFUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaBateriaOFFUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaBateriaOFFUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaBateriaOFFUnidades.Location = New System.Drawing.Point(211, 136)
        Me.lblAlarmaBateriaOFFUnidades.Name = "lblAlarmaBateriaOFFUnidades"
        Me.lblAlarmaBateriaOFFUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaBateriaOFFUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblAlarmaBateriaOFFUnidades.TabIndex = 208
        Me.lblAlarmaBateriaOFFUnidades.Text = "V."
        Me.lblOrigenDestelloLVD.AutoSize = True
        Me.lblOrigenDestelloLVD.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrigenDestelloLVD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOrigenDestelloLVD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOrigenDestelloLVD.Location = New System.Drawing.Point(25, 247)
        Me.lblOrigenDestelloLVD.Name = "lblOrigenDestelloLVD"
        Me.lblOrigenDestelloLVD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOrigenDestelloLVD.Size = New System.Drawing.Size(109, 13)
        Me.lblOrigenDestelloLVD.TabIndex = 199
        Me.lblOrigenDestelloLVD.Text = "Origen Destello-LVD :"
        Me.lblTipoRegulacion.AutoSize = True
        Me.lblTipoRegulacion.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoRegulacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoRegulacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipoRegulacion.Location = New System.Drawing.Point(25, 220)
        Me.lblTipoRegulacion.Name = "lblTipoRegulacion"
        Me.lblTipoRegulacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoRegulacion.Size = New System.Drawing.Size(101, 13)
        Me.lblTipoRegulacion.TabIndex = 197
        Me.lblTipoRegulacion.Text = "Tipo de regulación :"
        Me._LabelUnidades_26.AutoSize = True
        Me._LabelUnidades_26.BackColor = System.Drawing.SystemColors.Control
        Me._LabelUnidades_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelUnidades_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelUnidades_26.Location = New System.Drawing.Point(245, 165)
        Me._LabelUnidades_26.Name = "_LabelUnidades_26"
        Me._LabelUnidades_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelUnidades_26.Size = New System.Drawing.Size(15, 13)
        Me._LabelUnidades_26.TabIndex = 193
        Me._LabelUnidades_26.Text = "%"
        Me.lblNivelLuminosidad.AutoSize = True
        Me.lblNivelLuminosidad.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivelLuminosidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNivelLuminosidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNivelLuminosidad.Location = New System.Drawing.Point(25, 85)
        Me.lblNivelLuminosidad.Name = "lblNivelLuminosidad"
        Me.lblNivelLuminosidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNivelLuminosidad.Size = New System.Drawing.Size(110, 13)
        Me.lblNivelLuminosidad.TabIndex = 192
        Me.lblNivelLuminosidad.Text = "Nivel de luminosidad :"
        Me.lblPorcentajePWMResidual.AutoSize = True
        Me.lblPorcentajePWMResidual.BackColor = System.Drawing.SystemColors.Control
        Me.lblPorcentajePWMResidual.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorcentajePWMResidual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorcentajePWMResidual.Location = New System.Drawing.Point(25, 55)
        Me.lblPorcentajePWMResidual.Name = "lblPorcentajePWMResidual"
        Me.lblPorcentajePWMResidual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorcentajePWMResidual.Size = New System.Drawing.Size(130, 13)
        Me.lblPorcentajePWMResidual.TabIndex = 192
        Me.lblPorcentajePWMResidual.Text = "Intensidad LED Residual :"
        Me.lblPorcentajePWMResidualUnidades.AutoSize = True
        Me.lblPorcentajePWMResidualUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblPorcentajePWMResidualUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPorcentajePWMResidualUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPorcentajePWMResidualUnidades.Location = New System.Drawing.Point(211, 55)
        Me.lblPorcentajePWMResidualUnidades.Name = "lblPorcentajePWMResidualUnidades"
        Me.lblPorcentajePWMResidualUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPorcentajePWMResidualUnidades.Size = New System.Drawing.Size(15, 13)
        Me.lblPorcentajePWMResidualUnidades.TabIndex = 191
        Me.lblPorcentajePWMResidualUnidades.Text = "%"
        Me.lblLVD.AutoSize = True
        Me.lblLVD.BackColor = System.Drawing.SystemColors.Control
        Me.lblLVD.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLVD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLVD.Location = New System.Drawing.Point(25, 166)
        Me.lblLVD.Name = "lblLVD"
        Me.lblLVD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLVD.Size = New System.Drawing.Size(34, 13)
        Me.lblLVD.TabIndex = 149
        Me.lblLVD.Text = "LVD :"
        Me.lblNumeroDestellosaEjecutar2.AutoSize = True
        Me.lblNumeroDestellosaEjecutar2.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumeroDestellosaEjecutar2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumeroDestellosaEjecutar2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumeroDestellosaEjecutar2.Location = New System.Drawing.Point(281, 21)
        Me.lblNumeroDestellosaEjecutar2.Name = "lblNumeroDestellosaEjecutar2"
        Me.lblNumeroDestellosaEjecutar2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumeroDestellosaEjecutar2.Size = New System.Drawing.Size(117, 13)
        Me.lblNumeroDestellosaEjecutar2.TabIndex = 147
        Me.lblNumeroDestellosaEjecutar2.Text = "Destello seleccionado :"
        Me.lblNumeroDestellosaEjecutar.AutoSize = True
        Me.lblNumeroDestellosaEjecutar.BackColor = System.Drawing.SystemColors.Control
        Me.lblNumeroDestellosaEjecutar.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNumeroDestellosaEjecutar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNumeroDestellosaEjecutar.Location = New System.Drawing.Point(281, 44)
        Me.lblNumeroDestellosaEjecutar.Name = "lblNumeroDestellosaEjecutar"
        Me.lblNumeroDestellosaEjecutar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNumeroDestellosaEjecutar.Size = New System.Drawing.Size(117, 13)
        Me.lblNumeroDestellosaEjecutar.TabIndex = 147
        Me.lblNumeroDestellosaEjecutar.Text = "Destello seleccionado :"
        Me.lblAtenuacionNocturnaUnidades.AutoSize = True
        Me.lblAtenuacionNocturnaUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAtenuacionNocturnaUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAtenuacionNocturnaUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAtenuacionNocturnaUnidades.Location = New System.Drawing.Point(449, 95)
        Me.lblAtenuacionNocturnaUnidades.Name = "lblAtenuacionNocturnaUnidades"
        Me.lblAtenuacionNocturnaUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAtenuacionNocturnaUnidades.Size = New System.Drawing.Size(15, 13)
        Me.lblAtenuacionNocturnaUnidades.TabIndex = 145
        Me.lblAtenuacionNocturnaUnidades.Text = "%"
        Me.lblTiempoAutoSleep.AutoSize = True
        Me.lblTiempoAutoSleep.BackColor = System.Drawing.SystemColors.Control
        Me.lblTiempoAutoSleep.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempoAutoSleep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempoAutoSleep.Location = New System.Drawing.Point(281, 116)
        Me.lblTiempoAutoSleep.Name = "lblTiempoAutoSleep"
        Me.lblTiempoAutoSleep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempoAutoSleep.Size = New System.Drawing.Size(100, 13)
        Me.lblTiempoAutoSleep.TabIndex = 138
        Me.lblTiempoAutoSleep.Text = "Tiempo AutoSleep :"
        Me.lblTiempoAutoSleepUnidades.AutoSize = True
        Me.lblTiempoAutoSleepUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblTiempoAutoSleepUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTiempoAutoSleepUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTiempoAutoSleepUnidades.Location = New System.Drawing.Point(449, 116)
        Me.lblTiempoAutoSleepUnidades.Name = "lblTiempoAutoSleepUnidades"
        Me.lblTiempoAutoSleepUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTiempoAutoSleepUnidades.Size = New System.Drawing.Size(27, 13)
        Me.lblTiempoAutoSleepUnidades.TabIndex = 137
        Me.lblTiempoAutoSleepUnidades.Text = "Min."
        Me.lblAlarmaBateriaONUnidades.AutoSize = True
        Me.lblAlarmaBateriaONUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaBateriaONUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaBateriaONUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaBateriaONUnidades.Location = New System.Drawing.Point(211, 112)
        Me.lblAlarmaBateriaONUnidades.Name = "lblAlarmaBateriaONUnidades"
        Me.lblAlarmaBateriaONUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaBateriaONUnidades.Size = New System.Drawing.Size(17, 13)
        Me.lblAlarmaBateriaONUnidades.TabIndex = 114
        Me.lblAlarmaBateriaONUnidades.Text = "V."
        Me.lblIntensidadLedUnidades.AutoSize = True
        Me.lblIntensidadLedUnidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntensidadLedUnidades.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIntensidadLedUnidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIntensidadLedUnidades.Location = New System.Drawing.Point(211, 27)
        Me.lblIntensidadLedUnidades.Name = "lblIntensidadLedUnidades"
        Me.lblIntensidadLedUnidades.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIntensidadLedUnidades.Size = New System.Drawing.Size(15, 13)
        Me.lblIntensidadLedUnidades.TabIndex = 113
        Me.lblIntensidadLedUnidades.Text = "%"
        Me.lblAlarmaBateriaON.AutoSize = True
        Me.lblAlarmaBateriaON.BackColor = System.Drawing.SystemColors.Control
        Me.lblAlarmaBateriaON.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAlarmaBateriaON.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAlarmaBateriaON.Location = New System.Drawing.Point(25, 112)
        Me.lblAlarmaBateriaON.Name = "lblAlarmaBateriaON"
        Me.lblAlarmaBateriaON.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAlarmaBateriaON.Size = New System.Drawing.Size(102, 13)
        Me.lblAlarmaBateriaON.TabIndex = 38
        Me.lblAlarmaBateriaON.Text = "Alarma Batería ON :"
        Me.lblAtenuacionNocturna.AutoSize = True
        Me.lblAtenuacionNocturna.BackColor = System.Drawing.SystemColors.Control
        Me.lblAtenuacionNocturna.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAtenuacionNocturna.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAtenuacionNocturna.Location = New System.Drawing.Point(281, 95)
        Me.lblAtenuacionNocturna.Name = "lblAtenuacionNocturna"
        Me.lblAtenuacionNocturna.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAtenuacionNocturna.Size = New System.Drawing.Size(112, 13)
        Me.lblAtenuacionNocturna.TabIndex = 33
        Me.lblAtenuacionNocturna.Text = "Atenuación nocturna :"
        Me.lblIntensidadLed.AutoSize = True
        Me.lblIntensidadLed.BackColor = System.Drawing.SystemColors.Control
        Me.lblIntensidadLed.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIntensidadLed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIntensidadLed.Location = New System.Drawing.Point(25, 27)
        Me.lblIntensidadLed.Name = "lblIntensidadLed"
        Me.lblIntensidadLed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIntensidadLed.Size = New System.Drawing.Size(86, 13)
        Me.lblIntensidadLed.TabIndex = 31
        Me.lblIntensidadLed.Text = "Intensidad LED :"
        Me.lblFuncionalidad.AutoSize = True
        Me.lblFuncionalidad.BackColor = System.Drawing.SystemColors.Control
        Me.lblFuncionalidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFuncionalidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFuncionalidad.Location = New System.Drawing.Point(25, 193)
        Me.lblFuncionalidad.Name = "lblFuncionalidad"
        Me.lblFuncionalidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFuncionalidad.Size = New System.Drawing.Size(65, 13)
        Me.lblFuncionalidad.TabIndex = 30
        Me.lblFuncionalidad.Text = "Tipo de luz :"
        Me.tabComunicaciones.BackColor = System.Drawing.SystemColors.Control
        Me.tabComunicaciones.Controls.Add(Me._FrameP_4)
        Me.tabComunicaciones.Location = New System.Drawing.Point(4, 22)
        Me.tabComunicaciones.Name = "tabComunicaciones"
        Me.tabComunicaciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tabComunicaciones.Size = New System.Drawing.Size(500, 378)
        Me.tabComunicaciones.TabIndex = 3
        Me.tabComunicaciones.Text = "Comunicaciones"
        Me._FrameP_4.BackColor = System.Drawing.SystemColors.Control
        Me._FrameP_4.Controls.Add(Me.btnGuardarAdjunto)
        Me._FrameP_4.Controls.Add(Me.btnAbrirAdjunto)
        Me._FrameP_4.Controls.Add(Me.chkEnableMensaje21)
        Me._FrameP_4.Controls.Add(Me.chkSincronismoGPS)
        Me._FrameP_4.Controls.Add(Me.nudIntervaloWakeupBT)
        Me._FrameP_4.Controls.Add(Me.lblIntervaloWakeupBT)
        Me._FrameP_4.Controls.Add(Me.txtOffsetSincronismo)
        Me._FrameP_4.Controls.Add(Me.nudOffsetSincronismoGPS)
        Me._FrameP_4.Controls.Add(Me.nudMinCalidadGPS)
        Me._FrameP_4.Controls.Add(Me.nudMinSatelites)
        Me._FrameP_4.Controls.Add(Me.nudMaxGPSOff)
        Me._FrameP_4.Controls.Add(Me.nudMaxGPSOn)
        Me._FrameP_4.Controls.Add(Me.nudPasswordInfrarojos)
        Me._FrameP_4.Controls.Add(Me.nudEscaneoInfrarojo)
        Me._FrameP_4.Controls.Add(Me.nudDuracionTelemandoIRDA)
        Me._FrameP_4.Controls.Add(Me.nudDuracionWakeupBT)
        Me._FrameP_4.Controls.Add(Me.nudTiempoPulsoSincro)
        Me._FrameP_4.Controls.Add(Me.cmbTipoMensaje6)
        Me._FrameP_4.Controls.Add(Me.cmbFuncionalidad2Puerto)
        Me._FrameP_4.Controls.Add(Me.chkGsmPresente)
        Me._FrameP_4.Controls.Add(Me.lblTipoMensaje6)
        Me._FrameP_4.Controls.Add(Me.lblFuncionalidad2Puerto)
        Me._FrameP_4.Controls.Add(Me.lblIntervaloWakeupBTUnidades)
        Me._FrameP_4.Controls.Add(Me.lblDuracionWakeupBTUnidades)
        Me._FrameP_4.Controls.Add(Me.lblDuracionTelemandoIRDAUnidades)
        Me._FrameP_4.Controls.Add(Me.lblOffsetSincronismoGPSseg)
        Me._FrameP_4.Controls.Add(Me.lblEscaneoInfrarojoUnidades)
        Me._FrameP_4.Controls.Add(Me.lblOffsetSincronismoGPS)
        Me._FrameP_4.Controls.Add(Me.lblMinCalidadGPS)
        Me._FrameP_4.Controls.Add(Me.lblMinSatelites)
        Me._FrameP_4.Controls.Add(Me.lblMaxGPSOff)
        Me._FrameP_4.Controls.Add(Me.lblMaxGPSOffUnidades)
        Me._FrameP_4.Controls.Add(Me.lblMaxGPSOnUnidades)
        Me._FrameP_4.Controls.Add(Me.lblMaxGPSOn)
        Me._FrameP_4.Controls.Add(Me.lblPasswordInfrarojos)
        Me._FrameP_4.Controls.Add(Me.lblEscaneoInfrarojo)
        Me._FrameP_4.Controls.Add(Me.lblTiempoPulsoSincroUnidades)
        Me._FrameP_4.Controls.Add(Me.lblOffsetSincronismoseg)
        Me._FrameP_4.Controls.Add(Me.lblDuracionWakeupBT)
        Me._FrameP_4.Controls.Add(Me.lblTiempoPulsoSincro)
        Me._FrameP_4.Controls.Add(Me.lblDuracionTelemandoIRDA)
        Me._FrameP_4.Controls.Add(Me.lblOffsetSincronismo)
        Me._FrameP_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._FrameP_4.Location = New System.Drawing.Point(10, 10)
        Me._FrameP_4.Name = "_FrameP_4"
        Me._FrameP_4.Padding = New System.Windows.Forms.Padding(0)
        Me._FrameP_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._FrameP_4.Size = New System.Drawing.Size(480, 355)
        Me._FrameP_4.TabIndex = 26
        Me._FrameP_4.TabStop = False
        Me._FrameP_4.Text = "Comunicaciones  "
        Me.btnGuardarAdjunto.Location = New System.Drawing.Point(365, 322)
        Me.btnGuardarAdjunto.Name = "btnGuardarAdjunto"
        Me.btnGuardarAdjunto.Size = New System.Drawing.Size(106, 27)
        Me.btnGuardarAdjunto.TabIndex = 227
        Me.btnGuardarAdjunto.Text = "Guardar adjunto"
        Me.btnGuardarAdjunto.UseVisualStyleBackColor = True
        Me.btnAbrirAdjunto.Location = New System.Drawing.Point(365, 285)
        Me.btnAbrirAdjunto.Name = "btnAbrirAdjunto"
        Me.btnAbrirAdjunto.Size = New System.Drawing.Size(106, 27)
        Me.btnAbrirAdjunto.TabIndex = 226
        Me.btnAbrirAdjunto.Text = "Abrir adjunto"
    End Sub
#End Region
End Class
