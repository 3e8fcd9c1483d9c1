''' <summary>
''' Reads four input channels from a board through the Ixud driver calls on a timer, and shows each
''' reading as text with two decimals. The Start/Stop button starts and stops this. Starting
''' initialises the driver and then enables tmrMedida. Stopping disables the timer and then closes
''' the driver. Each tick configures the input, reads channels 0, 1, 2 and 4 into the public fields,
''' and formats them with ConvDobleLed. Both event handlers discard any exception without showing
''' it.
''' </summary>
Public Class frmAnalogicInput

    ''' <summary>
    ''' Holds the last driver return code. Both handlers overwrite it, so it only means something
    ''' right after the call that set it.
    ''' </summary>
    Dim res As UInt32
    Public Const BOARD As Integer = 0

    Dim dwDataNum As UInt32 = 100
    ' Variables
    Dim fBuf(dwDataNum - 1) As Single

    ''' <summary>
    ''' These hold the latest readings. After a successful read, VBateria and Vin hold the value
    ''' times 3, while Vcc and Vref hold the value as read.
    ''' </summary>
    Public VBateria As Single = 0
    Public Vin As Single = 0
    Public Vcc As Single = 0
    Public Vref As Single = 0


  

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim BoardID As UInt32
        Dim CardInfo As IXUD_CARD_INFO
        Dim DeviceInfo As IXUD_DEVICE_INFO
        Dim dwDllVersion As UInt32
        Dim tmp_string As String

        Try
            ' The button caption is the only record of whether the driver is running, so the text
            ' compared here must match the captions set below exactly.
            If btnStart.Text = "Start" Then
                res = Ixud_DriverInit(BoardID)
                If res <> ErrorCode.UD_NoError Then
                    lblEstado.Text = "Estado: Error"
                    MsgBox("Error Code:" & Str(res) & vbCrLf & ErrorCode2Str(res))
                    Exit Sub
                End If
                dwDllVersion = 0
                res = Ixud_GetDllVersion(dwDllVersion)
                lblEstado.Text = "Unidac PCI-1202H v." & dwDllVersion
                tmp_string = ""
                res = Ixud_GetCardInfo(0, DeviceInfo, CardInfo, tmp_string)
                btnStart.Text = "Stop"

                ' The timer is enabled only after init succeeded, so ticks never call the driver
                ' before it is initialised.
                tmrMedida.Enabled = True

            Else
                btnStart.Text = "Start"
                ' The timer is stopped before the driver is closed, so no later tick reads from a
                ' closed driver.
                tmrMedida.Enabled = False
                res = Ixud_DriverClose()

                lblEstado.Text = "Estado: En espera"

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tmrMedida_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMedida.Tick
        Try
            'Configuracion de la entrada analogica 
            res = Ixud_ConfigAI(0, 2, 2048, 1, 23)

            ' A failure at any step exits the tick early. Text boxes filled earlier keep their new
            ' values, and later ones keep the previous tick's values.
            If (res <> ErrorCode.UD_NoError) Then
                lblEstado.Text = "Estado: error de configuración"
                Exit Sub
            End If

            '----------------------------------------------------------------------------------------
            res = Ixud_ReadAI(0, 0, 14, VBateria)
            If (res <> ErrorCode.UD_NoError) Then
                lblEstado.Text = "Estado: error de lectura en canal 0" & vbCrLf & ErrorCode2Str(res)
                Exit Sub
            End If
            ' Only channels 0 and 1 are scaled. For example, a reading of 4.2 becomes 12.6 and is
            ' shown as "12.60".
            VBateria = VBateria * 3
            txtBateria.Text = ConvDobleLed(VBateria)
            '---------------------------------------------------------------------------------------
            res = Ixud_ReadAI(0, 1, 14, Vin)
            If (res <> ErrorCode.UD_NoError) Then
                lblEstado.Text = "Estado: error de lectura en canal 1" & vbCrLf & ErrorCode2Str(res)
                Exit Sub
            End If
            Vin = Vin * 3
            txtVin.Text = ConvDobleLed(Vin)
            '----------------------------------------------------------------------------------------
            res = Ixud_ReadAI(0, 2, 14, Vcc)
            If (res <> ErrorCode.UD_NoError) Then
                lblEstado.Text = "Estado: error de lectura en canal 2" & vbCrLf & ErrorCode2Str(res)
                Exit Sub
            End If
            txtVcc.Text = ConvDobleLed(Vcc)
            '----------------------------------------------------------------------------------------
            res = Ixud_ReadAI(0, 4, 14, Vref)
            If (res <> ErrorCode.UD_NoError) Then
                lblEstado.Text = "Estado: error de lectura en canal 4"
                Exit Sub
            End If

            txtVref.Text = ConvDobleLed(Vref)
            '----------------------------------------------------------------------------------------
            Application.DoEvents()

            ' This is reached only when all four reads succeed.
            lblEstado.Text = "Estado: conversión OK"

        Catch ex As Exception

        End Try



    End Sub

    ''' <summary>
    ''' Formats at least two integer digits, a point and two decimals, e.g. 3.456 gives "03.46",
    ''' 3.996 gives "04.00" and -1.5 gives "-01.50". Returns "" on error.
    ''' </summary>
    Public Function ConvDobleLed(ByVal Valor As Single) As String
        Try
            ' Rounded to hundredths first, so a carry reaches the integer part.
            Valor = Math.Round(Valor, 2)
            'Calculo de la Parte Entera
            Dim p1 As Integer = Fix(Valor)
            ' The sign comes from Valor, not p1, because Fix(-0.5) is 0. So -0.5 gives "-00." here
            ' and "-00.50" in the end.
            Dim cad As String = If(Valor < 0, "-", "") & Math.Abs(p1).ToString.PadLeft(2, "0"c) + "."
            'calculo de la parte decimal
            Valor = Valor - p1
            Valor = Valor * 100
            ' Assigning a Single to an Integer rounds instead of truncating, so 45.6 becomes 46. The
            ' sign is already in front of the integer part.
            Dim p2 As Integer = Math.Abs(Valor)
            ' Integer parts of three or more digits are not cut, so 123.4 gives "123.40".
            cad = cad & p2.ToString.PadLeft(2, "0"c)
            Return cad
        Catch ex As Exception
            ' A formatting failure shows an empty text box instead of stopping the tick.
            Return ""
        End Try

    End Function

End Class
