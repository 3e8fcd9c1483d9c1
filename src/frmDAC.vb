''' <summary>
''' Opens the UniDAQ driver when the form loads and closes it when the form closes. On load it shows
''' the DLL version in the title, and the description and IDs of the card at index BOARD in a label.
''' A nonzero driver-init result or any exception reports the error, closes the form and returns
''' False.
''' </summary>
Public Class frmDAC
    Dim res As UInteger 'variable for return value
    ''' <summary>
    ''' Card index passed to Ixud_GetCardInfo.
    ''' </summary>
    Public Const BOARD As Integer = 0
    Public Function InicializarDAC() As Boolean
        Dim iCInfo As UniDAQ.IXUD_CARD_INFO = Nothing
        Dim iDInfo As UniDAQ.IXUD_DEVICE_INFO = Nothing
        Dim totalBoards As UInteger = Nothing
        Try
            Me.res = UniDAQ.Ixud_DriverInit(totalBoards) 'Return value when read Call
            If (res <> 0) Then
                MsgBox("Driver Initial Error!!" + "Error Code:" + Str(res))
                ' Closing raises FormClosing, so Ixud_DriverClose still runs after a failed init.
                Me.Close()
                Return False
            End If
            MsgBox("DAC Inicializada")
            Dim ver As UInteger = Nothing
            res = UniDAQ.Ixud_GetDllVersion(ver) 'Get current DLL version
            Me.Text = "Unidac PCI-1202H v." & ver
            Dim dev_des As String = ""
            res = UniDAQ.Ixud_GetCardInfo(BOARD, iDInfo, iCInfo, dev_des)
            Me.lblCardInfo.Text = "Info: " & dev_des & CStr(iDInfo.wDeviceID) & vbCrLf & "ID:" & iCInfo.CardID
            Return True
        Catch ex As Exception
            ' Exceptions end start-up with False, reported and the window closed, as a driver error.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            Me.Close()
            Return False
        End Try
    End Function

    Private Sub frmDAC_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, including the closes triggered by a failed start-up.
        res = UniDAQ.Ixud_DriverClose()    'Close DLL driver
    End Sub

    Private Sub frmDAC_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        InicializarDAC()
    End Sub

End Class
