' Marks tabs of the main form as having unsaved changes by wrapping their caption in "**" whenever
' one of their controls changes. The markers are stripped again after the parameters have been
' read. Each handler is tied to its controls only through its Handles list, so a new control on a
' tab needs its event added to the matching list. One handler also enables two message controls
' according to the selected port function, and another caps a text field at 8.
Imports Microsoft.Win32

Partial Public Class frmPrincipal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents here so the Handles clauses in this file can attach to their events.
    ''' </summary>
    Public WithEvents cmbFuncionalidad2Puerto As System.Windows.Forms.ComboBox
    Public WithEvents txtHorasPicoDia As System.Windows.Forms.TextBox
    Public WithEvents cmbTipoMensaje6 As System.Windows.Forms.ComboBox

    Private Sub Alimentacion_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAlarmaTemperaturaMaxima.ValueChanged, nudAjusteFinoTensionBateria.ValueChanged, nudTiempoAbsorcion.ValueChanged, nudMuestreoBateria.ValueChanged, cmbTipoBaliza.SelectedIndexChanged, txtHorasPicoDia.TextChanged, txtMinConsumoLed.TextChanged, txtMaxConsumoLed.TextChanged, txtMaxCorrientePanel.TextChanged, txtTestBateria.TextChanged, txtFactorA.TextChanged, txtFactorB.TextChanged, txtFactorC.TextChanged, txtVBoost.TextChanged, txtVFlotacion.TextChanged, txtVMinFlotacion.TextChanged, txtAutoDeteccion6V.TextChanged, txtAutoDeteccion24V.TextChanged
        Try
            ' Any "*" in the caption counts as already marked, so repeated changes wrap it only
            ' once: "Tab" becomes "**Tab**" and stays that way.
            If InStr(tabAlimentacion.Text, "*") = 0 Then
                tabAlimentacion.Text = "**" + tabAlimentacion.Text + "**"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Destellos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNumeroDestellosaEjecutar.ValueChanged, nudNumeroDestellosaEjecutar2.ValueChanged, nudTiempoAutoSleep.ValueChanged, nudAtenuacionNocturna.ValueChanged, nudNivelLuminosidad.ValueChanged, nudPorcentajePWMResidual.ValueChanged, nudIntensidadLed.ValueChanged, txtAlarmaBateriaON.TextChanged, txtAlarmaBateriaOFF.TextChanged, chkNaufragio.CheckedChanged, chkSleep.CheckedChanged, cmbFuncionalidad.SelectedIndexChanged, cmbOrigenDestelloLVD.SelectedIndexChanged, cmbTipoRegulacion.SelectedIndexChanged, cmbLVD.SelectedIndexChanged
        ' Unlike the Alimentacion and Comunicaciones handlers, this one and Telemando_ValueChanged
        ' have no Try block, so an exception here reaches the caller.
        If InStr(tabDestellos.Text, "*") = 0 Then
            tabDestellos.Text = "**" + tabDestellos.Text + "**"
        End If
    End Sub

    Private Sub Comunicaciones_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEnableMensaje21.CheckedChanged, chkSincronismoGPS.CheckedChanged, chkGsmPresente.CheckedChanged, nudIntervaloWakeupBT.ValueChanged, nudDuracionWakeupBT.ValueChanged, nudOffsetSincronismoGPS.ValueChanged, nudMinCalidadGPS.ValueChanged, nudMinSatelites.ValueChanged, nudMaxGPSOn.ValueChanged, nudMaxGPSOff.ValueChanged, nudPasswordInfrarojos.ValueChanged, nudEscaneoInfrarojo.ValueChanged, nudDuracionTelemandoIRDA.ValueChanged, nudTiempoPulsoSincro.ValueChanged, txtOffsetSincronismo.TextChanged, cmbTipoMensaje6.SelectedIndexChanged
        Try
            If InStr(tabComunicaciones.Text, "*") = 0 Then
                tabComunicaciones.Text = "**" + tabComunicaciones.Text + "**"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbFuncionalidad2Puerto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFuncionalidad2Puerto.SelectedIndexChanged
        If InStr(tabComunicaciones.Text, "*") = 0 Then
            tabComunicaciones.Text = "**" + tabComunicaciones.Text + "**"
        End If

        ' Only indexes 2 and 4 enable both controls; no selection (-1) or any other index disables
        ' them.
        If cmbFuncionalidad2Puerto.SelectedIndex = 2 Or cmbFuncionalidad2Puerto.SelectedIndex = 4 Then
            chkEnableMensaje21.Enabled = True
            cmbTipoMensaje6.Enabled = True
        Else
            chkEnableMensaje21.Enabled = False
            cmbTipoMensaje6.Enabled = False
        End If

    End Sub

    Private Sub EliminarAvisoParametrosSinGuardar()
        'Procedimiento que después de leer los parámetros de hardware y software del
        'sistema se encarga de eliminar los asteriscos que indican que estos parámetros
        'todavía no han sido guardados en el sistema
        Dim Pagina As Object

        Try


            ' Pagina is typed Object, so .text is resolved late-bound at run time; Replace removes
            ' every "**", turning "**Tab**" back into "Tab".
            For Each Pagina In tabPrincipal.TabPages
                Pagina.text = Replace(Pagina.text, "**", "")
            Next Pagina

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtHorasPicoDia_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHorasPicoDia.Leave
        ' Non-numeric text is left as it is; values above 8, such as 9.5, are replaced by "8"
        ' after a message, while 8 itself is accepted.
        If IsNumeric(txtHorasPicoDia.Text) Then
            If CDec(txtHorasPicoDia.Text) > 8 Then
                MsgBox("Valor excede el límite: 8", MsgBoxStyle.Information, "Error")
                ' Setting the text raises TextChanged, so Alimentacion_ValueChanged marks the
                ' Alimentacion tab as unsaved.
                txtHorasPicoDia.Text = "8"
            End If
        End If
    End Sub

    Private Sub Telemando_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTemporizacionExterna1.ValueChanged, nudTemporizacionExterna2.ValueChanged, cmbTipoExterna1.SelectedIndexChanged, cmbTipoExterna2.SelectedIndexChanged, cmbReposoExterna1.SelectedIndexChanged, cmbReposoExterna2.SelectedIndexChanged
        If InStr(tabTelemando.Text, "*") = 0 Then
            tabTelemando.Text = "**" + tabTelemando.Text + "**"
        End If
    End Sub

End Class
