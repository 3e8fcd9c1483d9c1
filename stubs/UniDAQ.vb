' Stand-in for the UniDAQ driver of the PCI-1202H data-acquisition card (a device this machine
' does not have). It holds only the members frmDAC and frmAnalogicInput call, and answers like
' a driver with one card: each analog channel gives the voltage of the table below.
Module UniDAQ

    Public Enum ErrorCode As UInteger
        UD_NoError = 0
        UD_DriverNotOpen = 1
        UD_BoardNotFound = 2
        UD_ChannelNotFound = 3
        UD_AINotConfigured = 4
    End Enum

    Public Structure IXUD_CARD_INFO
        Dim CardID As UInteger
    End Structure

    Public Structure IXUD_DEVICE_INFO
        Dim wDeviceID As UShort
    End Structure

    ' Volts on channels 0 to 7 of the one card.
    Public VoltiosCanal() As Single = {4.2, 4.5, 5.0, 0.0, 2.5, 0.0, 0.0, 0.0}

    Private Abierto As Boolean
    Private Configurado As Boolean

    ''' <summary>
    ''' The board count is fixed at 1 here, where the driver reports the boards it finds.
    ''' </summary>
    Public Function Ixud_DriverInit(ByRef wTotalBoards As UInteger) As UInteger
        Abierto = True
        Configurado = False
        wTotalBoards = 1
        Return ErrorCode.UD_NoError
    End Function

    Public Function Ixud_DriverClose() As UInteger
        If Not Abierto Then Return ErrorCode.UD_DriverNotOpen
        Abierto = False
        Return ErrorCode.UD_NoError
    End Function

    Public Function Ixud_GetDllVersion(ByRef dwVersion As UInteger) As UInteger
        ' A fixed version number here, where the driver gives that of its installed DLL.
        dwVersion = 200
        Return ErrorCode.UD_NoError
    End Function

    Public Function Ixud_GetCardInfo(ByVal wBoardNo As UInteger, ByRef DeviceInfo As IXUD_DEVICE_INFO, ByRef CardInfo As IXUD_CARD_INFO, ByRef szModelName As String) As UInteger
        Dim Res As UInteger = Comprobar(wBoardNo)
        If Res <> ErrorCode.UD_NoError Then Return Res
        DeviceInfo.wDeviceID = &H1202
        CardInfo.CardID = 0
        szModelName = "PCI-1202H "
        Return ErrorCode.UD_NoError
    End Function

    Public Function Ixud_ConfigAI(ByVal wBoardNo As UInteger, ByVal wBufferCount As UInteger, ByVal dwBufferSize As UInteger, ByVal wCardType As UInteger, ByVal wConfig As UInteger) As UInteger
        Dim Res As UInteger = Comprobar(wBoardNo)
        If Res = ErrorCode.UD_NoError Then Configurado = True
        Return Res
    End Function

    Public Function Ixud_ReadAI(ByVal wBoardNo As UInteger, ByVal wChannel As UInteger, ByVal wConfig As UInteger, ByRef fValue As Single) As UInteger
        Dim Res As UInteger = Comprobar(wBoardNo)
        If Res <> ErrorCode.UD_NoError Then Return Res
        If Not Configurado Then Return ErrorCode.UD_AINotConfigured
        If wChannel > UBound(VoltiosCanal) Then Return ErrorCode.UD_ChannelNotFound
        fValue = VoltiosCanal(CInt(wChannel))
        Return ErrorCode.UD_NoError
    End Function

    Public Function ErrorCode2Str(ByVal dwErrorCode As UInteger) As String
        Select Case dwErrorCode
            Case ErrorCode.UD_NoError : Return "No error"
            Case ErrorCode.UD_DriverNotOpen : Return "Driver not initialised"
            Case ErrorCode.UD_BoardNotFound : Return "Board not found"
            Case ErrorCode.UD_ChannelNotFound : Return "Channel out of range"
            Case ErrorCode.UD_AINotConfigured : Return "Analog input not configured"
            Case Else : Return "Unknown error " & dwErrorCode
        End Select
    End Function

    Private Function Comprobar(ByVal wBoardNo As UInteger) As UInteger
        If Not Abierto Then Return ErrorCode.UD_DriverNotOpen
        If wBoardNo <> 0 Then Return ErrorCode.UD_BoardNotFound
        Return ErrorCode.UD_NoError
    End Function
End Module
