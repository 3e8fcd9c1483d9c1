Partial Class frmPrincipal
	Inherits System.Windows.Forms.Form
#Region "Código generado por el Diseñador de Windows Forms "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrincipal))
		Me._LabelUnidades_0.Location = New System.Drawing.Point(210, 33)
		Me._LabelUnidades_0.Name = "_LabelUnidades_0"
		Me._LabelUnidades_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._LabelUnidades_0.Size = New System.Drawing.Size(25, 17)
		Me._LabelUnidades_0.TabIndex = 130
		Me._LabelUnidades_0.Text = "V"
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtSemanaFabricacion)
		Me.Frame1.Controls.Add(Me.txtAnyoFabricacion)
		Me.Frame1.Controls.Add(Me.txtNumSerieFabricacion)
		Me.Frame1.Controls.Add(Me.txtIdentificacion)
		Me.Frame1.Controls.Add(Me.txtModelo)
		Me.Frame1.Controls.Add(Me.txtIdentificadorPautas)
		Me.Frame1.Controls.Add(Me.txtHardwaredestellador)
		Me.Frame1.Controls.Add(Me.txtVersionFirmware)
		Me.Frame1.Controls.Add(Me.txtNumeroID)
		Me.Frame1.Controls.Add(Me.lblSemanaFabricacion)
		Me.Frame1.Controls.Add(Me.lblAnyoFabricacion)
		Me.Frame1.Controls.Add(Me.lblNumSerieFabricacion)
		Me.Frame1.Controls.Add(Me.lblIdentificacion)
		Me.Frame1.Controls.Add(Me.lblIdentificadorPautas)
		Me.Frame1.Controls.Add(Me.lblHardwaredestellador)
		Me.Frame1.Controls.Add(Me.lblVersionFirmware)
		Me.Frame1.Controls.Add(Me.lblModelo)
		Me.Frame1.Controls.Add(Me.lblNumeroID)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 129)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(188, 287)
		Me.Frame1.TabIndex = 215
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Destellador"
		Me.txtSemanaFabricacion.AcceptsReturn = True
		Me.txtSemanaFabricacion.BackColor = System.Drawing.SystemColors.Info
		Me.txtSemanaFabricacion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSemanaFabricacion.Enabled = False
		Me.txtSemanaFabricacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSemanaFabricacion.Location = New System.Drawing.Point(121, 259)
		Me.txtSemanaFabricacion.MaxLength = 0
		Me.txtSemanaFabricacion.Name = "txtSemanaFabricacion"
		Me.txtSemanaFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSemanaFabricacion.Size = New System.Drawing.Size(60, 20)
		Me.txtSemanaFabricacion.TabIndex = 76
		Me.txtAnyoFabricacion.AcceptsReturn = True
		Me.txtAnyoFabricacion.BackColor = System.Drawing.SystemColors.Info
		Me.txtAnyoFabricacion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAnyoFabricacion.Enabled = False
		Me.txtAnyoFabricacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAnyoFabricacion.Location = New System.Drawing.Point(121, 235)
		Me.txtAnyoFabricacion.MaxLength = 0
		Me.txtAnyoFabricacion.Name = "txtAnyoFabricacion"
		Me.txtAnyoFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAnyoFabricacion.Size = New System.Drawing.Size(60, 20)
		Me.txtAnyoFabricacion.TabIndex = 74
		Me.txtNumSerieFabricacion.AcceptsReturn = True
		Me.txtNumSerieFabricacion.BackColor = System.Drawing.SystemColors.Info
		Me.txtNumSerieFabricacion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumSerieFabricacion.Enabled = False
		Me.txtNumSerieFabricacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumSerieFabricacion.Location = New System.Drawing.Point(121, 211)
		Me.txtNumSerieFabricacion.MaxLength = 0
		Me.txtNumSerieFabricacion.Name = "txtNumSerieFabricacion"
		Me.txtNumSerieFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumSerieFabricacion.Size = New System.Drawing.Size(60, 20)
		Me.txtNumSerieFabricacion.TabIndex = 64
		Me.txtIdentificacion.AcceptsReturn = True
		Me.txtIdentificacion.BackColor = System.Drawing.SystemColors.Window
		Me.txtIdentificacion.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIdentificacion.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIdentificacion.Location = New System.Drawing.Point(11, 160)
		Me.txtIdentificacion.MaxLength = 0
		Me.txtIdentificacion.Name = "txtIdentificacion"
		Me.txtIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIdentificacion.Size = New System.Drawing.Size(170, 20)
		Me.txtIdentificacion.TabIndex = 62
		Me.txtModelo.AcceptsReturn = True
		Me.txtModelo.BackColor = System.Drawing.SystemColors.Info
		Me.txtModelo.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtModelo.Enabled = False
		Me.txtModelo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtModelo.Location = New System.Drawing.Point(121, 16)
		Me.txtModelo.MaxLength = 0
		Me.txtModelo.Name = "txtModelo"
		Me.txtModelo.ReadOnly = True
		Me.txtModelo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtModelo.Size = New System.Drawing.Size(60, 20)
		Me.txtModelo.TabIndex = 24
		Me.txtModelo.TabStop = False
		Me.txtIdentificadorPautas.AcceptsReturn = True
		Me.txtIdentificadorPautas.BackColor = System.Drawing.SystemColors.Info
		Me.txtIdentificadorPautas.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIdentificadorPautas.Enabled = False
		Me.txtIdentificadorPautas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtIdentificadorPautas.Location = New System.Drawing.Point(121, 40)
		Me.txtIdentificadorPautas.MaxLength = 0
		Me.txtIdentificadorPautas.Name = "txtIdentificadorPautas"
		Me.txtIdentificadorPautas.ReadOnly = True
		Me.txtIdentificadorPautas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIdentificadorPautas.Size = New System.Drawing.Size(60, 20)
		Me.txtIdentificadorPautas.TabIndex = 18
		Me.txtIdentificadorPautas.TabStop = False
		Me.txtHardwaredestellador.AcceptsReturn = True
		Me.txtHardwaredestellador.BackColor = System.Drawing.SystemColors.Info
		Me.txtHardwaredestellador.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtHardwaredestellador.Enabled = False
		Me.txtHardwaredestellador.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtHardwaredestellador.Location = New System.Drawing.Point(121, 88)
		Me.txtHardwaredestellador.MaxLength = 0
		Me.txtHardwaredestellador.Name = "txtHardwaredestellador"
		Me.txtHardwaredestellador.ReadOnly = True
		Me.txtHardwaredestellador.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtHardwaredestellador.Size = New System.Drawing.Size(60, 20)
		Me.txtHardwaredestellador.TabIndex = 17
		Me.txtHardwaredestellador.TabStop = False
		Me.txtVersionFirmware.AcceptsReturn = True
		Me.txtVersionFirmware.BackColor = System.Drawing.SystemColors.Info
		Me.txtVersionFirmware.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtVersionFirmware.Enabled = False
		Me.txtVersionFirmware.ForeColor = System.Drawing.SystemColors.ControlText
		Me.txtVersionFirmware.Location = New System.Drawing.Point(121, 64)
		Me.txtVersionFirmware.MaxLength = 0
		Me.txtVersionFirmware.Name = "txtVersionFirmware"
		Me.txtVersionFirmware.ReadOnly = True
		Me.txtVersionFirmware.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtVersionFirmware.Size = New System.Drawing.Size(60, 20)
		Me.txtVersionFirmware.TabIndex = 16
		Me.txtVersionFirmware.TabStop = False
		Me.txtNumeroID.AcceptsReturn = True
		Me.txtNumeroID.BackColor = System.Drawing.Color.White
		Me.txtNumeroID.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNumeroID.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNumeroID.Location = New System.Drawing.Point(121, 112)
		Me.txtNumeroID.MaxLength = 0
		Me.txtNumeroID.Name = "txtNumeroID"
		Me.txtNumeroID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNumeroID.Size = New System.Drawing.Size(60, 20)
		Me.txtNumeroID.TabIndex = 15
		Me.lblSemanaFabricacion.AutoSize = True
		Me.lblSemanaFabricacion.BackColor = System.Drawing.SystemColors.Control
		Me.lblSemanaFabricacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblSemanaFabricacion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblSemanaFabricacion.Location = New System.Drawing.Point(8, 259)
		Me.lblSemanaFabricacion.Name = "lblSemanaFabricacion"
		Me.lblSemanaFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblSemanaFabricacion.Size = New System.Drawing.Size(104, 13)
		Me.lblSemanaFabricacion.TabIndex = 77
		Me.lblSemanaFabricacion.Text = "Semana Fabricación"
		Me.lblAnyoFabricacion.AutoSize = True
		Me.lblAnyoFabricacion.BackColor = System.Drawing.SystemColors.Control
		Me.lblAnyoFabricacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAnyoFabricacion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAnyoFabricacion.Location = New System.Drawing.Point(8, 238)
		Me.lblAnyoFabricacion.Name = "lblAnyoFabricacion"
		Me.lblAnyoFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAnyoFabricacion.Size = New System.Drawing.Size(84, 13)
		Me.lblAnyoFabricacion.TabIndex = 75
		Me.lblAnyoFabricacion.Text = "Año Fabricación"
		Me.lblNumSerieFabricacion.AutoSize = True
		Me.lblNumSerieFabricacion.BackColor = System.Drawing.SystemColors.Control
		Me.lblNumSerieFabricacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNumSerieFabricacion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNumSerieFabricacion.Location = New System.Drawing.Point(10, 214)
		Me.lblNumSerieFabricacion.Name = "lblNumSerieFabricacion"
		Me.lblNumSerieFabricacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNumSerieFabricacion.Size = New System.Drawing.Size(102, 13)
		Me.lblNumSerieFabricacion.TabIndex = 65
		Me.lblNumSerieFabricacion.Text = "Numero Fabricación"
		Me.lblIdentificacion.AutoSize = True
		Me.lblIdentificacion.BackColor = System.Drawing.SystemColors.Control
		Me.lblIdentificacion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIdentificacion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIdentificacion.Location = New System.Drawing.Point(8, 136)
		Me.lblIdentificacion.Name = "lblIdentificacion"
		Me.lblIdentificacion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIdentificacion.Size = New System.Drawing.Size(70, 13)
		Me.lblIdentificacion.TabIndex = 63
		Me.lblIdentificacion.Text = "Identificación"
		Me.lblIdentificadorPautas.AutoSize = True
		Me.lblIdentificadorPautas.BackColor = System.Drawing.SystemColors.Control
		Me.lblIdentificadorPautas.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblIdentificadorPautas.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblIdentificadorPautas.Location = New System.Drawing.Point(8, 40)
		Me.lblIdentificadorPautas.Name = "lblIdentificadorPautas"
		Me.lblIdentificadorPautas.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblIdentificadorPautas.Size = New System.Drawing.Size(69, 13)
		Me.lblIdentificadorPautas.TabIndex = 23
		Me.lblIdentificadorPautas.Text = "Tabla Ritmos"
		Me.lblHardwaredestellador.AutoSize = True
		Me.lblHardwaredestellador.BackColor = System.Drawing.SystemColors.Control
		Me.lblHardwaredestellador.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblHardwaredestellador.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblHardwaredestellador.Location = New System.Drawing.Point(8, 88)
		Me.lblHardwaredestellador.Name = "lblHardwaredestellador"
		Me.lblHardwaredestellador.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblHardwaredestellador.Size = New System.Drawing.Size(53, 13)
		Me.lblHardwaredestellador.TabIndex = 22
		Me.lblHardwaredestellador.Text = "Hardware"
		Me.lblVersionFirmware.AutoSize = True
		Me.lblVersionFirmware.BackColor = System.Drawing.SystemColors.Control
		Me.lblVersionFirmware.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersionFirmware.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersionFirmware.Location = New System.Drawing.Point(8, 64)
		Me.lblVersionFirmware.Name = "lblVersionFirmware"
		Me.lblVersionFirmware.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersionFirmware.Size = New System.Drawing.Size(87, 13)
		Me.lblVersionFirmware.TabIndex = 21
		Me.lblVersionFirmware.Text = "Version Firmware"
		Me.lblModelo.AutoSize = True
		Me.lblModelo.BackColor = System.Drawing.SystemColors.Control
		Me.lblModelo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblModelo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblModelo.Location = New System.Drawing.Point(8, 16)
		Me.lblModelo.Name = "lblModelo"
		Me.lblModelo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblModelo.Size = New System.Drawing.Size(42, 13)
		Me.lblModelo.TabIndex = 20
		Me.lblModelo.Text = "Modelo"
		Me.lblNumeroID.AutoSize = True
		Me.lblNumeroID.BackColor = System.Drawing.SystemColors.Control
		Me.lblNumeroID.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblNumeroID.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblNumeroID.Location = New System.Drawing.Point(8, 112)
		Me.lblNumeroID.Name = "lblNumeroID"
		Me.lblNumeroID.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblNumeroID.Size = New System.Drawing.Size(58, 13)
		Me.lblNumeroID.TabIndex = 19
		Me.lblNumeroID.Text = "Numero ID"
		Me.btnAbrir.Location = New System.Drawing.Point(8, 432)
		Me.btnAbrir.Name = "btnAbrir"
		Me.btnAbrir.Size = New System.Drawing.Size(106, 27)
		Me.btnAbrir.TabIndex = 217
		Me.btnAbrir.Text = "Abrir fichero"
		Me.btnAbrir.UseVisualStyleBackColor = True
		Me.btnGuardar.Enabled = False
		Me.btnGuardar.Location = New System.Drawing.Point(8, 469)
		Me.btnGuardar.Name = "btnGuardar"
		Me.btnGuardar.Size = New System.Drawing.Size(106, 27)
		Me.btnGuardar.TabIndex = 217
		Me.btnGuardar.Text = "Guardar fichero"
		Me.btnGuardar.UseVisualStyleBackColor = True
		Me.btnLeer.Location = New System.Drawing.Point(124, 432)
		Me.btnLeer.Name = "btnLeer"
		Me.btnLeer.Size = New System.Drawing.Size(108, 27)
		Me.btnLeer.TabIndex = 217
		Me.btnLeer.Text = "Leer baliza"
		Me.btnLeer.UseVisualStyleBackColor = True
		Me.btnEscribir.Enabled = False
		Me.btnEscribir.Location = New System.Drawing.Point(124, 469)
		Me.btnEscribir.Name = "btnEscribir"
		Me.btnEscribir.Size = New System.Drawing.Size(108, 27)
		Me.btnEscribir.TabIndex = 217
		Me.btnEscribir.Text = "Escribir baliza"
		Me.btnEscribir.UseVisualStyleBackColor = True
		Me.comActivo.ReadBufferSize = 10240
		Me.comActivo.WriteBufferSize = 4048
		Me.BarraEstado.AllowItemReorder = True
		Me.BarraEstado.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssEstado, Me.pbarEstadoComunicaciones, Me.lblEstadoComunicaciones})
		Me.BarraEstado.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
		Me.BarraEstado.Location = New System.Drawing.Point(0, 504)
		Me.BarraEstado.Name = "BarraEstado"
		Me.BarraEstado.Size = New System.Drawing.Size(710, 22)
		Me.BarraEstado.SizingGrip = False
		Me.BarraEstado.TabIndex = 218
		Me.tssEstado.AutoSize = False
		Me.tssEstado.BackgroundImage = My.Resources.Resources.rojo_12x12
		Me.tssEstado.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.tssEstado.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.tssEstado.Name = "tssEstado"
		Me.tssEstado.Size = New System.Drawing.Size(16, 17)
		Me.pbarEstadoComunicaciones.Maximum = 255
		Me.pbarEstadoComunicaciones.Name = "pbarEstadoComunicaciones"
		Me.pbarEstadoComunicaciones.Size = New System.Drawing.Size(110, 16)
		Me.pbarEstadoComunicaciones.Visible = False
		Me.lblEstadoComunicaciones.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
		Me.lblEstadoComunicaciones.Name = "lblEstadoComunicaciones"
		Me.lblEstadoComunicaciones.Size = New System.Drawing.Size(96, 17)
		Me.lblEstadoComunicaciones.Text = "Comunicaciones"
		Me.lblEstadoComunicaciones.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnFirmware.Location = New System.Drawing.Point(596, 441)
		Me.btnFirmware.Name = "btnFirmware"
		Me.btnFirmware.Size = New System.Drawing.Size(51, 20)
		Me.btnFirmware.TabIndex = 220
		Me.btnFirmware.Text = "Firmware"
		Me.btnFirmware.UseVisualStyleBackColor = True
		Me.btnTest.Location = New System.Drawing.Point(596, 422)
		Me.btnTest.Name = "btnTest"
		Me.btnTest.Size = New System.Drawing.Size(51, 18)
		Me.btnTest.TabIndex = 221
		Me.btnTest.Text = "MF12"
		Me.btnTest.UseVisualStyleBackColor = True
		Me.btnTestAutomatico.Location = New System.Drawing.Point(639, 422)
		Me.btnTestAutomatico.Name = "btnTestAutomatico"
		Me.btnTestAutomatico.Size = New System.Drawing.Size(51, 18)
		Me.btnTestAutomatico.TabIndex = 221
		Me.btnTestAutomatico.Text = "Aut 03"
		Me.btnTestAutomatico.UseVisualStyleBackColor = True
		Me.btnTestAutomaticoMF1204.Location = New System.Drawing.Point(639, 445)
		Me.btnTestAutomaticoMF1204.Name = "btnTestAutomaticoMF1204"
		Me.btnTestAutomaticoMF1204.Size = New System.Drawing.Size(51, 18)
		Me.btnTestAutomaticoMF1204.TabIndex = 221
		Me.btnTestAutomaticoMF1204.Text = "Aut 04"
		Me.btnTestAutomaticoMF1204.UseVisualStyleBackColor = True
		Me.btnAyuda.Location = New System.Drawing.Point(596, 432)
		Me.btnAyuda.Name = "btnAyuda"
		Me.btnAyuda.Size = New System.Drawing.Size(103, 27)
		Me.btnAyuda.TabIndex = 222
		Me.btnAyuda.Text = "Ayuda"
		Me.btnAyuda.UseVisualStyleBackColor = True
		Me.btnTransmitirUsuario.Enabled = False
		Me.btnTransmitirUsuario.Location = New System.Drawing.Point(347, 469)
		Me.btnTransmitirUsuario.Name = "btnTransmitirUsuario"
		Me.btnTransmitirUsuario.Size = New System.Drawing.Size(105, 27)
		Me.btnTransmitirUsuario.TabIndex = 223
		Me.btnTransmitirUsuario.Text = "Transmitir usuario"
		Me.btnTransmitirUsuario.UseVisualStyleBackColor = True
		Me.btnTransmitirUsuario.Visible = False
		Me.btnEditarRitmos.BackColor = System.Drawing.SystemColors.Control
		Me.btnEditarRitmos.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnEditarRitmos.Enabled = False
		Me.btnEditarRitmos.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnEditarRitmos.Location = New System.Drawing.Point(347, 432)
		Me.btnEditarRitmos.Name = "btnEditarRitmos"
		Me.btnEditarRitmos.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnEditarRitmos.Size = New System.Drawing.Size(105, 27)
		Me.btnEditarRitmos.TabIndex = 36
		Me.btnEditarRitmos.Text = " Editar  ritmos"
		Me.btnEditarRitmos.UseVisualStyleBackColor = True
		Me.btnEditarRitmos.Visible = False
		Me.btnSalir.Location = New System.Drawing.Point(596, 469)
		Me.btnSalir.Name = "btnSalir"
		Me.btnSalir.Size = New System.Drawing.Size(103, 27)
		Me.btnSalir.TabIndex = 224
		Me.btnSalir.Text = "Salir"
		Me.btnSalir.UseVisualStyleBackColor = True
		Me.btnMedidorDac.Location = New System.Drawing.Point(619, 461)
		Me.btnMedidorDac.Name = "btnMedidorDac"
		Me.btnMedidorDac.Size = New System.Drawing.Size(75, 23)
		Me.btnMedidorDac.TabIndex = 225
		Me.btnMedidorDac.Text = "DAC"
		Me.btnMedidorDac.UseVisualStyleBackColor = True
		Me.btnMedidorDac.Visible = False
		Me.btnEstablecerParametroXDefecto.BackColor = System.Drawing.SystemColors.Control
		Me.btnEstablecerParametroXDefecto.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnEstablecerParametroXDefecto.Enabled = False
		Me.btnEstablecerParametroXDefecto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnEstablecerParametroXDefecto.Location = New System.Drawing.Point(459, 432)
		Me.btnEstablecerParametroXDefecto.Name = "btnEstablecerParametroXDefecto"
		Me.btnEstablecerParametroXDefecto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnEstablecerParametroXDefecto.Size = New System.Drawing.Size(126, 27)
		Me.btnEstablecerParametroXDefecto.TabIndex = 36
		Me.btnEstablecerParametroXDefecto.Text = "Establecer por defecto"
		Me.btnEstablecerParametroXDefecto.UseVisualStyleBackColor = True
		Me.btnEstablecerParametroXDefecto.Visible = False
		Me.btnRestaurarXDefecto.BackColor = System.Drawing.SystemColors.Control
		Me.btnRestaurarXDefecto.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnRestaurarXDefecto.Enabled = False
		Me.btnRestaurarXDefecto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnRestaurarXDefecto.Location = New System.Drawing.Point(459, 469)
		Me.btnRestaurarXDefecto.Name = "btnRestaurarXDefecto"
		Me.btnRestaurarXDefecto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnRestaurarXDefecto.Size = New System.Drawing.Size(126, 27)
		Me.btnRestaurarXDefecto.TabIndex = 36
		Me.btnRestaurarXDefecto.Text = "Restaurar por defecto"
		Me.btnRestaurarXDefecto.UseVisualStyleBackColor = True
		Me.btnRestaurarXDefecto.Visible = False
		Me.imgLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.imgLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.imgLogo.Image = CType(resources.GetObject("imgLogo.Image"), System.Drawing.Image)
		Me.imgLogo.Location = New System.Drawing.Point(4, 20)
		Me.imgLogo.Name = "imgLogo"
		Me.imgLogo.Size = New System.Drawing.Size(192, 74)
		Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgLogo.TabIndex = 216
		Me.imgLogo.TabStop = False
		'
		'frmPrincipal
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(710, 526)
		Me.Controls.Add(Me.btnSalir)
		Me.Controls.Add(Me.btnMedidorDac)
		Me.Controls.Add(Me.btnTransmitirUsuario)
		Me.Controls.Add(Me.btnAyuda)
		Me.Controls.Add(Me.btnTestAutomaticoMF1204)
		Me.Controls.Add(Me.btnTestAutomatico)
		Me.Controls.Add(Me.btnTest)
		Me.Controls.Add(Me.btnFirmware)
		Me.Controls.Add(Me.BarraEstado)
		Me.Controls.Add(Me.btnEscribir)
		Me.Controls.Add(Me.btnLeer)
		Me.Controls.Add(Me.btnGuardar)
		Me.Controls.Add(Me.btnAbrir)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.imgLogo)
		Me.Controls.Add(Me.tabPrincipal)
		Me.Controls.Add(Me.btnRestaurarXDefecto)
		Me.Controls.Add(Me.btnEstablecerParametroXDefecto)
		Me.Controls.Add(Me.btnEditarRitmos)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "frmPrincipal"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "BRIRATIX .net  "
		Me.tabPrincipal.ResumeLayout(False)
		Me.tabFotocelula.ResumeLayout(False)
		Me.gbxFotocelula.ResumeLayout(False)
		Me.gbxFotocelula.PerformLayout()
		CType(Me.nudRetardoFotocelula, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudLuzBalizaOff, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudLuzBalizaOn, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabAlimentacion.ResumeLayout(False)
		Me.gbxAlimentacion.ResumeLayout(False)
		Me.gbxAlimentacion.PerformLayout()
		CType(Me.nudAlarmaTemperaturaMaxima, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudAjusteFinoTensionBateria, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudTiempoAbsorcion, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMuestreoBateria, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabDestellos.ResumeLayout(False)
		Me._FrameP_3.ResumeLayout(False)
		Me._FrameP_3.PerformLayout()
		CType(Me.nudNumeroDestellosaEjecutar2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudNumeroDestellosaEjecutar, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudTiempoAutoSleep, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudAtenuacionNocturna, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudNivelLuminosidad, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudPorcentajePWMResidual, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudIntensidadLed, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabComunicaciones.ResumeLayout(False)
		Me._FrameP_4.ResumeLayout(False)
		Me._FrameP_4.PerformLayout()
		CType(Me.nudIntervaloWakeupBT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudOffsetSincronismoGPS, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMinCalidadGPS, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMinSatelites, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMaxGPSOff, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudMaxGPSOn, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudPasswordInfrarojos, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudEscaneoInfrarojo, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudDuracionTelemandoIRDA, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudDuracionWakeupBT, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudTiempoPulsoSincro, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabTelemando.ResumeLayout(False)
		Me.grbExternas.ResumeLayout(False)
		Me.grbExternas.PerformLayout()
		CType(Me.nudTemporizacionExterna2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nudTemporizacionExterna1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrameTelemando.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		CType(Me.imageLedVerdeEntrada2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imageLedVerdeEntrada1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeSobretensionBateria, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoSobretensionBateria, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeAlarmaTemperatura, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoAlarmaTemperatura, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeAlarmaConsumoAltoPanel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeAlarmaConsumoBajoPanel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeAlarmaConsumoBajoCorona, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedVerdeAlarmaBateriaBaja, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoAlarmaConsumoAltoPanel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoAlarmaConsumoBajoPanel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoAlarmaConsumoBajoCorona, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageLedRojoAlarmaBateriaBaja, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imageLedRojoEntrada1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.imageLedRojoEntrada2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tabConfiguracion.ResumeLayout(False)
		Me._FrameP_5.ResumeLayout(False)
		Me.tabVisualizacion.ResumeLayout(False)
		Me._FrameP_6.ResumeLayout(False)
		Me._FrameP_6.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.BarraEstado.ResumeLayout(False)
		Me.BarraEstado.PerformLayout()
		CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
