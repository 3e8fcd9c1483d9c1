<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPautas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPautas))
        Me.btnNuevo = New System.Windows.Forms.Button()
        Me.btnAbrir = New System.Windows.Forms.Button()
        Me.btnGuardar = New System.Windows.Forms.Button()
        Me.btnLeer = New System.Windows.Forms.Button()
        Me.btnEscribir = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.dgvPautas = New System.Windows.Forms.DataGridView()
        Me.cTotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c1D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c1O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c2O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c3O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c4D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c4O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c5D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c5O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c6D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c6O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c7D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c7O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c8D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c8O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c9D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c9O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c10O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c11O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c12O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c13O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c14O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c15D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16D = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.c16O = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colNumDestello = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvPautas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNuevo
        '
        Me.btnNuevo.Location = New System.Drawing.Point(13, 13)
        Me.btnNuevo.Name = "btnNuevo"
        Me.btnNuevo.Size = New System.Drawing.Size(65, 33)
        Me.btnNuevo.TabIndex = 0
        Me.btnNuevo.Text = "Nuevo"
        Me.btnNuevo.UseVisualStyleBackColor = True
        '
        'btnAbrir
        '
        Me.btnAbrir.Location = New System.Drawing.Point(84, 13)
        Me.btnAbrir.Name = "btnAbrir"
        Me.btnAbrir.Size = New System.Drawing.Size(65, 33)
        Me.btnAbrir.TabIndex = 0
        Me.btnAbrir.Text = "Abrir"
        Me.btnAbrir.UseVisualStyleBackColor = True
        '
        'btnGuardar
        '
        Me.btnGuardar.Location = New System.Drawing.Point(155, 13)
        Me.btnGuardar.Name = "btnGuardar"
        Me.btnGuardar.Size = New System.Drawing.Size(65, 33)
        Me.btnGuardar.TabIndex = 0
        Me.btnGuardar.Text = "Guardar"
        Me.btnGuardar.UseVisualStyleBackColor = True
        '
        'btnLeer
        '
        Me.btnLeer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLeer.Location = New System.Drawing.Point(371, 12)
        Me.btnLeer.Name = "btnLeer"
        Me.btnLeer.Size = New System.Drawing.Size(111, 33)
        Me.btnLeer.TabIndex = 0
        Me.btnLeer.Text = "Leer dispositivo"
        Me.btnLeer.UseVisualStyleBackColor = True
        '
        'btnEscribir
        '
        Me.btnEscribir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEscribir.Location = New System.Drawing.Point(488, 12)
        Me.btnEscribir.Name = "btnEscribir"
        Me.btnEscribir.Size = New System.Drawing.Size(111, 33)
        Me.btnEscribir.TabIndex = 0
        Me.btnEscribir.Text = "Escribir dispositivo"
        Me.btnEscribir.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSalir.Location = New System.Drawing.Point(622, 13)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(65, 33)
        Me.btnSalir.TabIndex = 0
        Me.btnSalir.Text = "Cerrar"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'dgvPautas
        '
        Me.dgvPautas.AllowUserToAddRows = False
        Me.dgvPautas.AllowUserToDeleteRows = False
        Me.dgvPautas.AllowUserToResizeRows = False
        Me.dgvPautas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPautas.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPautas.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPautas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPautas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cTotal, Me.c1D, Me.c1O, Me.c2D, Me.c2O, Me.c3D, Me.c3O, Me.c4D, Me.c4O, Me.c5D, Me.c5O, Me.c6D, Me.c6O, Me.c7D, Me.c7O, Me.c8D, Me.c8O, Me.c9D, Me.c9O, Me.c10D, Me.c10O, Me.c11D, Me.c11O, Me.c12D, Me.c12O, Me.c13D, Me.c13O, Me.c14D, Me.c14O, Me.c15D, Me.c16D, Me.c16O, Me.colNumDestello})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = Nothing
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPautas.DefaultCellStyle = DataGridViewCellStyle29
        Me.dgvPautas.Location = New System.Drawing.Point(12, 52)
        Me.dgvPautas.MultiSelect = False
        Me.dgvPautas.Name = "dgvPautas"
        Me.dgvPautas.RowHeadersVisible = False
        Me.dgvPautas.RowHeadersWidth = 30
        Me.dgvPautas.RowTemplate.DefaultCellStyle.Format = "N2"
        Me.dgvPautas.RowTemplate.DefaultCellStyle.NullValue = Nothing
        Me.dgvPautas.Size = New System.Drawing.Size(675, 197)
        Me.dgvPautas.TabIndex = 15
        '
        'cTotal
        '
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.AntiqueWhite
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.cTotal.DefaultCellStyle = DataGridViewCellStyle21
        Me.cTotal.FillWeight = 50.0!
        Me.cTotal.HeaderText = "Total"
        Me.cTotal.MinimumWidth = 50
        Me.cTotal.Name = "cTotal"
        Me.cTotal.ReadOnly = True
        Me.cTotal.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.cTotal.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.cTotal.Width = 50
        '
        'c1D
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.c1D.DefaultCellStyle = DataGridViewCellStyle2
        Me.c1D.FillWeight = 50.0!
        Me.c1D.HeaderText = "1D"
        Me.c1D.MinimumWidth = 50
        Me.c1D.Name = "c1D"
        Me.c1D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c1D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c1D.Width = 50
        '
        'c1O
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.c1O.DefaultCellStyle = DataGridViewCellStyle3
        Me.c1O.FillWeight = 50.0!
        Me.c1O.HeaderText = "1O"
        Me.c1O.MinimumWidth = 50
        Me.c1O.Name = "c1O"
        Me.c1O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c1O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c1O.Width = 50
        '
        'c2D
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.c2D.DefaultCellStyle = DataGridViewCellStyle4
        Me.c2D.FillWeight = 50.0!
        Me.c2D.HeaderText = "2D"
        Me.c2D.MinimumWidth = 50
        Me.c2D.Name = "c2D"
        Me.c2D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c2D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c2D.Width = 50
        '
        'c2O
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.c2O.DefaultCellStyle = DataGridViewCellStyle5
        Me.c2O.FillWeight = 50.0!
        Me.c2O.HeaderText = "2O"
        Me.c2O.MinimumWidth = 50
        Me.c2O.Name = "c2O"
        Me.c2O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c2O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c2O.Width = 50
        '
        'c3D
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.c3D.DefaultCellStyle = DataGridViewCellStyle6
        Me.c3D.FillWeight = 50.0!
        Me.c3D.HeaderText = "3D"
        Me.c3D.MinimumWidth = 50
        Me.c3D.Name = "c3D"
        Me.c3D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c3D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c3D.Width = 50
        '
        'c3O
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.c3O.DefaultCellStyle = DataGridViewCellStyle7
        Me.c3O.FillWeight = 50.0!
        Me.c3O.HeaderText = "3O"
        Me.c3O.MinimumWidth = 50
        Me.c3O.Name = "c3O"
        Me.c3O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c3O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c3O.Width = 50
        '
        'c4D
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.c4D.DefaultCellStyle = DataGridViewCellStyle8
        Me.c4D.FillWeight = 50.0!
        Me.c4D.HeaderText = "4D"
        Me.c4D.MinimumWidth = 50
        Me.c4D.Name = "c4D"
        Me.c4D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c4D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c4D.Width = 50
        '
        'c4O
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.c4O.DefaultCellStyle = DataGridViewCellStyle9
        Me.c4O.FillWeight = 50.0!
        Me.c4O.HeaderText = "4O"
        Me.c4O.MinimumWidth = 50
        Me.c4O.Name = "c4O"
        Me.c4O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c4O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c4O.Width = 50
        '
        'c5D
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.c5D.DefaultCellStyle = DataGridViewCellStyle10
        Me.c5D.FillWeight = 50.0!
        Me.c5D.HeaderText = "5D"
        Me.c5D.MinimumWidth = 50
        Me.c5D.Name = "c5D"
        Me.c5D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c5D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c5D.Width = 50
        '
        'c5O
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.c5O.DefaultCellStyle = DataGridViewCellStyle11
        Me.c5O.FillWeight = 50.0!
        Me.c5O.HeaderText = "5O"
        Me.c5O.MinimumWidth = 50
        Me.c5O.Name = "c5O"
        Me.c5O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c5O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c5O.Width = 50
        '
        'c6D
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.c6D.DefaultCellStyle = DataGridViewCellStyle12
        Me.c6D.FillWeight = 50.0!
        Me.c6D.HeaderText = "6D"
        Me.c6D.MinimumWidth = 50
        Me.c6D.Name = "c6D"
        Me.c6D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c6D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c6D.Width = 50
        '
        'c6O
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = Nothing
        Me.c6O.DefaultCellStyle = DataGridViewCellStyle13
        Me.c6O.FillWeight = 50.0!
        Me.c6O.HeaderText = "6O"
        Me.c6O.MinimumWidth = 50
        Me.c6O.Name = "c6O"
        Me.c6O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c6O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c6O.Width = 50
        '
        'c7D
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.c7D.DefaultCellStyle = DataGridViewCellStyle14
        Me.c7D.FillWeight = 50.0!
        Me.c7D.HeaderText = "7D"
        Me.c7D.MinimumWidth = 50
        Me.c7D.Name = "c7D"
        Me.c7D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c7D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c7D.Width = 50
        '
        'c7O
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.c7O.DefaultCellStyle = DataGridViewCellStyle15
        Me.c7O.FillWeight = 50.0!
        Me.c7O.HeaderText = "7O"
        Me.c7O.MinimumWidth = 50
        Me.c7O.Name = "c7O"
        Me.c7O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c7O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c7O.Width = 50
        '
        'c8D
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.c8D.DefaultCellStyle = DataGridViewCellStyle16
        Me.c8D.FillWeight = 50.0!
        Me.c8D.HeaderText = "8D"
        Me.c8D.MinimumWidth = 50
        Me.c8D.Name = "c8D"
        Me.c8D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c8D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c8D.Width = 50
        '
        'c8O
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.c8O.DefaultCellStyle = DataGridViewCellStyle17
        Me.c8O.FillWeight = 50.0!
        Me.c8O.HeaderText = "8O"
        Me.c8O.MinimumWidth = 50
        Me.c8O.Name = "c8O"
        Me.c8O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c8O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c8O.Width = 50
        '
        'c9D
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.c9D.DefaultCellStyle = DataGridViewCellStyle18
        Me.c9D.FillWeight = 50.0!
        Me.c9D.HeaderText = "9D"
        Me.c9D.MinimumWidth = 50
        Me.c9D.Name = "c9D"
        Me.c9D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c9D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c9D.Width = 50
        '
        'c9O
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.c9O.DefaultCellStyle = DataGridViewCellStyle19
        Me.c9O.FillWeight = 50.0!
        Me.c9O.HeaderText = "9O"
        Me.c9O.MinimumWidth = 50
        Me.c9O.Name = "c9O"
        Me.c9O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c9O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c9O.Width = 50
        '
        'c10D
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.c10D.DefaultCellStyle = DataGridViewCellStyle20
        Me.c10D.FillWeight = 50.0!
        Me.c10D.HeaderText = "10D"
        Me.c10D.MinimumWidth = 50
        Me.c10D.Name = "c10D"
        Me.c10D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c10D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c10D.Width = 50
        '
        'c10O
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.c10O.DefaultCellStyle = DataGridViewCellStyle22
        Me.c10O.FillWeight = 50.0!
        Me.c10O.HeaderText = "10O"
        Me.c10O.MinimumWidth = 50
        Me.c10O.Name = "c10O"
        Me.c10O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c10O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c10O.Width = 50
        '
        'c11D
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.c11D.DefaultCellStyle = DataGridViewCellStyle23
        Me.c11D.FillWeight = 50.0!
        Me.c11D.HeaderText = "11D"
        Me.c11D.MinimumWidth = 50
        Me.c11D.Name = "c11D"
        Me.c11D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c11D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c11D.Width = 50
        '
        'c11O
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.c11O.DefaultCellStyle = DataGridViewCellStyle24
        Me.c11O.FillWeight = 50.0!
        Me.c11O.HeaderText = "11O"
        Me.c11O.MinimumWidth = 50
        Me.c11O.Name = "c11O"
        Me.c11O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c11O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c11O.Width = 50
        '
        'c12D
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.c12D.DefaultCellStyle = DataGridViewCellStyle25
        Me.c12D.FillWeight = 50.0!
        Me.c12D.HeaderText = "12D"
        Me.c12D.MinimumWidth = 50
        Me.c12D.Name = "c12D"
        Me.c12D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c12D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c12D.Width = 50
        '
        'c12O
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.c12O.DefaultCellStyle = DataGridViewCellStyle26
        Me.c12O.FillWeight = 50.0!
        Me.c12O.HeaderText = "12O"
        Me.c12O.MinimumWidth = 50
        Me.c12O.Name = "c12O"
        Me.c12O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c12O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c12O.Width = 50
        '
        'c13D
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = Nothing
        Me.c13D.DefaultCellStyle = DataGridViewCellStyle27
        Me.c13D.FillWeight = 50.0!
        Me.c13D.HeaderText = "13D"
        Me.c13D.MinimumWidth = 50
        Me.c13D.Name = "c13D"
        Me.c13D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c13D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c13D.Width = 50
        '
        'c13O
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.c13O.DefaultCellStyle = DataGridViewCellStyle28
        Me.c13O.FillWeight = 50.0!
        Me.c13O.HeaderText = "13O"
        Me.c13O.MinimumWidth = 50
        Me.c13O.Name = "c13O"
        Me.c13O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c13O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c13O.Width = 50
        '
        'c14D
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = Nothing
        Me.c14D.DefaultCellStyle = DataGridViewCellStyle30
        Me.c14D.FillWeight = 50.0!
        Me.c14D.HeaderText = "14D"
        Me.c14D.MinimumWidth = 50
        Me.c14D.Name = "c14D"
        Me.c14D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c14D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14D.Width = 50
        '
        'c14O
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.c14O.DefaultCellStyle = DataGridViewCellStyle31
        Me.c14O.FillWeight = 50.0!
        Me.c14O.HeaderText = "14O"
        Me.c14O.MinimumWidth = 50
        Me.c14O.Name = "c14O"
        Me.c14O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c14O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c14O.Width = 50
        '
        'c15D
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.c15D.DefaultCellStyle = DataGridViewCellStyle32
        Me.c15D.FillWeight = 50.0!
        Me.c15D.HeaderText = "15D"
        Me.c15D.MinimumWidth = 50
        Me.c15D.Name = "c15D"
        Me.c15D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c15D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c15D.Width = 50
        '
        'c16D
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = Nothing
        Me.c16D.DefaultCellStyle = DataGridViewCellStyle33
        Me.c16D.FillWeight = 50.0!
        Me.c16D.HeaderText = "16D"
        Me.c16D.MinimumWidth = 50
        Me.c16D.Name = "c16D"
        Me.c16D.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c16D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16D.Width = 50
        '
        'c16O
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.c16O.DefaultCellStyle = DataGridViewCellStyle34
        Me.c16O.FillWeight = 50.0!
        Me.c16O.HeaderText = "16O"
        Me.c16O.MinimumWidth = 50
        Me.c16O.Name = "c16O"
        Me.c16O.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.c16O.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.c16O.Width = 50
        '
        'colNumDestello
        '
        Me.colNumDestello.HeaderText = "Num. d."
        Me.colNumDestello.MinimumWidth = 50
        Me.colNumDestello.Name = "colNumDestello"
        Me.colNumDestello.Visible = False
        Me.colNumDestello.Width = 50
        '
        'frmPautas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 261)
        Me.Controls.Add(Me.dgvPautas)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.btnEscribir)
        Me.Controls.Add(Me.btnLeer)
        Me.Controls.Add(Me.btnGuardar)
        Me.Controls.Add(Me.btnAbrir)
        Me.Controls.Add(Me.btnNuevo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPautas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edición de ritmos"
        CType(Me.dgvPautas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNuevo As System.Windows.Forms.Button
    Friend WithEvents btnAbrir As System.Windows.Forms.Button
    Friend WithEvents btnGuardar As System.Windows.Forms.Button
    Friend WithEvents btnLeer As System.Windows.Forms.Button
    Friend WithEvents btnEscribir As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents dgvPautas As System.Windows.Forms.DataGridView
    Friend WithEvents cTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c1D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c1O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c2D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c2O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c3D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c3O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c4D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c4O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c5D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c5O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c6D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c6O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c7D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c7O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c8D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c8O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c9D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c9O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c10O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c11O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c12O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c13O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c14O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c15D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents c16O As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colNumDestello As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
