Imports System.IO.Ports

Public Class frmConsola

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click

        ' Errors are skipped so the form still closes when closing the port fails.
        On Error Resume Next

        auxSerial.Close()
        Me.Close()

    End Sub

    Private Sub frmConsola_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If frmPrincipal.cmbListaPuertos.Text = "" Then
                MsgBox(mvarCadenasRecursos(250))
                Me.Close()
                Exit Sub
            End If
            auxSerial.PortName = CType(frmPrincipal.cmbListaPuertos.SelectedItem, String)
            auxSerial.BaudRate = 9600
            auxSerial.Parity = IO.Ports.Parity.None
            auxSerial.DataBits = 8
            auxSerial.Handshake = IO.Ports.Handshake.None
            ' Encoding.Default decodes incoming bytes with the system ANSI code page.
            auxSerial.Encoding = System.Text.Encoding.Default
            auxSerial.DtrEnable = True
            auxSerial.Open()
            Exit Sub
        Catch ex As Exception
            MsgBox(Err.Description, vbCritical, "Error")
            Exit Sub
        End Try
    End Sub

    Private Sub auxSerial_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles auxSerial.DataReceived
        ' ReadExisting returns only what is buffered now, so one message may be appended in
        ' several pieces. The event comes on a worker thread, so the text box is written on the
        ' form's own thread.
        txtConsola.BeginInvoke(New Action(Of String)(AddressOf txtConsola.AppendText), auxSerial.ReadExisting())
    End Sub

    Private Sub btnBorrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorrar.Click
        txtConsola.Text = ""
    End Sub
End Class
