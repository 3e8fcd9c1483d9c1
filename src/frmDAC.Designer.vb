<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDAC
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
        Me.lblCardInfo = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCardInfo
        '
        Me.lblCardInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCardInfo.Location = New System.Drawing.Point(12, 541)
        Me.lblCardInfo.Name = "lblCardInfo"
        Me.lblCardInfo.Size = New System.Drawing.Size(395, 58)
        Me.lblCardInfo.TabIndex = 0
        '
        'frmDAC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 608)
        Me.Controls.Add(Me.lblCardInfo)
        Me.Name = "frmDAC"
        Me.Text = "MedidorUnidac"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCardInfo As System.Windows.Forms.Label
End Class
