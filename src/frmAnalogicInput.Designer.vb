<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAnalogicInput
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBateria = New System.Windows.Forms.TextBox
        Me.txtVin = New System.Windows.Forms.TextBox
        Me.txtVcc = New System.Windows.Forms.TextBox
        Me.txtVref = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.tmrMedida = New System.Windows.Forms.Timer(Me.components)
        Me.lblEstado = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bateria :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 25)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Vin :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 186)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Vcc :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 254)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Vref :"
        '
        'txtBateria
        '
        Me.txtBateria.BackColor = System.Drawing.Color.DimGray
        Me.txtBateria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBateria.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBateria.ForeColor = System.Drawing.Color.Red
        Me.txtBateria.Location = New System.Drawing.Point(131, 24)
        Me.txtBateria.Name = "txtBateria"
        Me.txtBateria.ReadOnly = True
        Me.txtBateria.Size = New System.Drawing.Size(187, 63)
        Me.txtBateria.TabIndex = 1
        Me.txtBateria.TabStop = False
        Me.txtBateria.Text = "00,00"
        Me.txtBateria.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVin
        '
        Me.txtVin.BackColor = System.Drawing.Color.DimGray
        Me.txtVin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVin.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVin.ForeColor = System.Drawing.Color.Orange
        Me.txtVin.Location = New System.Drawing.Point(131, 92)
        Me.txtVin.Name = "txtVin"
        Me.txtVin.ReadOnly = True
        Me.txtVin.Size = New System.Drawing.Size(187, 63)
        Me.txtVin.TabIndex = 1
        Me.txtVin.TabStop = False
        Me.txtVin.Text = "00,00"
        Me.txtVin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVcc
        '
        Me.txtVcc.BackColor = System.Drawing.Color.DimGray
        Me.txtVcc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVcc.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVcc.ForeColor = System.Drawing.Color.Yellow
        Me.txtVcc.Location = New System.Drawing.Point(131, 160)
        Me.txtVcc.Name = "txtVcc"
        Me.txtVcc.ReadOnly = True
        Me.txtVcc.Size = New System.Drawing.Size(187, 63)
        Me.txtVcc.TabIndex = 1
        Me.txtVcc.TabStop = False
        Me.txtVcc.Text = "00,00"
        Me.txtVcc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVref
        '
        Me.txtVref.BackColor = System.Drawing.Color.DimGray
        Me.txtVref.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVref.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVref.ForeColor = System.Drawing.Color.Lime
        Me.txtVref.Location = New System.Drawing.Point(131, 228)
        Me.txtVref.Name = "txtVref"
        Me.txtVref.ReadOnly = True
        Me.txtVref.Size = New System.Drawing.Size(187, 63)
        Me.txtVref.TabIndex = 1
        Me.txtVref.TabStop = False
        Me.txtVref.Text = "00,00"
        Me.txtVref.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.Location = New System.Drawing.Point(105, 310)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(125, 40)
        Me.btnStart.TabIndex = 0
        Me.btnStart.Text = "Start"
        Me.btnStart.UseVisualStyleBackColor = True
        '
        'lblEstado
        '
        Me.lblEstado.AutoSize = True
        Me.lblEstado.Location = New System.Drawing.Point(4, 367)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(96, 13)
        Me.lblEstado.TabIndex = 3
        Me.lblEstado.Text = "Estado : en espera"
        '
        'frmMain
        '
        Me.AcceptButton = Me.btnStart
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 383)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.txtVref)
        Me.Controls.Add(Me.txtVcc)
        Me.Controls.Add(Me.txtVin)
        Me.Controls.Add(Me.txtBateria)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Medidor PCI 1202"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBateria As System.Windows.Forms.TextBox
    Friend WithEvents txtVin As System.Windows.Forms.TextBox
    Friend WithEvents txtVcc As System.Windows.Forms.TextBox
    Friend WithEvents txtVref As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents tmrMedida As System.Windows.Forms.Timer
    Friend WithEvents lblEstado As System.Windows.Forms.Label
End Class
