' Reads, shows and writes the byte-numbered parameter table of a device over a serial link, and
' keeps the start-up settings of the configuration program. A read starts in LeerParametrosMF12:
' MostrarControles hides every parameter control, IdentificarMF sets the hardware version and
' loads two visibility bit tables while ProcesarByteVisibilidad turns controls back on, then
' LeerMF12 fetches each allowed byte and PasarVectorDatosMF12aFormulario fills the form. A write
' packs the form with PasarFormularioAvectorDatos into the same byte layout and EscribirMF12 sends
' it. The module variables carry state between these steps, so identification must come before
' reading or writing.
Option Strict Off
Option Explicit On
''' <summary>
''' Option Strict Off above is relied on throughout the module: late-bound calls such as
''' ctl.enabled, arithmetic and And masks applied straight to text box strings, and implicit
''' narrowing of Double, Decimal and Long values into Byte and Integer variables all need it.
''' </summary>
Module ModPrincipal

    'Este modulo contiene todas las referencias a funciones utilizadas por el programa de configuración


    'Constantes

    Public Const VERSION_CLIENTE As Integer = 999
    ''' <summary>
    ''' After LeerConfiguracionInicio, mvarVersionPrograma holds only one of these two values: 666
    ''' read from the settings selects manufacturer mode, and any other stored value, or a failed
    ''' read, becomes 999.
    ''' </summary>
    Public Const VERSION_FABRICANTE As Integer = 666

    ''' <summary>
    ''' Set by IdentificarMF from the answer to its first request: a Dato of 4 or more, or no
    ''' CORRECTO answer at all, gives HARD_NUEVO; 0 to 3 gives HARD_ANTIGUO. Old hardware packs the
    ''' dimming, sleep, GSM and naufragio flags into parameter byte 9.
    ''' </summary>
    Public Const HARD_ANTIGUO As Byte = 0
    Public Const HARD_NUEVO As Byte = 1



    Public Const HARD_TABLA_CLIENTES_SI As Byte = 0
    Public Const HARD_TABLA_CLIENTES_NO As Byte = 1


    ''' <summary>
    ''' Default scale between raw LED current values and the amperes shown on the form;
    ''' PasarVectorDatosMF12aFormulario restores it on every read unless bit 1 of visibility
    ''' position 28 enables the factor stored in the device.
    ''' </summary>
    Public Const FACTOR_CORRIENTE_CORONALED_XDEFECTO As Double = 260.3938909

    'Variables Genericas


    Public mvarPuertoComunicaciones As Byte   'variable que almacena el puerto seleccionado
    ''' <summary>
    ''' These manufacturing values live only in My.Settings through LeerConfiguracionInicio and
    ''' GuardarConfiguracionInicio; the parameter table carries its own week, year and serial number
    ''' in bytes 247 to 250.
    ''' </summary>
    Public mvarFechaFabricacion As Integer    'contiene la fecha de fabricación del equipo
    Public mvarnumeroFabricacion As Integer    'contiene el numero de fabricación del equipo
    ''' <summary>
    ''' LeerConfiguracionInicio normalises this to exactly "spanish" or "english".
    ''' </summary>
    Public mvarIdioma As String       'variable que almacena el idioma seleccionado del programa
    ''' <summary>
    ''' Compared with VERSION_FABRICANTE and VERSION_CLIENTE to decide whether IdentificarMF reads
    ''' the client visibility table and whether ProcesarByteVisibilidad applies its fixed client
    ''' layout.
    ''' </summary>
    Public mvarVersionPrograma As Integer        ' variable que almacena si la versión con la que correrá el programa
    ''' <summary>
    ''' Decides which visibility bits ProcesarByteVisibilidad honours and whether the read and write
    ''' routines decode or build the packed flag byte 9.
    ''' </summary>
    Public mvarVersionHardware As Byte ' almacena la versión de hardware identificada
    ''' <summary>
    ''' Cleared at the start of every IdentificarMF; in client mode it is taken from bit 7 of device
    ''' visibility byte 27, and it is forced to True whenever the client mask is filled with 255, so
    ''' later tests see True on that path as well.
    ''' </summary>
    Public mvarHayTablaVisibilidadCliente As Boolean = False
    ''' <summary>
    ''' Client mask, one byte per visibility position 0 to 31; ProcesarByteVisibilidad ANDs it with
    ''' the device byte at the same position, so an entry of 255 adds no extra hiding.
    ''' </summary>
    Public VectorOcultacionClientes(31) As Byte
    ''' <summary>
    ''' Device visibility table: bit b of entry p allows parameter p*8+b, which is the number
    ''' ComprobarParametro tests before every read and every write. Thirty-two bytes give 256 bits,
    ''' one for each parameter 0 to 255.
    ''' </summary>
    Public VectorOcultacion(31) As Byte


    ''' <summary>
    ''' Set from bits 3 and 4 of visibility byte 27; with both bits set no value is assigned, so it
    ''' keeps the 0 given before identification. This module assigns only 0, 1 and 3.
    ''' </summary>
    Public mvarTipoSensor As Integer 'variable que almacena tres estados del tipo de sensor que esta conectado
    'MvarTipoSensor=0 --> Sensor Ambarino Baliza de faro
    'MvarTipoSensor=1 --> Sensor Ambarino NOAX
    'MvarTipoSensor=3 --> Sensor HW3 (fotodiodo)


    Public mvarSensorLuz As Integer 'variable que almacena el tipo de sensor de luz que esta conectado
    'mvarsensorluz=0 --> Fotodiodo(FWX o HW3)
    'mvarsensorluz=1 --> Fotocélula NOAX

    Public FactorCorrienteCoronaLedMF12 As Double = FACTOR_CORRIENTE_CORONALED_XDEFECTO ' variable para almacenar la it usada en la regulacion de la Corona

    'Dimensiones de tablas de correspondencia entre luxes y AD
    Public Lux(60) As Integer         'vector que contendra los luxes
    ''' <summary>
    ''' Each table has room for 61 entries, but InicializarVectoresLux fills only 0 to 52 and both
    ''' converters search only 1 to 52. Lux rises along the index and ConvertidorLux rises with it,
    ''' while the two photocell tables and the HW3 table fall, which is why ConvADLux uses opposite
    ''' comparisons on them.
    ''' </summary>
    Public ConvertidorLux(60) As Integer       'vector que contendra los AD para el sensor de luz "normal"
    ''' <summary>
    ''' Searched when mvarSensorLuz is 1 and mvarTipoSensor is anything but 1.
    ''' </summary>
    Public ConvertidorLuxFotocelula(60) As Integer   'vector que contendra los AD para el sensor de luz de fotocelula
    ''' <summary>
    ''' Searched when mvarSensorLuz is 1 and mvarTipoSensor is 1.
    ''' </summary>
    Public ConvertidorLuxFotocelulaFwx(60) As Integer   'vector que contendra los AD para el sensor de luz de fotocelula
    ''' <summary>
    ''' Searched when mvarSensorLuz is 0 and mvarTipoSensor is 3; with mvarSensorLuz 0 and any other
    ''' sensor type, ConvertidorLux is used instead.
    ''' </summary>
    Public ConvertidorLuxFotodiodoHW3(60) As Integer   'vector que contendra los AD para el sensor de luz de fotocelula

    ''' <summary>
    ''' Needs frmPrincipal's port list already filled, because the saved port number is looked up
    ''' among its items. An exception at any step, even after some settings were read correctly,
    ''' replaces all five values with the fixed defaults in the Catch.
    ''' </summary>
    Public Sub LeerConfiguracionInicio()

        'Lee la configuración de inicio del programa
        'Lee el puerto, fecha de fabricación, numero de fabricación, idioma
        'Version,Aparato,Firmware,Firmwarefecha
        'Si no puede leer estos datos los establece por defecto
        Try
            ' The five settings are read before any of them is checked, so a failure in a later
            ' step, such as the form lookup, still ends with all of them overwritten by the
            ' defaults.
            mvarPuertoComunicaciones = My.Settings.Puerto


            mvarFechaFabricacion = My.Settings.FechaFabricacion


            mvarnumeroFabricacion = My.Settings.NumeroFabricacion


            mvarIdioma = My.Settings.Idioma

            mvarVersionPrograma = My.Settings.Version


            ' Lectura del puerto
            If frmPrincipal.cmbListaPuertos.Items.Contains("COM" & mvarPuertoComunicaciones) Then
                'Establecer el Item de la lista con el puerto de comunicaciones
                frmPrincipal.cmbListaPuertos.SelectedItem = "COM" & mvarPuertoComunicaciones
            Else
                'Si no encuentra el puerto, abre un mensaje
                MessageBox.Show(frmPrincipal, mvarCadenasRecursos(300), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

            'Lectura del idioma
            If InStr(mvarIdioma, "34") > 0 Or InStr(mvarIdioma, "spanish") > 0 Then
                ' The tests run in order: a value containing "34" or "spanish" wins even when it
                ' also contains "1", so "134" gives spanish; a value containing "1" or "english"
                ' gives english; anything else, including an empty string, falls back to spanish.
                mvarIdioma = "spanish"
            ElseIf InStr(mvarIdioma, "1") > 0 Or InStr(mvarIdioma, "english") > 0 Then
                mvarIdioma = "english"
            Else
                mvarIdioma = "spanish"
            End If
            'Lectura de datos de fabricación
            If mvarVersionPrograma = VERSION_FABRICANTE Then
                'Escritura de la versión fabricante sobre el border del formulario principal
                mvarVersionPrograma = VERSION_FABRICANTE
                ' Only the stored value 666 reaches this branch. The tab page is inserted at the
                ' end only when it has no parent, so a second call does not add it twice, although
                ' the title text is appended again on every call.
                frmPrincipal.Text = frmPrincipal.Text & "      *** Versión fabricante ***"
                If IsNothing(frmPrincipal.tabVisualizacion.Parent) Then frmPrincipal.tabPrincipal.TabPages.Insert(frmPrincipal.tabPrincipal.TabPages.Count, frmPrincipal.tabVisualizacion)
            Else
                ' Any other saved value, such as 0 or 999, is turned into VERSION_CLIENTE here.
                mvarVersionPrograma = VERSION_CLIENTE
            End If


        Catch ex As Exception
            ' Shown before the defaults are applied; the default port 1 below is not checked
            ' against the port list, so the combo keeps whatever selection it had.
            MessageBox.Show(frmPrincipal, Err.Description & vbCrLf & mvarCadenasRecursos(301), "", MessageBoxButtons.OK, MessageBoxIcon.Information)

            'Escritura por defecto del puerto
            mvarPuertoComunicaciones = 1
            'Escritura por defecto de la fecha de fabricación
            mvarFechaFabricacion = 1213
            'Escritura por defecto del numero de fabricación
            mvarnumeroFabricacion = 1
            'Escritura por defecto del idioma
            mvarIdioma = "spanish"
            'Escritura del numero de version
            mvarVersionPrograma = VERSION_CLIENTE

        End Try

    End Sub

    ''' <summary>
    ''' Writes the five in-memory values back to My.Settings and saves them. On failure
    ''' mvarVersionPrograma drops to VERSION_CLIENTE in memory for the rest of the session, so a
    ''' manufacturer session continues with client behaviour.
    ''' </summary>
    Public Sub GuardarConfiguracionInicio()
        'Guarda la configuración de inicio del programa
        Try
            My.Settings.Puerto = mvarPuertoComunicaciones
            My.Settings.FechaFabricacion = mvarFechaFabricacion
            My.Settings.NumeroFabricacion = mvarnumeroFabricacion
            My.Settings.Idioma = mvarIdioma
            My.Settings.Version = mvarVersionPrograma
            ' Save persists the values between runs; without it the assignments above would last
            ' only for this session.
            My.Settings.Save()
        Catch ex As Exception
            mvarVersionPrograma = VERSION_CLIENTE
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Must run before ConvLuxAD or ConvADLux; while the tables are still zero both converters
    ''' return 0 for every input. Row i pairs Lux(i) with the raw value each of the four sensors
    ''' gives at that light level, so a change to one row must keep all five arrays aligned.
    ''' </summary>
    Public Sub InicializarVectoresLux()
        'Carga las tablas de correspondencia entre luxes y AD
        Lux(0) = 0
        ' Row 0 is never returned by either converter: row 1 repeats lux 0 with each table's end
        ' value, and the clamps in ConvLuxAD and ConvADLux make the test at index 1 always fail.
        ConvertidorLux(0) = 0
        ConvertidorLuxFotocelula(0) = 0
        ConvertidorLuxFotocelulaFwx(0) = 0
        ConvertidorLuxFotodiodoHW3(0) = 0
        Lux(1) = 0
        ConvertidorLux(1) = 0
        ConvertidorLuxFotocelula(1) = 1023
        ConvertidorLuxFotocelulaFwx(1) = 1023
        ' The 1023 and 959 in row 1 are the upper clamps ConvADLux applies to the photocell tables
        ' and to the HW3 table.
        ConvertidorLuxFotodiodoHW3(1) = 959
        Lux(2) = 1
        ConvertidorLux(2) = 10
        ConvertidorLuxFotocelula(2) = 728
        ConvertidorLuxFotocelulaFwx(2) = 902
        ' Rows 1 and 2 of the HW3 table share 959, so a reading of 959 first falls below at row 3
        ' and ConvADLux returns Lux(2) = 1: writing 0 lux on HW3 stores 959 and reads back as 1
        ' lux.
        ConvertidorLuxFotodiodoHW3(2) = 959
        Lux(3) = 2
        ConvertidorLux(3) = 20
        ConvertidorLuxFotocelula(3) = 530
        ConvertidorLuxFotocelulaFwx(3) = 792
        ConvertidorLuxFotodiodoHW3(3) = 958
        Lux(4) = 5
        ConvertidorLux(4) = 36
        ConvertidorLuxFotocelula(4) = 321
        ConvertidorLuxFotocelulaFwx(4) = 603
        ConvertidorLuxFotodiodoHW3(4) = 957
        Lux(5) = 10
        ConvertidorLux(5) = 60
        ConvertidorLuxFotocelula(5) = 222
        ConvertidorLuxFotocelulaFwx(5) = 465
        ConvertidorLuxFotodiodoHW3(5) = 954
        Lux(6) = 15
        ConvertidorLux(6) = 80
        ConvertidorLuxFotocelula(6) = 183
        ConvertidorLuxFotocelulaFwx(6) = 395
        ConvertidorLuxFotodiodoHW3(6) = 951
        Lux(7) = 20
        ConvertidorLux(7) = 98
        ConvertidorLuxFotocelula(7) = 162
        ConvertidorLuxFotocelulaFwx(7) = 349
        ConvertidorLuxFotodiodoHW3(7) = 948
        Lux(8) = 25
        ConvertidorLux(8) = 115
        ConvertidorLuxFotocelula(8) = 145
        ConvertidorLuxFotocelulaFwx(8) = 317
        ConvertidorLuxFotodiodoHW3(8) = 945
        Lux(9) = 30
        ConvertidorLux(9) = 128
        ConvertidorLuxFotocelula(9) = 134
        ConvertidorLuxFotocelulaFwx(9) = 295
        ConvertidorLuxFotodiodoHW3(9) = 941
        Lux(10) = 35
        ConvertidorLux(10) = 142
        ConvertidorLuxFotocelula(10) = 128
        ConvertidorLuxFotocelulaFwx(10) = 276
        ConvertidorLuxFotodiodoHW3(10) = 938
        Lux(11) = 40
        ConvertidorLux(11) = 155
        ConvertidorLuxFotocelula(11) = 120
        ConvertidorLuxFotocelulaFwx(11) = 261
        ConvertidorLuxFotodiodoHW3(11) = 935
        Lux(12) = 45
        ConvertidorLux(12) = 168
        ConvertidorLuxFotocelula(12) = 115
        ConvertidorLuxFotocelulaFwx(12) = 248
        ConvertidorLuxFotodiodoHW3(12) = 931
        Lux(13) = 50
        ConvertidorLux(13) = 180
        ConvertidorLuxFotocelula(13) = 112
        ConvertidorLuxFotocelulaFwx(13) = 238
        ConvertidorLuxFotodiodoHW3(13) = 928
        Lux(14) = 55
        ConvertidorLux(14) = 193
        ConvertidorLuxFotocelula(14) = 108
        ConvertidorLuxFotocelulaFwx(14) = 229
        ConvertidorLuxFotodiodoHW3(14) = 924
        Lux(15) = 60
        ConvertidorLux(15) = 203
        ConvertidorLuxFotocelula(15) = 105
        ConvertidorLuxFotocelulaFwx(15) = 222
        ConvertidorLuxFotodiodoHW3(15) = 921
        Lux(16) = 65
        ConvertidorLux(16) = 215
        ConvertidorLuxFotocelula(16) = 102
        ConvertidorLuxFotocelulaFwx(16) = 214
        ConvertidorLuxFotodiodoHW3(16) = 917
        Lux(17) = 70
        ConvertidorLux(17) = 225
        ConvertidorLuxFotocelula(17) = 100
        ConvertidorLuxFotocelulaFwx(17) = 208
        ConvertidorLuxFotodiodoHW3(17) = 913
        Lux(18) = 75
        ConvertidorLux(18) = 235
        ConvertidorLuxFotocelula(18) = 98
        ConvertidorLuxFotocelulaFwx(18) = 202
        ConvertidorLuxFotodiodoHW3(18) = 910
        Lux(19) = 80
        ConvertidorLux(19) = 246
        ConvertidorLuxFotocelula(19) = 96
        ConvertidorLuxFotocelulaFwx(19) = 197
        ConvertidorLuxFotodiodoHW3(19) = 906
        Lux(20) = 85
        ConvertidorLux(20) = 255
        ConvertidorLuxFotocelula(20) = 95
        ConvertidorLuxFotocelulaFwx(20) = 193
        ConvertidorLuxFotodiodoHW3(20) = 903
        Lux(21) = 90
        ConvertidorLux(21) = 263
        ' Rows 20 and 21 of the photocell table both hold 95, so writing 85 lux stores 95, and
        ' reading 95 back finds the first lower entry at row 22 and shows 90 lux. Several later
        ' rows repeat values as well, such as 77 at rows 36 and 37, with the same effect.
        ConvertidorLuxFotocelula(21) = 95
        ConvertidorLuxFotocelulaFwx(21) = 189
        ConvertidorLuxFotodiodoHW3(21) = 899
        Lux(22) = 95
        ConvertidorLux(22) = 273
        ConvertidorLuxFotocelula(22) = 93
        ConvertidorLuxFotocelulaFwx(22) = 185
        ConvertidorLuxFotodiodoHW3(22) = 895
        Lux(23) = 100
        ConvertidorLux(23) = 283
        ConvertidorLuxFotocelula(23) = 91
        ConvertidorLuxFotocelulaFwx(23) = 182
        ConvertidorLuxFotodiodoHW3(23) = 891
        Lux(24) = 105
        ConvertidorLux(24) = 290
        ConvertidorLuxFotocelula(24) = 89
        ConvertidorLuxFotocelulaFwx(24) = 178
        ConvertidorLuxFotodiodoHW3(24) = 887
        Lux(25) = 110
        ConvertidorLux(25) = 300
        ConvertidorLuxFotocelula(25) = 88
        ConvertidorLuxFotocelulaFwx(25) = 175
        ConvertidorLuxFotodiodoHW3(25) = 883
        ' From here Lux steps by 10 instead of 5; a lux value between rows converts to the lower
        ' row and reads back as that row's lux, e.g. 125 lux is stored as ConvertidorLux(26) = 315
        ' and shown again as 120.
        Lux(26) = 120
        ConvertidorLux(26) = 315
        ConvertidorLuxFotocelula(26) = 86
        ConvertidorLuxFotocelulaFwx(26) = 170
        ConvertidorLuxFotodiodoHW3(26) = 874
        Lux(27) = 130
        ConvertidorLux(27) = 332
        ConvertidorLuxFotocelula(27) = 85
        ConvertidorLuxFotocelulaFwx(27) = 165
        ConvertidorLuxFotodiodoHW3(27) = 866
        Lux(28) = 140
        ConvertidorLux(28) = 348
        ConvertidorLuxFotocelula(28) = 84
        ConvertidorLuxFotocelulaFwx(28) = 160
        ConvertidorLuxFotodiodoHW3(28) = 857
        Lux(29) = 150
        ConvertidorLux(29) = 364
        ConvertidorLuxFotocelula(29) = 83
        ConvertidorLuxFotocelulaFwx(29) = 157
        ConvertidorLuxFotodiodoHW3(29) = 848
        Lux(30) = 160
        ConvertidorLux(30) = 375
        ConvertidorLuxFotocelula(30) = 82
        ConvertidorLuxFotocelulaFwx(30) = 154
        ConvertidorLuxFotodiodoHW3(30) = 839
        Lux(31) = 170
        ConvertidorLux(31) = 392
        ConvertidorLuxFotocelula(31) = 81
        ConvertidorLuxFotocelulaFwx(31) = 151
        ConvertidorLuxFotodiodoHW3(31) = 830
        Lux(32) = 180
        ConvertidorLux(32) = 404
        ConvertidorLuxFotocelula(32) = 80
        ConvertidorLuxFotocelulaFwx(32) = 148
        ConvertidorLuxFotodiodoHW3(32) = 820
        Lux(33) = 190
        ConvertidorLux(33) = 420
        ConvertidorLuxFotocelula(33) = 79
        ConvertidorLuxFotocelulaFwx(33) = 145
        ConvertidorLuxFotodiodoHW3(33) = 811
        Lux(34) = 200
        ConvertidorLux(34) = 435
        ConvertidorLuxFotocelula(34) = 78
        ConvertidorLuxFotocelulaFwx(34) = 143
        ConvertidorLuxFotodiodoHW3(34) = 799
        Lux(35) = 210
        ConvertidorLux(35) = 447
        ConvertidorLuxFotocelula(35) = 78
        ConvertidorLuxFotocelulaFwx(35) = 141
        ConvertidorLuxFotodiodoHW3(35) = 790
        Lux(36) = 220
        ConvertidorLux(36) = 460
        ConvertidorLuxFotocelula(36) = 77
        ConvertidorLuxFotocelulaFwx(36) = 139
        ConvertidorLuxFotodiodoHW3(36) = 779
        ' From this row Lux steps by 20 up to 500, then to 520 and 550.
        Lux(37) = 240
        ConvertidorLux(37) = 480
        ConvertidorLuxFotocelula(37) = 77
        ConvertidorLuxFotocelulaFwx(37) = 135
        ConvertidorLuxFotodiodoHW3(37) = 757
        Lux(38) = 260
        ConvertidorLux(38) = 505
        ConvertidorLuxFotocelula(38) = 76
        ConvertidorLuxFotocelulaFwx(38) = 132
        ConvertidorLuxFotodiodoHW3(38) = 733
        Lux(39) = 280
        ConvertidorLux(39) = 531
        ConvertidorLuxFotocelula(39) = 76
        ConvertidorLuxFotocelulaFwx(39) = 129
        ConvertidorLuxFotodiodoHW3(39) = 710
        Lux(40) = 300
        ConvertidorLux(40) = 562
        ConvertidorLuxFotocelula(40) = 75
        ConvertidorLuxFotocelulaFwx(40) = 126
        ConvertidorLuxFotodiodoHW3(40) = 685
        Lux(41) = 320
        ConvertidorLux(41) = 595
        ConvertidorLuxFotocelula(41) = 75
        ConvertidorLuxFotocelulaFwx(41) = 124
        ConvertidorLuxFotodiodoHW3(41) = 660
        Lux(42) = 340
        ConvertidorLux(42) = 630
        ConvertidorLuxFotocelula(42) = 74
        ConvertidorLuxFotocelulaFwx(42) = 122
        ConvertidorLuxFotodiodoHW3(42) = 633
        Lux(43) = 360
        ConvertidorLux(43) = 663
        ConvertidorLuxFotocelula(43) = 73
        ConvertidorLuxFotocelulaFwx(43) = 120
        ConvertidorLuxFotodiodoHW3(43) = 603
        Lux(44) = 380
        ConvertidorLux(44) = 692
        ConvertidorLuxFotocelula(44) = 73
        ConvertidorLuxFotocelulaFwx(44) = 118
        ConvertidorLuxFotodiodoHW3(44) = 579
        Lux(45) = 400
        ConvertidorLux(45) = 723
        ConvertidorLuxFotocelula(45) = 72
        ConvertidorLuxFotocelulaFwx(45) = 117
        ConvertidorLuxFotodiodoHW3(45) = 551
        Lux(46) = 420
        ConvertidorLux(46) = 762
        ConvertidorLuxFotocelula(46) = 71
        ConvertidorLuxFotocelulaFwx(46) = 115
        ConvertidorLuxFotodiodoHW3(46) = 523
        Lux(47) = 440
        ConvertidorLux(47) = 798
        ConvertidorLuxFotocelula(47) = 71
        ConvertidorLuxFotocelulaFwx(47) = 114
        ConvertidorLuxFotodiodoHW3(47) = 496
        Lux(48) = 460
        ConvertidorLux(48) = 816
        ConvertidorLuxFotocelula(48) = 70
        ConvertidorLuxFotocelulaFwx(48) = 113
        ConvertidorLuxFotodiodoHW3(48) = 473
        Lux(49) = 480
        ConvertidorLux(49) = 828
        ConvertidorLuxFotocelula(49) = 69
        ConvertidorLuxFotocelulaFwx(49) = 112
        ConvertidorLuxFotodiodoHW3(49) = 459
        Lux(50) = 500
        ConvertidorLux(50) = 833
        ConvertidorLuxFotocelula(50) = 68
        ConvertidorLuxFotocelulaFwx(50) = 110
        ConvertidorLuxFotodiodoHW3(50) = 451
        Lux(51) = 520
        ConvertidorLux(51) = 838
        ConvertidorLuxFotocelula(51) = 68
        ConvertidorLuxFotocelulaFwx(51) = 109
        ConvertidorLuxFotodiodoHW3(51) = 447
        Lux(52) = 550
        ' 840 here is the upper clamp ConvADLux applies to the normal table, and 442 in the HW3
        ' line below is its lower clamp for HW3; changing the last row means changing those clamps
        ' too.
        ConvertidorLux(52) = 840
        ConvertidorLuxFotocelula(52) = 67
        ConvertidorLuxFotocelulaFwx(52) = 108
        ConvertidorLuxFotodiodoHW3(52) = 442
    End Sub

    ''' <summary>
    ''' Sets every parameter control and its labels to the same visibility in one pass.
    ''' ProcesarByteVisibilidad mostly only switches controls on, so it relies on this having run
    ''' with False first. Whatever estado is, mvarSensorLuz and mvarTipoSensor are also reset to 0.
    ''' </summary>
    Public Sub MostrarControles(ByVal estado As Boolean)
        'Muestra u oculta los controles de parámetros del formulario principal
        Try
            ' A missing control stops the whole block at that line, leaving every later control
            ' unchanged, and only a message box reports it.
            With frmPrincipal
                .nudLuzBalizaOn.Visible = estado
                .lblLuzBalizaOn.Visible = estado
                .lblLuxBalizaon.Visible = estado
                .txtLuxONAD.Visible = estado
                .nudLuzBalizaOff.Visible = estado
                .lblLuzBalizaOff.Visible = estado
                .lblLuxBalizaoff.Visible = estado
                .txtLuxOFFAD.Visible = estado
                .nudRetardoFotocelula.Visible = estado
                .lblRetardoFotocelula.Visible = estado
                .lblsegRetardoFotocelula.Visible = estado
                .txtOffsetSincronismo.Visible = estado
                .lblOffsetSincronismo.Visible = estado
                .lblOffsetSincronismoseg.Visible = estado
                .cmbFuncionalidad.Visible = estado
                .lblFuncionalidad.Visible = estado
                .chkSleep.Visible = estado
                .nudIntensidadLed.Visible = estado
                .lblIntensidadLed.Visible = estado
                .lblIntensidadLedUnidades.Visible = estado
                .nudAtenuacionNocturna.Visible = estado
                .lblAtenuacionNocturna.Visible = estado
                .lblAtenuacionNocturnaUnidades.Visible = estado
                .nudMuestreoBateria.Visible = estado
                .lblMuestreoBateria.Visible = estado
                .lblMuestreoBateriaUnidades.Visible = estado
                .nudTiempoAbsorcion.Visible = estado
                .lblTiempoAbsorcion.Visible = estado
                .lblTiempoAbsorcionUnidades.Visible = estado
                .txtVBoost.Visible = estado
                .lblVBoost.Visible = estado
                .lblVBoostUnidades.Visible = estado
                .txtVFlotacion.Visible = estado
                .lblVFlotacion.Visible = estado
                .lblVFlotacionUnidades.Visible = estado
                .txtVMinFlotacion.Visible = estado
                .lblVMinFlotacion.Visible = estado
                .lblVMinFlotacionUnidades.Visible = estado
                .txtFactorA.Visible = estado
                .lblFactorA.Visible = estado
                .txtFactorB.Visible = estado
                .lblFactorB.Visible = estado
                .txtFactorC.Visible = estado
                .lblFactorC.Visible = estado
                .txtTestBateria.Visible = estado
                .lblTestBateria.Visible = estado
                .lblTestBateriaUnidades.Visible = estado
                .txtAlarmaBateriaON.Visible = estado
                .lblAlarmaBateriaON.Visible = estado
                .lblAlarmaBateriaONUnidades.Visible = estado
                .txtAlarmaBateriaOFF.Visible = estado
                .lblAlarmaBateriaOFF.Visible = estado
                .lblAlarmaBateriaOFFUnidades.Visible = estado
                .txtAutoDeteccion6V.Visible = estado
                .lblAutoDeteccion6V.Visible = estado
                .lblAutoDeteccion6VUnidades.Visible = estado
                .txtAutoDeteccion24V.Visible = estado
                .lblAutoDeteccion24V.Visible = estado
                .lblAutoDeteccion24VUnidades.Visible = estado
                .nudTiempoPulsoSincro.Visible = estado
                .lblTiempoPulsoSincro.Visible = estado
                .lblTiempoPulsoSincroUnidades.Visible = estado
                .nudAjusteFinoTensionBateria.Visible = estado
                .lblAjusteFinoTensionBateria.Visible = estado
                .lblAjusteFinoTensionBateriaUnidades.Visible = estado
                .txtMaxCorrientePanel.Visible = estado
                .lblMaxCorrientePanel.Visible = estado
                .lblMaxCorrientePanelUnidades.Visible = estado
                .txtMaxConsumoLed.Visible = estado
                .lblMaxConsumoLed.Visible = estado
                .lblMaxConsumoLedUnidades.Visible = estado
                .txtMinConsumoLed.Visible = estado
                .lblMinConsumoLed.Visible = estado
                .lblMinConsumoLedUnidades.Visible = estado
                .nudAlarmaTemperaturaMaxima.Visible = estado
                .lblAlarmaTemperaturaMaxima.Visible = estado
                .lblAlarmaTemperaturaMaximaUnidades.Visible = estado
                .nudTiempoAutoSleep.Visible = estado
                .lblTiempoAutoSleep.Visible = estado
                .lblTiempoAutoSleepUnidades.Visible = estado
                .nudNumeroDestellosaEjecutar.Visible = estado
                .lblNumeroDestellosaEjecutar.Visible = estado
                .cmbLVD.Visible = estado
                .lblLVD.Visible = estado
                ._LabelUnidades_26.Visible = estado
                .nudEscaneoInfrarojo.Visible = estado
                .lblEscaneoInfrarojo.Visible = estado
                .lblEscaneoInfrarojoUnidades.Visible = estado
                .nudPasswordInfrarojos.Visible = estado
                .lblPasswordInfrarojos.Visible = estado
                .txtHorasPicoDia.Visible = estado
                .lblHorasPicoDia.Visible = estado
                .lblHorasPicoDiaUnidades.Visible = estado
                .nudPorcentajePWMResidual.Visible = estado
                .lblPorcentajePWMResidual.Visible = estado
                .lblPorcentajePWMResidualUnidades.Visible = estado
                .cmbTipoRegulacion.Visible = estado
                .lblTipoRegulacion.Visible = estado
                .cmbOrigenDestelloLVD.Visible = estado
                .lblOrigenDestelloLVD.Visible = estado
                .cmbFuncionalidad2Puerto.Visible = estado
                .lblFuncionalidad2Puerto.Visible = estado
                .cmbTipoBaliza.Visible = estado
                .lblTipoBaliza.Visible = estado
                .lblDuracionTelemandoIRDA.Visible = estado
                .nudDuracionTelemandoIRDA.Visible = estado
                .lblDuracionTelemandoIRDAUnidades.Visible = estado
                .lblIntervaloWakeupBT.Visible = estado
                .nudIntervaloWakeupBT.Visible = estado
                .lblIntervaloWakeupBTUnidades.Visible = estado
                .lblDuracionWakeupBT.Visible = estado
                .nudDuracionWakeupBT.Visible = estado
                .lblDuracionWakeupBTUnidades.Visible = estado
                .chkSincronismoGPS.Visible = estado
                .lblMaxGPSOn.Visible = estado
                .nudMaxGPSOn.Visible = estado
                .lblMaxGPSOnUnidades.Visible = estado
                .lblMaxGPSOff.Visible = estado
                .nudMaxGPSOff.Visible = estado
                .lblMaxGPSOffUnidades.Visible = estado
                .lblMinSatelites.Visible = estado
                .nudMinSatelites.Visible = estado
                .lblMinCalidadGPS.Visible = estado
                .nudMinCalidadGPS.Visible = estado
                .nudNumeroDestellosaEjecutar2.Visible = estado
                .lblNumeroDestellosaEjecutar2.Visible = estado
                .nudOffsetSincronismoGPS.Visible = estado
                .lblOffsetSincronismoGPS.Visible = estado
                .lblOffsetSincronismoGPSseg.Visible = estado
                .nudNivelLuminosidad.Visible = estado
                .lblNivelLuminosidad.Visible = estado
                .chkEnableMensaje21.Visible = estado
                .lblTipoMensaje6.Visible = estado
                .cmbTipoMensaje6.Visible = estado
                .nudTemporizacionExterna1.Visible = estado
                .lblExterna1.Visible = estado
                .lblTipoExterna.Visible = estado
                .lblEstadoExterna.Visible = estado
                .lblTemporizacionExterna.Visible = estado
                .cmbTipoExterna1.Visible = estado
                .cmbReposoExterna1.Visible = estado
                .nudTemporizacionExterna2.Visible = estado
                .lblExterna2.Visible = estado
                .cmbTipoExterna2.Visible = estado
                .cmbReposoExterna2.Visible = estado
                .grbExternas.Visible = estado
                ' Reset here in the middle of the list regardless of estado; identification sets
                ' both again from visibility bytes 27 and 28.
                mvarSensorLuz = 0
                mvarTipoSensor = 0
                .txtIdentificadorPautas.Visible = estado
                .lblIdentificadorPautas.Visible = estado
                .txtIdentificacion.Visible = estado
                .lblIdentificacion.Visible = estado
                .txtSemanaFabricacion.Visible = estado
                .lblSemanaFabricacion.Visible = estado
                .txtAnyoFabricacion.Visible = estado
                .lblAnyoFabricacion.Visible = estado
                .txtNumSerieFabricacion.Visible = estado
                .lblNumSerieFabricacion.Visible = estado
                .txtModelo.Visible = estado
                .lblModelo.Visible = estado
                .txtVersionFirmware.Visible = estado
                .lblVersionFirmware.Visible = estado
                .txtHardwaredestellador.Visible = estado
                .lblHardwaredestellador.Visible = estado
                .txtNumeroID.Visible = estado
                .lblNumeroID.Visible = estado
                .chkGsmPresente.Visible = estado
                .chkNaufragio.Visible = estado
                .FrameTelemando.Visible = estado
                .btnRestaurarXDefecto.Visible = estado
                .btnEstablecerParametroXDefecto.Visible = estado
            End With
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Information, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Only the form's top-level Controls collection is walked, so buttons inside containers are
    ''' not reached by the loop; the four named controls below are set directly as well. Errors are
    ''' ignored, so a failure partway leaves the remaining buttons in their old state.
    ''' </summary>
    Public Sub HabilitarBotones(ByVal estado As Boolean)
        'Habilita o deshabilita los botones del formulario principal
        Dim ctl As Object

        Try
            For Each ctl In frmPrincipal.Controls
                If TypeOf ctl Is Button Then
                    ' Late-bound assignment: it compiles because ctl is declared Object and Option
                    ' Strict is Off.
                    ctl.enabled = estado
                End If
            Next
            frmPrincipal.btnForzarApagado.Enabled = estado
            frmPrincipal.btnForzarEncendido.Enabled = estado
            frmPrincipal.btnFotocelula.Enabled = estado
            frmPrincipal.CLeerAlarmasTelemando.Enabled = estado
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Entry point for a read. The order is required: controls are hidden and the sensor variables
    ''' cleared before IdentificarMF, because ProcesarByteVisibilidad only turns controls on and may
    ''' set those variables, and LeerMF12 then depends on the tables and hardware version that
    ''' identification loaded. Device address 0 is used.
    ''' </summary>
    Sub LeerParametrosMF12()

        MostrarControles(False)
        mvarSensorLuz = 0
        mvarTipoSensor = 0

        'Realiza la identificación del equipo para saver que versión de hard tiene
        If IdentificarMF(0) Then
            ' Runs whenever identification returns True, which includes the case where the user
            ' chose to continue after visibility read errors.
            LeerMF12()
        Else
            MsgBox("No se ha podido identificar corréctamente al dispositivo", MsgBoxStyle.Information, "Error")


        End If

    End Sub
    ''' <summary>
    ''' Tells whether the device visibility table allows parameter NumeroParametro, using byte
    ''' NumeroParametro \ 8 and bit NumeroParametro mod 8. For 13, Posicion is 1, MascaraBit 5 and
    ''' OperadorMascara 32, so bit 5 of VectorOcultacion(1) is tested. Valid for 0 to 255; 256 or
    ''' more indexes past the 32-byte table and throws. Only VectorOcultacion is consulted, never
    ''' the client mask.
    ''' </summary>
    Function ComprobarParametro(ByVal NumeroParametro As Integer) As Boolean
        Dim MascaraBit As Integer
        Dim OperadorMascara As Integer
        Dim Posicion As Integer
        Dim resultado As Boolean

        resultado = False
        Posicion = NumeroParametro \ 8
        MascaraBit = NumeroParametro - (Posicion * 8)
        ' 2 ^ MascaraBit is a Double and is narrowed to Integer here, which is exact for bits 0 to
        ' 7.
        OperadorMascara = 2 ^ MascaraBit
        If (VectorOcultacion(Posicion) And OperadorMascara) = OperadorMascara Then
            resultado = True
        End If

        ComprobarParametro = resultado

    End Function


    ''' <summary>
    ''' Opens the port, asks for the hardware version, reads the client and then the device
    ''' visibility tables, and closes the port; controls are switched on as each device byte
    ''' arrives. Returns False when the port does not open, on any exception, or when the user
    ''' declines after visibility errors, and True otherwise. The client table comes first because
    ''' each device byte is processed together with the client byte at the same position.
    ''' </summary>
    Private Function IdentificarMF(ByVal NumSerie As Integer) As Boolean
        Dim trama(7) As Byte        'trama que se envia a leer el soft
        Dim TramaR As TramaRecibida
        Dim TramaR2 As TramaRecibida
        Dim H As Byte 'puntero para recorrer el vector de visibilidad
        Dim Cadena As String

        Dim contadorerrores As Integer
        contadorerrores = 0
        Try
            ' Cleared first so a value left by an earlier device cannot carry over into this
            ' identification.
            mvarHayTablaVisibilidadCliente = False
            ' When ConectarCom fails nothing else runs: the hardware version and both tables keep
            ' their previous contents and False is returned, so no parameters are read.
            If ConectarCom() Then ' Primero se conecta al equipo
                trama(0) = 77
                trama(1) = 70 'Se introduce la cabecera y el comando

                ' The high byte goes to trama(2) and the low byte to trama(3): NumSerie 300 gives
                ' 1 and 44, and the 0 passed by LeerParametrosMF12 gives 0 and 0.
                DescomponerEnteroBytes(NumSerie, trama(2), trama(3)) 'LSB de la direccion
                trama(4) = LECTURA_PARAMETROS
                trama(5) = 0
                trama(6) = 0
                ' The first request asks for parameter 253 with the normal read command; only its
                ' answer decides the hardware version.
                trama(5) = 253 'Comando de configuración de la sensibilidad
                TramaR = EnviarTrama_esperarRespuesta(trama, 1)
                ' Without a CORRECTO answer the version also becomes HARD_NUEVO, so a silent
                ' device is treated as new hardware and the table reads below still go ahead.
                If TramaR.Resultado = CORRECTO Then 'Si el equipo ha recibido y responde con un ACK disparamos la lectura
                    ' A Dato of 4 or more means HARD_NUEVO and 3 or less HARD_ANTIGUO: 5 gives
                    ' new, 2 gives old.
                    If TramaR.Dato >= 4 Then
                        mvarVersionHardware = HARD_NUEVO
                    Else
                        mvarVersionHardware = HARD_ANTIGUO

                    End If
                Else
                    'Si no ha respondido no se ha encontrado el aparato
                    mvarVersionHardware = HARD_NUEVO
                End If

                'Selector version cliente para determinar si el equipo tiene encabezados de ocultacion
                'antes de que afecte a la configuraciones previas de F1
                'Si F19=0 version cliente
                If mvarVersionPrograma = VERSION_CLIENTE Then

                    ' Position 27 of the device table is fetched here only for its top bit; the
                    ' same byte is fetched again in the device loop below and processed like the
                    ' others.
                    trama(4) = LECTURA_TABLA_OCULTACION
                    trama(5) = 27
                    TramaR = EnviarTrama_esperarRespuesta(trama, 1)

                    If TramaR.Resultado = CORRECTO Then
                        'si ha respondido se lee el byte de visibilidad de los parametros
                        Cadena = ""

                        ' PadLeft makes the binary text eight characters long, so for any value up
                        ' to 255 Cadena(0) is bit 7: Dato 128 gives "10000000" and True, Dato 5
                        ' gives "00000101" and False.
                        Cadena = Convert.ToString(TramaR.Dato, 2).PadLeft(8, "0"c)
                        If Cadena(0) = "1" Then
                            mvarHayTablaVisibilidadCliente = True
                        Else
                            mvarHayTablaVisibilidadCliente = False
                        End If
                    Else
                        mvarHayTablaVisibilidadCliente = False
                    End If

                End If


                'SELECTOR CLIENTE PARA DETERMINAR SI EL EQUIPO TIENE ENCABEZADOS DE OCULTACION
                'Cargar vector de ocultacion de cliente
                ReDim VectorOcultacionClientes(31)
                ' The client table is read only in client mode with the byte 27 flag set; in every
                ' other case, manufacturer mode included, the client mask becomes all 255 and the
                ' flag is set to True.
                If ((mvarVersionPrograma = VERSION_CLIENTE) And (mvarHayTablaVisibilidadCliente = True)) Then


                    ' Each entry is fetched by its position 0 to 31; a failed entry becomes 255,
                    ' removing any client restriction for those eight parameters, and it is not
                    ' counted as an error.
                    trama(4) = LECTURA_TABLA_OCULTACION_CLIENTE ' se indica que se quiere leer a partir de la posición 32
                    For H = 0 To 31 ' se procede a leer la tabla de visibilidad
                        trama(5) = H
                        TramaR2 = EnviarTrama_esperarRespuesta(trama, 1)
                        frmPrincipal.lblEstadoComunicaciones.Text = "Check : " & H
                        If TramaR2.Resultado = CORRECTO Then

                            'Si ha respondido se graba el parametro en la tabla
                            VectorOcultacionClientes(H) = TramaR2.Dato


                        Else
                            'Si no ha respondido no se ha encontrado el aparato
                            VectorOcultacionClientes(H) = 255

                        End If
                    Next

                Else

                    For H = 0 To 31
                        VectorOcultacionClientes(H) = 255

                    Next
                    ' Setting the flag here means the later tests on
                    ' mvarHayTablaVisibilidadCliente in ProcesarByteVisibilidad also see True
                    ' after this path.
                    mvarHayTablaVisibilidadCliente = True
                End If

                ' ReDim clears the previous table; an entry that fails to read is set to 255
                ' below, which allows all eight parameters of that position in LeerMF12 and
                ' EscribirMF12.
                ReDim VectorOcultacion(31)

                trama(4) = LECTURA_TABLA_OCULTACION
                For H = 0 To 31 ' se procede a leer la tabla de visibilidad
                    trama(5) = H
                    TramaR = EnviarTrama_esperarRespuesta(trama, 1)
                    If TramaR.Resultado = CORRECTO Then

                        'Si ha respondido se graba el parametro en la tabla
                        VectorOcultacion(H) = TramaR.Dato
                        ' Processed as each byte arrives, so controls appear progressively; the
                        ' client byte at the same position must already be loaded, which the
                        ' client loop above guarantees.
                        ProcesarByteVisibilidad(H, TramaR.Dato, VectorOcultacionClientes(H))
                        frmPrincipal.lblEstadoComunicaciones.Text = "Check : " & H
                    Else
                        'Si no ha respondido se muestra si es obligatorio
                        frmPrincipal.lblEstadoComunicaciones.Text = "Error byte visibilidad: " & H

                        ' Only device-table failures are counted; the user decides below whether
                        ' to go on with them.
                        contadorerrores = contadorerrores + 1

                        VectorOcultacion(H) = 255
                    End If
                Next

                ' The port is closed before any message; LeerMF12 opens it again for the parameter
                ' read.
                DesconectarCom() ' se desconecta

                If contadorerrores > 0 Then
                    ' Answering Yes returns True, so LeerMF12 still runs, with the failed
                    ' positions set to 255 and therefore fully readable and writable.
                    If MsgBox("Se han producido " & contadorerrores & " errores al leer la tabla de parámetros." & vbCrLf & "¿Desea continuar?", MsgBoxStyle.YesNo, "Error") = MsgBoxResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If
                End If

                Return True

            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception in the exchange or in the form updates lands here; the port is closed
            ' and False stops LeerParametrosMF12 from reading parameters.
            DesconectarCom()  'Cierra el puerto en caso de error
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Switches on the controls of the eight parameters at visibility position Posicion. Bit b of
    ''' position p stands for parameter p*8+b, the same number used as byte index by the read and
    ''' write routines: position 1 bit 6 is parameter 14, the VBoost value stored in bytes 14 and
    ''' 15. Most tests use Dato ANDed with OcultacionCliente, so a control shows only if both tables
    ''' allow it; a two-byte value is tested on the bit of its first byte only. Exceptions are
    ''' ignored.
    ''' </summary>
    Sub ProcesarByteVisibilidad(ByVal Posicion As Byte, ByVal Dato As Byte, ByVal OcultacionCliente As Byte)
        Dim Direccionalidad As Byte
        Dim TipoPanel As Byte

        Try
            With frmPrincipal
                ' Positions 10 to 26 have no case, so their bits show nothing; their parameters
                ' are still read and written whenever the device table allows them.
                Select Case Posicion
                    Case 0
                        ' When bit 0 is allowed the lux control is shown and the raw AD text box
                        ' hidden; when it is not, the text box keeps whatever visibility
                        ' MostrarControles left it.
                        If (Dato And OcultacionCliente And 1) = 1 Then
                            .nudLuzBalizaOn.Visible = True
                            .lblLuzBalizaOn.Visible = True
                            .lblLuxBalizaon.Visible = True

                            .txtLuxONAD.Visible = False

                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .nudLuzBalizaOff.Visible = True
                            .lblLuzBalizaOff.Visible = True
                            .lblLuxBalizaoff.Visible = True

                            .txtLuxOFFAD.Visible = False
                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .nudRetardoFotocelula.Visible = True
                            .lblRetardoFotocelula.Visible = True
                            .lblsegRetardoFotocelula.Visible = True
                        End If
                        If (Dato And OcultacionCliente And 32) = 32 Then

                            .txtOffsetSincronismo.Visible = True
                            .lblOffsetSincronismo.Visible = True
                            .lblOffsetSincronismoseg.Visible = True

                        End If
                        ' Bits 6 and 7 of position 0 (parameters 6 and 7) are honoured only on new
                        ' hardware; on old hardware the same controls come from position 1 bit 1,
                        ' since its byte 9 packs those flags.
                        If mvarVersionHardware = HARD_NUEVO Then

                            If ((Dato And OcultacionCliente) And 64) = 64 Then

                                .cmbFuncionalidad.Visible = True
                                .lblFuncionalidad.Visible = True

                            End If
                            If ((Dato And OcultacionCliente) And 128) = 128 Then
                                .chkSleep.Visible = True

                            End If
                        End If

                    Case 1

                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .nudIntensidadLed.Visible = True
                            .lblIntensidadLed.Visible = True
                            .lblIntensidadLedUnidades.Visible = True
                        End If
                        ' Bit 1 is parameter 9, the packed flag byte; its controls show when old
                        ' hardware or a client table is flagged and the masked bit allows it.
                        If (mvarVersionHardware = HARD_ANTIGUO Or mvarHayTablaVisibilidadCliente = True) AndAlso (((Dato And OcultacionCliente) And 2) = 2) Then
                            .cmbFuncionalidad.Visible = True
                            .lblFuncionalidad.Visible = True
                            .chkSleep.Visible = True
                            .chkGsmPresente.Visible = True
                            .chkNaufragio.Visible = True
                        End If
                        If (Dato And OcultacionCliente And 4) = 4 Then

                            .nudAtenuacionNocturna.Visible = True
                            .lblAtenuacionNocturna.Visible = True
                            .lblAtenuacionNocturnaUnidades.Visible = True

                        End If

                        If (Dato And OcultacionCliente And 16) = 16 Then

                            .nudTiempoAbsorcion.Visible = True
                            .lblTiempoAbsorcion.Visible = True
                            .lblTiempoAbsorcionUnidades.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtVBoost.Visible = True
                            .lblVBoost.Visible = True
                            .lblVBoostUnidades.Visible = True


                        End If
                    ' Bits 0, 2 and 4 to 7 map to parameters 16, 18 and 20 to 23; the two voltages
                    ' take two bytes each, so bits 1 and 3 have no control of their own.
                    Case 2
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .txtVFlotacion.Visible = True
                            .lblVFlotacion.Visible = True
                            .lblVFlotacionUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .txtVMinFlotacion.Visible = True
                            .lblVMinFlotacion.Visible = True
                            .lblVMinFlotacionUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .txtFactorA.Visible = True
                            .lblFactorA.Visible = True


                        End If
                        If ((Dato And OcultacionCliente) And 32) = 32 Then

                            .txtFactorB.Visible = True
                            .lblFactorB.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtFactorC.Visible = True
                            .lblFactorC.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 128) = 128 Then

                            .txtTestBateria.Visible = True
                            .lblTestBateria.Visible = True
                            .lblTestBateriaUnidades.Visible = True

                        End If
                    ' Four two-byte voltages at parameters 24, 26, 28 and 30, so only the even
                    ' bits are tested.
                    Case 3
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .txtAlarmaBateriaON.Visible = True
                            .lblAlarmaBateriaON.Visible = True
                            .lblAlarmaBateriaONUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .txtAlarmaBateriaOFF.Visible = True
                            .lblAlarmaBateriaOFF.Visible = True
                            .lblAlarmaBateriaOFFUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .txtAutoDeteccion6V.Visible = True
                            .lblAutoDeteccion6V.Visible = True
                            .lblAutoDeteccion6VUnidades.Visible = True


                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtAutoDeteccion24V.Visible = True
                            .lblAutoDeteccion24V.Visible = True
                            .lblAutoDeteccion24VUnidades.Visible = True

                        End If
                    ' Parameters 32 and 33 are single bytes and 34, 36 and 38 are two-byte
                    ' currents, so only bits 0, 1, 2, 4 and 6 are tested.
                    Case 4
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .nudTiempoPulsoSincro.Visible = True
                            .lblTiempoPulsoSincro.Visible = True
                            .lblTiempoPulsoSincroUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 2) = 2 Then

                            .nudAjusteFinoTensionBateria.Visible = True
                            .lblAjusteFinoTensionBateria.Visible = True
                            .lblAjusteFinoTensionBateriaUnidades.Visible = True


                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .txtMaxCorrientePanel.Visible = True
                            .lblMaxCorrientePanel.Visible = True
                            .lblMaxCorrientePanelUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .txtMaxConsumoLed.Visible = True
                            .lblMaxConsumoLed.Visible = True
                            .lblMaxConsumoLedUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtMinConsumoLed.Visible = True
                            .lblMinConsumoLed.Visible = True
                            .lblMinConsumoLedUnidades.Visible = True

                        End If

                    ' Bit 1 covers parameters 41 and 42, the auto sleep time, and bit 6 covers 46
                    ' and 47, the infrared password; bits 2 and 7 are their second bytes and have
                    ' no test.
                    Case 5
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .nudAlarmaTemperaturaMaxima.Visible = True
                            .lblAlarmaTemperaturaMaxima.Visible = True
                            .lblAlarmaTemperaturaMaximaUnidades.Visible = True


                        End If
                        If ((Dato And OcultacionCliente) And 2) = 2 Then

                            .nudTiempoAutoSleep.Visible = True
                            .lblTiempoAutoSleep.Visible = True
                            .lblTiempoAutoSleepUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 8) = 8 Then

                            .nudNumeroDestellosaEjecutar.Visible = True
                            .lblNumeroDestellosaEjecutar.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then


                            .cmbLVD.Visible = True
                            .lblLVD.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 32) = 32 Then

                            .nudEscaneoInfrarojo.Visible = True
                            .lblEscaneoInfrarojo.Visible = True
                            .lblEscaneoInfrarojoUnidades.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .nudPasswordInfrarojos.Visible = True
                            .lblPasswordInfrarojos.Visible = True

                        End If
                    ' Bits 0 and 1 (parameters 48 and 49) always count; bits 2 to 6 (parameters 50
                    ' to 54) count only on new hardware or with a client table flagged.
                    Case 6
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .txtHorasPicoDia.Visible = True
                            .lblHorasPicoDia.Visible = True
                            .lblHorasPicoDiaUnidades.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 2) = 2 Then

                            .nudPorcentajePWMResidual.Visible = True
                            .lblPorcentajePWMResidual.Visible = True
                            .lblPorcentajePWMResidualUnidades.Visible = True

                        End If
                        If mvarVersionHardware = HARD_NUEVO Or mvarHayTablaVisibilidadCliente = True Then
                            If ((Dato And OcultacionCliente) And 4) = 4 Then

                                .cmbTipoRegulacion.Visible = True
                                .lblTipoRegulacion.Visible = True


                            End If
                            If ((Dato And OcultacionCliente) And 8) = 8 Then

                                .cmbOrigenDestelloLVD.Visible = True
                                .lblOrigenDestelloLVD.Visible = True


                            End If
                            If ((Dato And OcultacionCliente) And 16) = 16 Then

                                .cmbFuncionalidad2Puerto.Visible = True
                                .lblFuncionalidad2Puerto.Visible = True

                            End If

                            If ((Dato And OcultacionCliente) And 32) = 32 Then

                                .cmbTipoBaliza.Visible = True
                                .lblTipoBaliza.Visible = True

                            End If
                            If ((Dato And OcultacionCliente) And 64) = 64 Then

                                .lblDuracionTelemandoIRDA.Visible = True
                                .nudDuracionTelemandoIRDA.Visible = True
                                .lblDuracionTelemandoIRDAUnidades.Visible = True

                            End If
                        End If
                    ' The whole position depends on the same hardware or client-table condition;
                    ' bit 5 is the second byte of parameter 60 and has no test.
                    Case 7
                        If mvarVersionHardware = HARD_NUEVO Or mvarHayTablaVisibilidadCliente = True Then
                            If ((Dato And OcultacionCliente) And 1) = 1 Then

                                .lblIntervaloWakeupBT.Visible = True
                                .lblIntervaloWakeupBTUnidades.Visible = True
                                .nudIntervaloWakeupBT.Visible = True

                            End If
                            If ((Dato And OcultacionCliente) And 2) = 2 Then

                                .lblDuracionWakeupBT.Visible = True
                                .lblDuracionWakeupBTUnidades.Visible = True
                                .nudDuracionWakeupBT.Visible = True

                            End If
                            If ((Dato And OcultacionCliente) And 4) = 4 Then

                                .chkSincronismoGPS.Visible = True


                            End If
                            If ((Dato And OcultacionCliente) And 8) = 8 Then

                                .lblMaxGPSOn.Visible = True
                                .nudMaxGPSOn.Visible = True
                                .lblMaxGPSOnUnidades.Visible = True


                            End If
                            If ((Dato And OcultacionCliente) And 16) = 16 Then

                                .lblMaxGPSOff.Visible = True
                                .nudMaxGPSOff.Visible = True
                                .lblMaxGPSOffUnidades.Visible = True

                            End If
                            If ((Dato And OcultacionCliente) And 64) = 64 Then

                                .lblMinSatelites.Visible = True
                                .nudMinSatelites.Visible = True


                            End If
                            If ((Dato And OcultacionCliente) And 128) = 128 Then

                                .lblMinCalidadGPS.Visible = True
                                .nudMinCalidadGPS.Visible = True

                            End If
                        End If
                    ' Bit 6 is parameter 70, the first external timer, and it also shows the
                    ' shared header labels and the group box; position 9 bit 2 does the same for
                    ' the second timer, so either timer alone makes the group visible.
                    Case 8
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .nudNumeroDestellosaEjecutar2.Visible = True
                            .lblNumeroDestellosaEjecutar2.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .nudOffsetSincronismoGPS.Visible = True
                            .lblOffsetSincronismoGPS.Visible = True
                            .lblOffsetSincronismoGPSseg.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 8) = 8 Then

                            .nudNivelLuminosidad.Visible = True
                            .lblNivelLuminosidad.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then


                            .chkEnableMensaje21.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 32) = 32 Then

                            .lblTipoMensaje6.Visible = True
                            .cmbTipoMensaje6.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then


                            .nudTemporizacionExterna1.Visible = True
                            .lblExterna1.Visible = True
                            .lblTipoExterna.Visible = True
                            .lblEstadoExterna.Visible = True
                            .lblTemporizacionExterna.Visible = True
                            .grbExternas.Visible = True
                        End If
                    Case 9
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .cmbTipoExterna1.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 2) = 2 Then

                            .cmbReposoExterna1.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 4) = 4 Then

                            .nudTemporizacionExterna2.Visible = True
                            .lblExterna2.Visible = True
                            .lblTipoExterna.Visible = True
                            .lblEstadoExterna.Visible = True
                            .lblTemporizacionExterna.Visible = True
                            .grbExternas.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 8) = 8 Then

                            .cmbTipoExterna2.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .cmbReposoExterna2.Visible = True
                        End If
                    ' Unlike the other bits, bits 3 and 4 of this byte are taken from Dato alone,
                    ' without the client mask, to choose the sensor type: 0 and 0 give 0, 0 and 1
                    ' give 1, 1 and 0 give 3. With both set nothing is assigned.
                    Case 27

                        If (Dato And 8) = 8 Then
                            Direccionalidad = 1
                        Else
                            Direccionalidad = 0
                        End If

                        If (Dato And 16) = 16 Then
                            TipoPanel = 1
                        Else
                            TipoPanel = 0
                        End If

                        If Direccionalidad = 0 And TipoPanel = 0 Then mvarTipoSensor = 0 'Sensor Ambarino Baliza de faro
                        If Direccionalidad = 0 And TipoPanel = 1 Then mvarTipoSensor = 1 'Sensor Ambarino NOAX
                        If Direccionalidad = 1 And TipoPanel = 0 Then mvarTipoSensor = 3 'Sensor HW3 (fotodiodo)

                        ' Bits 5 and 6 go through the client mask again and control the two
                        ' default-value buttons.
                        If ((Dato And OcultacionCliente) And 32) = 32 Then
                            'El boton de Establecer rendimientos CLIENTES
                            .btnEstablecerParametroXDefecto.Visible = True
                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then
                            .btnRestaurarXDefecto.Visible = True
                        End If
                    ' Bit 0 (parameter 224) picks the light sensor; bit 1 (parameter 225) sets the
                    ' current factor to 1, a marker PasarVectorDatosMF12aFormulario replaces with
                    ' the factor read from bytes 225 to 229. Without bit 1 the factor is left as
                    ' it was, and that routine then puts the default back.
                    Case 28
                        If (Dato And OcultacionCliente And 1) = 1 Then
                            mvarSensorLuz = 1
                        Else
                            mvarSensorLuz = 0
                        End If
                        If (Dato And OcultacionCliente And 2) = 2 Then
                            FactorCorrienteCoronaLedMF12 = 1
                        End If
                        ' Bit 6 is parameter 230, the pattern identifier; bit 7 is parameter 231,
                        ' the first of the sixteen identification characters at 231 to 246.
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtIdentificadorPautas.Visible = True
                            .lblIdentificadorPautas.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 128) = 128 Then

                            .txtIdentificacion.Visible = True
                            .lblIdentificacion.Visible = True

                        End If
                    ' Nothing is done for position 29; its parameters 232 to 239 are part of the
                    ' identification text governed by bit 7 of position 28.
                    Case 29
                        'Componer con el siguient byte
                    Case 30

                        ' Only bit 7, parameter 247 (the week), is tested; parameters 240 to 246
                        ' are the rest of the identification text.
                        If ((Dato And OcultacionCliente) And 128) = 128 Then

                            .txtSemanaFabricacion.Visible = True
                            .lblSemanaFabricacion.Visible = True
                        End If
                    ' Bits map to 248 year, 249 and 250 serial number, 251 model, 252 firmware,
                    ' 253 hardware, and 254 and 255 the ID number; bits 2 and 7 are second bytes
                    ' and have no test.
                    Case 31
                        If ((Dato And OcultacionCliente) And 1) = 1 Then

                            .txtAnyoFabricacion.Visible = True
                            .lblAnyoFabricacion.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 2) = 2 Then

                            .txtNumSerieFabricacion.Visible = True
                            .lblNumSerieFabricacion.Visible = True

                        End If


                        If ((Dato And OcultacionCliente) And 8) = 8 Then

                            .txtModelo.Visible = True
                            .lblModelo.Visible = True

                        End If
                        If ((Dato And OcultacionCliente) And 16) = 16 Then

                            .txtVersionFirmware.Visible = True
                            .lblVersionFirmware.Visible = True
                        End If


                        If ((Dato And OcultacionCliente) And 32) = 32 Then

                            .txtHardwaredestellador.Visible = True
                            .lblHardwaredestellador.Visible = True


                        End If
                        If ((Dato And OcultacionCliente) And 64) = 64 Then

                            .txtNumeroID.Visible = True
                            .lblNumeroID.Visible = True


                        End If


                End Select

                ' Runs after every position, not once, when the program is not in manufacturer
                ' mode and no client table is flagged; it then overrides the bit tests with a
                ' fixed layout, hiding the AD boxes, the factors, the test and firmware buttons
                ' and the battery tuning controls, and showing the manufacturing fields.
                If ((mvarVersionPrograma <> VERSION_FABRICANTE) And (mvarHayTablaVisibilidadCliente = False)) Then
                    .txtLuxONAD.Visible = False
                    .txtLuxOFFAD.Visible = False
                    .txtSemanaFabricacion.Visible = True
                    .lblSemanaFabricacion.Visible = True
                    .txtAnyoFabricacion.Visible = True
                    .lblAnyoFabricacion.Visible = True
                    .txtNumSerieFabricacion.Visible = True
                    .lblNumSerieFabricacion.Visible = True
                    .txtFactorA.Visible = False
                    .lblFactorA.Visible = False
                    .txtFactorB.Visible = False
                    .lblFactorB.Visible = False
                    .txtFactorC.Visible = False
                    .lblFactorC.Visible = False
                    .btnFirmware.Visible = False

                    .btnTest.Visible = False
                    .btnTestAutomatico.Visible = False
                    .btnTestAutomaticoMF1204.Visible = False
                    .nudTiempoAutoSleep.Visible = False
                    .lblTiempoAutoSleep.Visible = False
                    .lblTiempoAutoSleepUnidades.Visible = False
                    .txtTestBateria.Visible = False
                    .lblTestBateria.Visible = False
                    .lblTestBateriaUnidades.Visible = False
                    .txtAutoDeteccion6V.Visible = False
                    .lblAutoDeteccion6V.Visible = False
                    .lblAutoDeteccion6VUnidades.Visible = False
                    .txtAutoDeteccion24V.Visible = False
                    .lblAutoDeteccion24V.Visible = False
                    .lblAutoDeteccion24VUnidades.Visible = False

                    .nudMuestreoBateria.Visible = False

                    .lblMuestreoBateria.Visible = False
                    .lblMuestreoBateriaUnidades.Visible = False
                    .nudTiempoAbsorcion.Visible = False
                    .lblTiempoAbsorcion.Visible = False
                    .lblTiempoAbsorcionUnidades.Visible = False
                    .txtVBoost.Visible = False
                    .lblVBoost.Visible = False
                    .lblVBoostUnidades.Visible = False
                    .txtVFlotacion.Visible = False
                    .lblVFlotacion.Visible = False
                    .lblVFlotacionUnidades.Visible = False
                    .txtVMinFlotacion.Visible = False
                    .lblVMinFlotacion.Visible = False
                    .lblVMinFlotacionUnidades.Visible = False
                    .nudAjusteFinoTensionBateria.Visible = False
                    .lblAjusteFinoTensionBateria.Visible = False
                    .lblAjusteFinoTensionBateriaUnidades.Visible = False
                    .chkSleep.Visible = False
                End If

            End With


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reads every parameter 0 to 255 that ComprobarParametro allows, one request each, into
    ''' DatosRecibidos, then passes the buffer on. Skipped or failed bytes stay 0, and unless the
    ''' user stops, the form is filled with those zeros too. Buttons are disabled for the whole read
    ''' and re-enabled either on the cancel path or at the end of PasarVectorDatosMF12aFormulario.
    ''' </summary>
    Private Sub LeerMF12()

        Dim trama(7) As Byte        'trama que se envia a leer el soft
        Dim TramaR As TramaRecibida
        Dim i As Integer
        Dim ErroresLectura As Integer
        Dim DatosRecibidos() As Byte

        ' Index 256 is never read; only 0 to 255 carry parameters.
        ReDim DatosRecibidos(256)
        'PONER EL CURSOR EN ESTADO DE CARGANDO DATOS
        frmPrincipal.Cursor = Cursors.WaitCursor

        ' Disabled before the port is opened; the cancel path below and the end of
        ' PasarVectorDatosMF12aFormulario re-enable them.
        HabilitarBotones(False) 'Deshabilita los botones del formulario

        'Cargar trama de lectura
        trama(0) = 77
        trama(1) = 70

        ' The device address is fixed at 0, the same address IdentificarMF(0) used.
        trama(2) = 0
        trama(3) = 0
        trama(4) = LECTURA_PARAMETROS
        trama(5) = 0
        trama(6) = 0

        ConectarCom() 'abrir el puerto de comunicación
        frmPrincipal.pbarEstadoComunicaciones.Visible = True

        'LECTURA 1:   0 a 255
        ErroresLectura = 0

        ' Parameters hidden by the device table are neither requested nor counted as errors, and
        ' their buffer bytes stay 0.
        For i = 0 To 255
            If ComprobarParametro(i) = True Then
                TramaR.Resultado = INCORRECTO
                trama(5) = i
                TramaR = EnviarTrama_esperarRespuesta(trama, 1)


                If TramaR.Resultado = CORRECTO Then
                    frmPrincipal.lblEstadoComunicaciones.Text = "Reading " & i

                    ' Refresh and DoEvents let the label and progress bar repaint while this loop
                    ' blocks the form.
                    frmPrincipal.Refresh()
                    My.Application.DoEvents()


                    DatosRecibidos(i) = TramaR.Dato
                Else
                    ErroresLectura = ErroresLectura + 1
                    frmPrincipal.lblEstadoComunicaciones.Text = "Reading Error in " & i

                    frmPrincipal.Refresh()
                    My.Application.DoEvents()

                End If
                ' The progress bar takes the parameter number, so it jumps over skipped
                ' parameters.
                frmPrincipal.pbarEstadoComunicaciones.Value = i
            End If
        Next
        DesconectarCom() 'cerrar el puerto de comunicación
        frmPrincipal.lblEstadoComunicaciones.Text = "Procesando..."

        If ErroresLectura > 0 Then
            'Mostrar mensaje para poder decidir si salir.
            frmPrincipal.Cursor = Cursors.Default
            ' Answering No keeps the controls' previous values and restores the cursor, label,
            ' progress bar and buttons; Yes fills the form with the bytes read, zeros for the
            ' failures.
            If MsgBox(ErroresLectura & " errores de lectura se han producido. ¿Desea continuar?", MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
                frmPrincipal.lblEstadoComunicaciones.Text = ""
                frmPrincipal.pbarEstadoComunicaciones.Visible = False
                frmPrincipal.Cursor = Cursors.Default
                HabilitarBotones(True)
                Exit Sub
            End If
        End If

        PasarVectorDatosMF12aFormulario(DatosRecibidos)

        frmPrincipal.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Decodes the read buffer into the form index by index, with the scalings that
    ''' PasarFormularioAvectorDatos reverses. ConvADLux needs the sensor variables set during
    ''' identification. Errors outside the marked block go to L1, which reports and resumes at the
    ''' next line, so one bad value does not stop the rest; errors from the GPS section to the
    ''' external timers are skipped silently. The final UI restore always runs.
    ''' </summary>
    Sub PasarVectorDatosMF12aFormulario(ByVal DatosRecibidos() As Byte)
        On Error GoTo L1
        Dim CalculoDecimal As Double
        Dim valor As Long
        Dim temp As Double

        ' Bytes 227 to 229 form a 24-bit fraction in units of 1e-7 and bytes 225 and 226 the
        ' integer part: 1, 4, 60, 26, 93 give 260 + 3938909 / 10000000 = 260.3938909.
        CalculoDecimal = (((DatosRecibidos(227) * 65536) + (DatosRecibidos(228) * 256) + (DatosRecibidos(229))) / CDbl(10000000))
        CalculoDecimal = CalculoDecimal + (((DatosRecibidos(225)) * 256) + (DatosRecibidos(226)))
        ' A zero factor would make the LED current divisions below divide by zero, so 0 becomes 1.
        If CalculoDecimal = 0 Then CalculoDecimal = 1
        ' The value 1 is the marker set by visibility position 28 bit 1; any other value means the
        ' device factor is not enabled, and the default is put back, which also undoes a device
        ' factor kept from an earlier read.
        If FactorCorrienteCoronaLedMF12 = 1 Then
            'Almacenar el factor leido del equipo
            FactorCorrienteCoronaLedMF12 = CalculoDecimal
        Else
            'Almacenar el factor por defecto
            FactorCorrienteCoronaLedMF12 = FACTOR_CORRIENTE_CORONALED_XDEFECTO
        End If
        ' The shown factor is what PasarFormularioAvectorDatos later writes back to bytes 225 to
        ' 229.
        frmPrincipal.txtFactorConversionCorrienteMF12.Text = FactorCorrienteCoronaLedMF12
        'Calculo y relleno del nivel de luz bateria ON
        valor = (DatosRecibidos(0) * 256) + (DatosRecibidos(1))
        ' Bytes 0 and 1 are the high and low halves of the raw threshold; ConvADLux snaps it to
        ' the lux row at or below it, while the text box keeps the raw value. Raw 283 on the
        ' normal table shows 100 lux.
        frmPrincipal.nudLuzBalizaOn.Value = ConvADLux(valor)
        frmPrincipal.txtLuxONAD.Text = valor
        'Calculo y relleno del nivel de luz bateria OFF
        valor = (DatosRecibidos(2) * 256) + (DatosRecibidos(3))
        frmPrincipal.nudLuzBalizaOff.Text = ConvADLux(valor)
        frmPrincipal.txtLuxOFFAD.Text = valor
        frmPrincipal.nudRetardoFotocelula.Value = DatosRecibidos(4)
        'Calculo del desplaamiento CDS
        valor = DatosRecibidos(5)
        ' Byte 5 counts twentieths of a second: 31 shows as 1.55.
        frmPrincipal.txtOffsetSincronismo.Text = Format(ConvVeintesimasSeg(valor), "fixed")
        'Activación de la funcionaliidad atenuación
        valor = DatosRecibidos(6)
        ' Only 0 and 1 change the dimming controls' visibility; the same value is then used as the
        ' combo index, and a value past the combo's items raises, goes to L1, is reported and
        ' leaves the old selection.
        Select Case valor
            Case Is = 1
                frmPrincipal.lblAtenuacionNocturna.Visible = True
                frmPrincipal.nudAtenuacionNocturna.Visible = True
                frmPrincipal.lblAtenuacionNocturnaUnidades.Visible = True
            Case Is = 0
                frmPrincipal.lblAtenuacionNocturna.Visible = False
                frmPrincipal.nudAtenuacionNocturna.Visible = False
                frmPrincipal.lblAtenuacionNocturnaUnidades.Visible = False
        End Select
        frmPrincipal.cmbFuncionalidad.SelectedIndex = valor

        valor = DatosRecibidos(7)
        ' Any non-zero byte 7 checks the sleep box.
        If valor = 0 Then
            frmPrincipal.chkSleep.Checked = False
        Else
            frmPrincipal.chkSleep.Checked = True
        End If

        frmPrincipal.nudIntensidadLed.Value = DatosRecibidos(8)
        ' On old hardware byte 9 overrides the combo and sleep box set from bytes 6 and 7: bit 0
        ' dimming, bit 1 sleep, bit 2 GSM, bit 3 naufragio. A byte 9 of 11 selects dimming, checks
        ' sleep and naufragio and clears GSM.
        If mvarVersionHardware = HARD_ANTIGUO Then

            If (DatosRecibidos(9) And 1) = 0 Then
                frmPrincipal.cmbFuncionalidad.SelectedIndex = 0
                frmPrincipal.lblAtenuacionNocturna.Visible = False
                frmPrincipal.nudAtenuacionNocturna.Visible = False
                frmPrincipal.lblAtenuacionNocturnaUnidades.Visible = False
            Else
                frmPrincipal.cmbFuncionalidad.SelectedIndex = 1
                frmPrincipal.lblAtenuacionNocturna.Visible = True
                frmPrincipal.nudAtenuacionNocturna.Visible = True
                frmPrincipal.lblAtenuacionNocturnaUnidades.Visible = True
            End If
            If (DatosRecibidos(9) And 2) = 2 Then
                frmPrincipal.chkSleep.Checked = True
            Else
                frmPrincipal.chkSleep.Checked = False
            End If
            If (DatosRecibidos(9) And 4) = 4 Then
                frmPrincipal.chkGsmPresente.Checked = True
            Else

                frmPrincipal.chkGsmPresente.Checked = False
            End If
            If (DatosRecibidos(9) And 8) = 8 Then
                frmPrincipal.chkNaufragio.Checked = True
            Else
                frmPrincipal.chkNaufragio.Checked = False
            End If
        End If

        frmPrincipal.nudAtenuacionNocturna.Value = DatosRecibidos(10)

        frmPrincipal.nudMuestreoBateria.Value = DatosRecibidos(11)

        'Asignación del tiempo de absorción
        valor = (DatosRecibidos(12) * 256) + (DatosRecibidos(13))
        ' Two-byte value: bytes 1 and 44 give 300.
        frmPrincipal.nudTiempoAbsorcion.Value = valor

        'Asignación del Vboost
        temp = (((DatosRecibidos(14) * 256) + (DatosRecibidos(15))) / 26.14468085)
        ' Voltages are raw divided by 26.14468085: raw 392 (bytes 1 and 136) shows 14.99, and the
        ' write side multiplies back and rounds to 392 again.
        frmPrincipal.txtVBoost.Text = Format(temp, "fixed")


        'Asignación del Vflotacion
        temp = (((DatosRecibidos(16) * 256) + (DatosRecibidos(17))) / 26.14468085)
        frmPrincipal.txtVFlotacion.Text = Format(temp, "fixed")

        'Asignación del Vminflotacion
        temp = (((DatosRecibidos(18) * 256) + (DatosRecibidos(19))) / 26.14468085)
        frmPrincipal.txtVMinFlotacion.Text = Format(temp, "fixed")

        frmPrincipal.txtFactorA.Text = DatosRecibidos(20)

        frmPrincipal.txtFactorB.Text = DatosRecibidos(21)

        frmPrincipal.txtFactorC.Text = DatosRecibidos(22)

        'Configuración del periodo de test del baratómetro
        valor = DatosRecibidos(23)
        ' Byte 23 also counts twentieths of a second.
        frmPrincipal.txtTestBateria.Text = Format(ConvVeintesimasSeg(valor), "fixed")

        'Asignación del valor alarmaon y off
        temp = ((DatosRecibidos(24) * 256) + DatosRecibidos(25)) / 26.14468085
        frmPrincipal.txtAlarmaBateriaON.Text = Format(temp, "fixed")
        temp = ((DatosRecibidos(26) * 256) + DatosRecibidos(27)) / 26.14468085
        frmPrincipal.txtAlarmaBateriaOFF.Text = Format(temp, "fixed")

        'Asignación del umbrales de autodeteccion
        temp = ((DatosRecibidos(28) * 256) + DatosRecibidos(29)) / 26.14468085
        frmPrincipal.txtAutoDeteccion6V.Text = Format(temp, "fixed")
        temp = ((DatosRecibidos(30) * 256) + DatosRecibidos(31)) / 26.14468085
        frmPrincipal.txtAutoDeteccion24V.Text = Format(temp, "fixed")

        frmPrincipal.nudTiempoPulsoSincro.Value = DatosRecibidos(32)

        ' Byte 33 is a signed byte in two's complement: 250 becomes 250 - 256 = -6, and 128
        ' becomes -128.
        valor = DatosRecibidos(33)
        Select Case valor
            Case Is >= 128
                valor = valor - 256
        End Select
        frmPrincipal.nudAjusteFinoTensionBateria.Value = valor
        'Asignación del la corriente panel máxima
        temp = ((DatosRecibidos(34) * 256) + DatosRecibidos(35)) / 158.4745785
        ' Panel current is raw divided by 158.4745785: raw 317 shows 2.00.
        frmPrincipal.txtMaxCorrientePanel.Text = Format(temp, "fixed")
        'Asignación de la corriente máxima led
        temp = ((DatosRecibidos(36) * 256) + DatosRecibidos(37)) / FactorCorrienteCoronaLedMF12
        ' LED currents use the factor chosen above, default or device, so the same bytes show
        ' different values when that factor changes.
        frmPrincipal.txtMaxConsumoLed.Text = Format(temp, "fixed")

        'Asignación de la corriente mínima esperada del led
        temp = ((DatosRecibidos(38) * 256) + DatosRecibidos(39)) / FactorCorrienteCoronaLedMF12
        frmPrincipal.txtMinConsumoLed.Text = Format(temp, "fixed")

        frmPrincipal.nudAlarmaTemperaturaMaxima.Value = DatosRecibidos(40)

        frmPrincipal.nudTiempoAutoSleep.Value = (DatosRecibidos(41) * 256) + DatosRecibidos(42)

        ' The device stores the count minus one: byte 0 shows 1.
        frmPrincipal.nudNumeroDestellosaEjecutar.Value = DatosRecibidos(43) + 1


        valor = DatosRecibidos(44)
        ' Only bits 0 and 1 reach the combo: 133 (binary 10000101) gives index 1. The write side
        ' sends only the index, so the upper bits of byte 44 are not kept.
        valor = valor And 3 'eliminar el origen del destello a ejcutar

        frmPrincipal.cmbLVD.SelectedIndex = valor


        frmPrincipal.nudEscaneoInfrarojo.Value = DatosRecibidos(45)
        frmPrincipal.nudPasswordInfrarojos.Value = (DatosRecibidos(46) * 256) + DatosRecibidos(47)

        ' Byte 48 holds tenths: 55 shows as 5.5.
        temp = DatosRecibidos(48) / 10
        frmPrincipal.txtHorasPicoDia.Text = Format(temp, "#0.0")
        frmPrincipal.nudPorcentajePWMResidual.Value = DatosRecibidos(49)
        ' Bytes 50 to 52 are used as combo indexes directly; a value past the list raises, is
        ' reported through L1 and leaves the previous selection.
        frmPrincipal.cmbTipoRegulacion.SelectedIndex = DatosRecibidos(50)
        frmPrincipal.cmbOrigenDestelloLVD.SelectedIndex = DatosRecibidos(51)
        frmPrincipal.cmbFuncionalidad2Puerto.SelectedIndex = DatosRecibidos(52)

        ' Device values 1, 2 and 4 all show as index 1 and 3 as index 2; the write side maps index
        ' 1 back to 1 and 2 to 3, so a device holding 2 or 4 is written back as 1.
        Select Case DatosRecibidos(53)
            Case 1, 2, 4
                'Determinar entre los soportados
                frmPrincipal.cmbTipoBaliza.SelectedIndex = 1
            Case 3
                frmPrincipal.cmbTipoBaliza.SelectedIndex = 2
            Case Else
                frmPrincipal.cmbTipoBaliza.SelectedIndex = DatosRecibidos(53)
        End Select


        frmPrincipal.nudDuracionTelemandoIRDA.Value = (DatosRecibidos(54) * 256) + DatosRecibidos(55)

        frmPrincipal.nudIntervaloWakeupBT.Value = DatosRecibidos(56)
        frmPrincipal.nudDuracionWakeupBT.Value = DatosRecibidos(57)

        'Asignación de los parámetros CDS(Sincronismo Luminico)

        If DatosRecibidos(58) = 1 Then
            frmPrincipal.chkSincronismoGPS.CheckState = CheckState.Checked
        Else
            frmPrincipal.chkSincronismoGPS.CheckState = CheckState.Unchecked
        End If

        ' From here to the On Error GoTo L1 below, any failing line is skipped silently and the
        ' next one runs.
        On Error Resume Next
        frmPrincipal.chkSincronismoGPS_CheckedChanged(Nothing, Nothing)

        frmPrincipal.nudMaxGPSOn.Value = DatosRecibidos(59)
        frmPrincipal.nudMaxGPSOff.Value = (DatosRecibidos(60) * 256) + DatosRecibidos(61)


        frmPrincipal.nudMinSatelites.Value = DatosRecibidos(62)
        frmPrincipal.nudMinCalidadGPS.Value = DatosRecibidos(63)


        frmPrincipal.nudNumeroDestellosaEjecutar2.Value = (DatosRecibidos(64) * 256) + DatosRecibidos(65)
        frmPrincipal.nudOffsetSincronismoGPS.Value = DatosRecibidos(66)
        frmPrincipal.nudNivelLuminosidad.Value = DatosRecibidos(67)

        If DatosRecibidos(68) = 1 Then
            frmPrincipal.chkEnableMensaje21.CheckState = CheckState.Checked
        Else
            frmPrincipal.chkEnableMensaje21.CheckState = CheckState.Unchecked
        End If

        ' Out-of-range values in bytes 69, 72, 73, 76 and 77 leave the previous selection
        ' untouched instead of raising.
        If DatosRecibidos(69) <= 2 Then
            frmPrincipal.cmbTipoMensaje6.SelectedIndex = DatosRecibidos(69)
        End If

        ' The timers are stored in tenths: bytes 1 and 44 give 300, shown as 30.0.
        frmPrincipal.nudTemporizacionExterna1.Value = ((DatosRecibidos(70) * 256) + DatosRecibidos(71)) / 10
        If DatosRecibidos(72) <= 2 Then
            frmPrincipal.cmbTipoExterna1.SelectedIndex = DatosRecibidos(72)
        End If
        If DatosRecibidos(73) <= 1 Then
            frmPrincipal.cmbReposoExterna1.SelectedIndex = DatosRecibidos(73)
        End If
        frmPrincipal.nudTemporizacionExterna2.Value = ((DatosRecibidos(74) * 256) + DatosRecibidos(75)) / 10
        If DatosRecibidos(76) <= 2 Then
            frmPrincipal.cmbTipoExterna2.SelectedIndex = DatosRecibidos(76)
        End If
        If DatosRecibidos(77) <= 1 Then
            frmPrincipal.cmbReposoExterna2.SelectedIndex = DatosRecibidos(77)
        End If

        ' Errors after this line go to L1 again.
        On Error GoTo L1



        frmPrincipal.txtIdentificadorPautas.Text = DatosRecibidos(230)
        Dim i As Integer

        ' Bytes 231 to 246 become sixteen characters, one per byte; zero bytes become Chr(0)
        ' characters in the text.
        frmPrincipal.txtIdentificacion.Text = ""
        For i = 0 To 15
            frmPrincipal.txtIdentificacion.Text = frmPrincipal.txtIdentificacion.Text & (Chr(DatosRecibidos(231 + i)))
        Next
        ' Bytes 247 to 253 are shown as plain numbers; the write loops in EscribirMF12 do not send
        ' them.
        frmPrincipal.txtSemanaFabricacion.Text = DatosRecibidos(247)
        frmPrincipal.txtAnyoFabricacion.Text = DatosRecibidos(248)
        frmPrincipal.txtNumSerieFabricacion.Text = (DatosRecibidos(249) * 256) + DatosRecibidos(250)
        frmPrincipal.txtModelo.Text = DatosRecibidos(251)
        frmPrincipal.txtVersionFirmware.Text = DatosRecibidos(252)
        frmPrincipal.txtHardwaredestellador.Text = DatosRecibidos(253)

        frmPrincipal.txtNumeroID.Text = (DatosRecibidos(254) * 256) + DatosRecibidos(255)

        ' Reached on success and also after L1 resumes, so the buttons come back even when a value
        ' failed.
        HabilitarBotones(True) 'Habilita los botones del formulario
        frmPrincipal.lblEstadoComunicaciones.Text = ""
        frmPrincipal.Cursor = Cursors.Default
        frmPrincipal.pbarEstadoComunicaciones.Visible = False
        My.Application.DoEvents()
        frmPrincipal.Cursor = Cursors.Default

        Exit Sub
' Resume Next continues with the line after the one that failed, so every later field is still
' filled and the cleanup at the end still runs.
L1:
        frmPrincipal.pbarEstadoComunicaciones.Visible = False
        frmPrincipal.Cursor = Cursors.Default
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Critical, "Error")
        Resume Next
    End Sub

    ''' <summary>
    ''' Builds the write buffer from the form, the reverse of PasarVectorDatosMF12aFormulario byte
    ''' for byte. Entries are Long, so a value outside 0 to 255 does not fail here; it only fails
    ''' when EscribirMF12 copies it into the Byte frame. Any exception here, such as a non-numeric
    ''' text box, shows a message and returns Nothing. Indexes 78 to 224 and 256 are left at 0.
    ''' </summary>
    Function PasarFormularioAvectorDatos() As Long()
        Dim Resultado() As Long  'Vector de datos de configuracion a escribir 
        Dim str16 As String
        Dim i As Integer
        Dim valor2 As Long
        Dim out As Decimal            'variable en la que se mete el valor en decimal del byte a enviar
        Dim salida As Double

        Try
            ReDim Resultado(256)

            With frmPrincipal
                ' ConvLuxAD depends on the sensor variables from identification; the AD value is
                ' split high and low, e.g. 283 gives 1 and 27.
                valor2 = ConvLuxAD(.nudLuzBalizaOn.Value)
                Resultado(0) = (valor2 And &HFF00) \ 256
                Resultado(1) = valor2 And &HFF
                valor2 = ConvLuxAD(.nudLuzBalizaOff.Value)
                Resultado(2) = (valor2 And &HFF00) \ 256
                Resultado(3) = valor2 And &HFF

                Resultado(4) = .nudRetardoFotocelula.Value
                ' The text is converted to Decimal here, so an empty or non-numeric box throws and
                ' the Catch returns Nothing.
                out = .txtOffsetSincronismo.Text
                valor2 = ConvSegVeintesimas(out)
                ' Only the low byte is kept: 13 seconds gives 260 twentieths and is sent as 4.
                Resultado(5) = valor2 And &HFF

                Resultado(6) = .cmbFuncionalidad.SelectedIndex

                If .chkSleep.Checked = True Then
                    Resultado(7) = 1
                Else
                    Resultado(7) = 0
                End If

                Resultado(8) = .nudIntensidadLed.Value

                ' Resultado is fresh and all zero, so each And clears a bit that is already clear
                ' and each Xor sets it: dimming on, sleep on, GSM off and naufragio on give 1 + 2
                ' + 8 = 11.
                If mvarVersionHardware = HARD_ANTIGUO Then

                    Select Case .cmbFuncionalidad.SelectedIndex
                        Case Is = 0
                            Resultado(9) = Resultado(9) And &HFE
                        Case Is = 1
                            Resultado(9) = Resultado(9) Xor 1
                    End Select
                    If .chkSleep.Checked = False Then
                        Resultado(9) = Resultado(9) And &HFD
                    Else
                        Resultado(9) = Resultado(9) Xor 2
                    End If
                    If .chkGsmPresente.Checked = False Then
                        Resultado(9) = Resultado(9) And &HFB
                    Else
                        Resultado(9) = Resultado(9) Xor 4
                    End If
                    If .chkNaufragio.Checked = False Then
                        Resultado(9) = Resultado(9) And &HF7
                    Else
                        Resultado(9) = Resultado(9) Xor 8
                    End If
                Else
                    'Limpiar
                    Resultado(9) = 0
                End If


                Resultado(10) = .nudAtenuacionNocturna.Value
                Resultado(11) = .nudMuestreoBateria.Value

                ' The Decimal from the control is converted to a whole number for the masks: 300
                ' gives 1 and 44.
                Resultado(12) = (.nudTiempoAbsorcion.Value And &HFF00) \ 256
                Resultado(13) = (.nudTiempoAbsorcion.Value) And 255

                out = .txtVBoost.Text
                ' Volts are scaled back with the read factor: 14.99 gives 391.918..., which the
                ' And operators round to 392, sent as 1 and 136.
                out = CDec(out * 26.14468085)
                Resultado(14) = (out And &HFF00) \ 256
                Resultado(15) = (out) And &HFF

                out = .txtVFlotacion.Text
                out = CDec(out * 26.14468085)
                Resultado(16) = (out And &HFF00) \ 256
                Resultado(17) = (out) And &HFF

                out = .txtVMinFlotacion.Text
                out = CDec(out * 26.14468085)
                Resultado(18) = (out And &HFF00) \ 256
                Resultado(19) = (out) And &HFF


                Resultado(20) = CLng(.txtFactorA.Text) And 255
                Resultado(21) = CLng(.txtFactorB.Text) And 255
                Resultado(22) = CLng(.txtFactorC.Text) And 255

                out = .txtTestBateria.Text
                valor2 = ConvSegVeintesimas(out)
                Resultado(23) = valor2 And &HFF

                out = .txtAlarmaBateriaON.Text
                out = CDec(out * 26.14468085)
                Resultado(24) = (out And &HFF00) \ 256
                Resultado(25) = (out) And &HFF

                out = .txtAlarmaBateriaOFF.Text
                out = CDec(out * 26.14468085)
                Resultado(26) = (out And &HFF00) \ 256
                Resultado(27) = (out) And &HFF

                out = .txtAutoDeteccion6V.Text
                out = CDec(out * 26.14468085)
                Resultado(28) = (out And &HFF00) \ 256
                Resultado(29) = (out) And &HFF

                out = .txtAutoDeteccion24V.Text
                out = CDec(out * 26.14468085)
                Resultado(30) = (out And &HFF00) \ 256
                Resultado(31) = (out) And &HFF
                Resultado(32) = .nudTiempoPulsoSincro.Value

                valor2 = .nudAjusteFinoTensionBateria.Value

                ' Values from -127 to -1 are stored as 256 minus the magnitude, so -6 gives 250
                ' and -127 gives 129; values above 127 are capped at 127.
                Select Case valor2
                    Case Is > 127
                        valor2 = 127
                    Case Is < -127
                        valor2 = -127
                    Case Is < 0
                        valor2 = 256 - Math.Abs(valor2)
                End Select


                Resultado(33) = valor2

                'Paso de corriente máxima del panel a AD
                out = .txtMaxCorrientePanel.Text
                ' Panel current back to raw: 2.00 times 158.4745785 is 316.95, rounded to 317 and
                ' sent as 1 and 61.
                out = out * 158.4745785
                Resultado(34) = (out And &HFF00) \ 256
                Resultado(35) = (out) And &HFF

                'Paso de corriente Max y MIN del led a AD
                out = .txtMaxConsumoLed.Text
                ' Uses the factor held in FactorCorrienteCoronaLedMF12, not the text box; the text
                ' box value is only written to bytes 225 to 229 further down.
                out = out * FactorCorrienteCoronaLedMF12
                Resultado(36) = (out And &HFF00) \ 256
                Resultado(37) = (out) And &HFF

                'Paso de corriente Max y MIN del led a AD
                out = .txtMinConsumoLed.Text
                out = out * FactorCorrienteCoronaLedMF12
                Resultado(38) = (out And &HFF00) \ 256
                Resultado(39) = (out) And &HFF

                'mensaje 21 temperatura máxima
                Resultado(40) = .nudAlarmaTemperaturaMaxima.Value

                'mensaje 21 tiempo autodimming
                'Dado que el valor tiene una escala doble se trata como una variable tipo word.
                Resultado(41) = (.nudTiempoAutoSleep.Value And 65280) \ 256
                Resultado(42) = (.nudTiempoAutoSleep.Value) And 255

                ' Stored as count minus one, mirroring the +1 on read.
                Resultado(43) = .nudNumeroDestellosaEjecutar.Value - 1

                ' Only the combo index is sent, so any bits above 1 that byte 44 held on the
                ' device are replaced by zeros.
                Resultado(44) = .cmbLVD.SelectedIndex

                Resultado(45) = .nudEscaneoInfrarojo.Value

                Resultado(46) = (.nudPasswordInfrarojos.Value And 65280) \ 256
                Resultado(47) = (.nudPasswordInfrarojos.Value) And 255

                out = .txtHorasPicoDia.Text
                ' Tenths, masked to one byte: 5.5 gives 55, and 25.6 or more wraps around.
                out = out * 10
                Resultado(48) = (out) And 255
                Resultado(49) = .nudPorcentajePWMResidual.Value
                Resultado(50) = .cmbTipoRegulacion.SelectedIndex
                Resultado(51) = .cmbOrigenDestelloLVD.SelectedIndex
                Resultado(52) = .cmbFuncionalidad2Puerto.SelectedIndex


                ' Reverse of the read mapping: index 2 is sent as 3, index 1 as 1 and other
                ' indexes as themselves.
                Select Case .cmbTipoBaliza.SelectedIndex
                    Case 0
                        Resultado(53) = 0
                    Case 1
                        Resultado(53) = 1
                    Case 2
                        Resultado(53) = 3
                    Case Else
                        Resultado(53) = .cmbTipoBaliza.SelectedIndex
                End Select


                ' Integer division and Mod split the two-byte values: 1000 gives 3 and 232.
                Resultado(54) = CLng(.nudDuracionTelemandoIRDA.Value) \ 256
                Resultado(55) = CLng(.nudDuracionTelemandoIRDA.Value) Mod 256

                Resultado(56) = .nudIntervaloWakeupBT.Value
                Resultado(57) = .nudDuracionWakeupBT.Value

                If .chkSincronismoGPS.CheckState = CheckState.Checked Then
                    Resultado(58) = 1
                Else
                    Resultado(58) = 0
                End If

                Resultado(59) = .nudMaxGPSOn.Value
                Resultado(60) = CLng(.nudMaxGPSOff.Value) \ 256
                Resultado(61) = .nudMaxGPSOff.Value Mod 256

                Resultado(62) = .nudMinSatelites.Value
                Resultado(63) = .nudMinCalidadGPS.Value


                Resultado(64) = .nudNumeroDestellosaEjecutar2.Value \ 256
                Resultado(65) = .nudNumeroDestellosaEjecutar2.Value Mod 256

                Resultado(66) = .nudOffsetSincronismoGPS.Value
                Resultado(67) = .nudNivelLuminosidad.Value

                If .chkEnableMensaje21.CheckState = CheckState.Checked Then
                    Resultado(68) = 1
                Else
                    Resultado(68) = 0
                End If


                ' Index -1, meaning no selection, is sent as 0.
                If .cmbTipoMensaje6.SelectedIndex >= 0 Then
                    Resultado(69) = .cmbTipoMensaje6.SelectedIndex
                Else
                    Resultado(69) = 0          'Si no se escoge valor pone 0
                End If


                Resultado(70) = CLng(.nudTemporizacionExterna1.Value * 10) \ 256
                ' Timers go back to tenths: 30.0 gives 300, sent as 1 and 44.
                Resultado(71) = (.nudTemporizacionExterna1.Value * 10) Mod 256

                Resultado(72) = .cmbTipoExterna1.SelectedIndex
                Resultado(73) = .cmbReposoExterna1.SelectedIndex


                Resultado(74) = CLng(.nudTemporizacionExterna2.Value * 10) \ 256
                Resultado(75) = (.nudTemporizacionExterna2.Value * 10) Mod 256

                Resultado(76) = .cmbTipoExterna2.SelectedIndex
                Resultado(77) = .cmbReposoExterna2.SelectedIndex


                ' The factor is split the same way it is read: 260.3938909 gives the fraction
                ' 0.3938909, times 1e7 is 3938909, bytes 60, 26 and 93; the integer part 260 gives
                ' 1 and 4.
                salida = (CDbl(.txtFactorConversionCorrienteMF12.Text) - Int(CDbl(.txtFactorConversionCorrienteMF12.Text)))
                out = CInt(salida * CDbl(10000000))
                Resultado(227) = ((out) And &HFF0000) \ &H10000
                Resultado(228) = ((out) And &HFF00) \ &H100
                Resultado(229) = (out) And &HFF
                out = Int(CDec(.txtFactorConversionCorrienteMF12.Text))
                Resultado(225) = (out And &HFF00) \ &H100
                Resultado(226) = (out) And &HFF

                Resultado(230) = .txtIdentificadorPautas.Text
                str16 = .txtIdentificacion.Text
                ' Padding and then cutting forces exactly 16 characters, so "ABC" becomes ABC
                ' followed by thirteen spaces and longer names are cut.
                str16 = str16 & "                 " 'añadir espacios para rellenar y así forzar 16 digitos
                str16 = Left(str16, 16)

                For i = 0 To 15
                    ' Asc gives the code of each of the 16 characters in the system code page,
                    ' stored at bytes 231 to 246.
                    Resultado(231 + i) = Asc(Mid(str16, i + 1, 1))
                Next

                ' The text is converted implicitly and masked, so "300" would give 44.
                Resultado(247) = .txtSemanaFabricacion.Text And &HFF
                Resultado(248) = .txtAnyoFabricacion.Text And &HFF

                ' The serial number is split into high and low: 1000 gives 3 and 232.
                Resultado(249) = (.txtNumSerieFabricacion.Text And &HFF00) \ &H100
                Resultado(250) = .txtNumSerieFabricacion.Text And &HFF

                Resultado(251) = .txtModelo.Text And &HFF
                Resultado(252) = .txtVersionFirmware.Text And &HFF

                Resultado(253) = .txtHardwaredestellador.Text And &HFF

                Resultado(254) = .txtNumeroID.Text \ 256
                Resultado(255) = .txtNumeroID.Text Mod 256


            End With

            PasarFormularioAvectorDatos = Resultado
            Exit Function
        Catch ex As Exception
            MsgBox("Error al extraer la información del formulario", MsgBoxStyle.Critical, "Error")
            ' Nothing is returned, which EscribirMF12 checks before opening the port.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Sends each allowed parameter as one write request, indexes 0 to 246 and then 254 and 255;
    ''' indexes 247 to 253 are not sent. Form visibility does not matter: any parameter the device
    ''' table allows is written, including hidden controls, which still hold the values read last.
    ''' In each range the first INCORRECTO answer stops that range after a beep and a one-second
    ''' pause, and the second range still runs.
    ''' </summary>
    Sub EscribirMF12()
        Dim trama(7) As Byte        'trama que se envia a leer el soft
        Dim TramaR As TramaRecibida
        Dim i As Integer
        Dim DatosEscritura() As Long
        Dim contadortramas As Integer        'Variable temporal donde se almacena la respuesta buscada
        Dim buscando As Boolean

        ' A value that does not fit in a byte makes the assignment to trama(6) throw. L1 closes the
        ' port and gives the buttons back.
        On Error GoTo L1
        ' Buttons are disabled before the form is read, so the Nothing branch below re-enables
        ' them itself.
        HabilitarBotones(False)
        DatosEscritura = PasarFormularioAvectorDatos()

        ' PasarFormularioAvectorDatos has already shown its own message; this second one follows
        ' it and the port is never opened.
        If DatosEscritura Is Nothing Then
            MsgBox("Error al interpretar los datos de configuración", MsgBoxStyle.Critical, "Error")
            HabilitarBotones(True)
        Else
            With frmPrincipal
                'Cargar trama de escritura
                trama(0) = 77
                trama(1) = 70

                trama(2) = 0
                trama(3) = 0
                trama(4) = ESCRITURA_PARAMETROS
                trama(5) = 0
                trama(6) = 0

                ConectarCom()
                For i = 0 To 246
                    If ComprobarParametro(i) = True Then
                        ' The frame layout matches the read: header in 0 and 1, address 0 in 2 and
                        ' 3, command in 4, parameter number in 5, and the value in 6.
                        trama(5) = i
                        ' DatosEscritura holds Long values, and each one must be 0 to 255 to fit
                        ' in trama(6); any other value goes to L1.
                        trama(6) = DatosEscritura(i)
                        TramaR = EnviarTrama_esperarRespuesta(trama, 1)


                        ' Only INCORRECTO stops the range; any other result code counts as
                        ' written.
                        If TramaR.Resultado = INCORRECTO Then
                            .lblEstadoComunicaciones.Text = "Reading Error in data " & i
                            Beep()
                            Threading.Thread.Sleep(1000)
                            Exit For
                        End If


                        .lblEstadoComunicaciones.Text = Str(i)

                    End If
                Next

                ' The ID number bytes are sent even when the first range stopped early.
                For i = 254 To 255
                    If ComprobarParametro(i) = True Then
                        trama(5) = i
                        trama(6) = DatosEscritura(i)
                        TramaR = EnviarTrama_esperarRespuesta(trama, 1)


                        If TramaR.Resultado = INCORRECTO Then
                            .lblEstadoComunicaciones.Text = "Reading Error in data " & i
                            Beep()
                            Threading.Thread.Sleep(1000)
                            Exit For
                        End If


                        .lblEstadoComunicaciones.Text = Str(i)

                    End If
                Next

                .lblEstadoComunicaciones.Text = "Ended"
                DesconectarCom()
                HabilitarBotones(True)
                My.Application.DoEvents()


            End With
        End If

        Exit Sub
L1:
        DesconectarCom()
        HabilitarBotones(True)
        MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")
    End Sub

    ''' <summary>
    ''' Splits valor into high and low bytes: 300 gives 1 and 44. valor must be 0 to 65535; a
    ''' negative value or one above 65535 does not fit a Byte and throws.
    ''' </summary>
    Public Sub DescomponerEnteroBytes(ByVal valor As Integer, ByRef ByteH As Byte, ByRef ByteL As Byte)
        'Descomponer la variable entera a su parte Alta y Baja
        ByteH = valor \ 256
        ByteL = (valor) Mod 256
    End Sub

    ''' <summary>
    ''' Inverse of DescomponerEnteroBytes: 1 and 44 give 300.
    ''' </summary>
    Public Function ComponerEnteroconBytes(ByVal byteH As Byte, ByVal byteL As Byte) As Integer
        'Función que devuelve la composicion de una variable entera a partir de sus dos enteros
        Return byteH * 256 + byteL
    End Function

    ''' <summary>
    ''' Divides by 20: 31 gives 1.55 and 20 gives 1. The zero branch returns the same 0 the division
    ''' would.
    ''' </summary>
    Public Function ConvVeintesimasSeg(ByVal Veintesimas As Long) As Decimal

        'Funcion que convierte una valor de veintesimas de segundo a segundos

        Dim resultado As Decimal

        If Veintesimas <> 0 Then
            resultado = Veintesimas / 20
            Return resultado
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Multiplies by 20, rounds to a whole count and caps at 65535; negative input is not clamped.
    ''' The callers keep only the low byte of the result.
    ''' </summary>
    Public Function ConvSegVeintesimas(ByVal Segundos As Decimal) As Long

        'Funcion que convierte una valor de segundos a veintesimas de segundos

        Dim var As Decimal

        ' CInt already rounds to the nearest, so 1.55 s gives 31.
        var = CInt(Segundos * 20)

        If var > 65535 Then var = 65535

        Return (CLng(var))

    End Function

    ''' <summary>
    ''' Turns a lux value into the raw reading of the selected sensor table, without interpolation.
    ''' Luxes is clamped to 0..550. The band ends at the first Lux entry above Luxes, and the result
    ''' is the table value at the band's lower bound. With the normal table, 100 lux falls in the
    ''' 100..105 band and gives ConvertidorLux(23) = 283. 550, the last Lux entry, ends no band and
    ''' gives the table's last value (840 on the normal table). The result depends on
    ''' mvarSensorLuz and mvarTipoSensor, and on InicializarVectoresLux having run.
    ''' </summary>
    Public Function ConvLuxAD(ByVal Luxes As Long) As Long
        Dim i As Integer
        Dim Abajo As Integer
        Dim Resultado As Long


        Try
            If Luxes >= 550 Then
                Luxes = 550
            End If
            ' Zero or negative lux lands on row 1, the row that repeats 0 lux: it gives 0 on the
            ' normal table, 1023 on both photocell tables and 959 on HW3.
            If Luxes <= 0 Then
                Luxes = 0
            End If
            ' An mvarSensorLuz other than 0 or 1 matches no case and the function returns 0.
            Select Case mvarSensorLuz
                Case Is = 0
                    ' HW3 falls with light, but the band search runs on Lux alone, so it works the
                    ' same way: 100 lux gives ConvertidorLuxFotodiodoHW3(23) = 891.
                    If mvarTipoSensor = 3 Then
                        Abajo = ConvertidorLuxFotodiodoHW3(52)
                        For i = 1 To 52
                            'Mirar en que tramo se encuentra

                            If Lux(i) > Luxes Then

                                Abajo = ConvertidorLuxFotodiodoHW3(i - 1)

                                Exit For
                            End If
                        Next
                        Resultado = Abajo

                    Else
                        Abajo = ConvertidorLux(52)
                        For i = 1 To 52
                            'Mirar en que tramo se encuentra

                            If Lux(i) > Luxes Then

                                Abajo = ConvertidorLux(i - 1)

                                Exit For
                            End If
                        Next
                        Resultado = Abajo
                    End If
                Case Is = 1 'Fotocelulas
                    ' The Fwx table serves sensor type 1 and the plain photocell table every other
                    ' type: 100 lux gives 182 and 91 respectively.
                    If mvarTipoSensor = 1 Then
                        Abajo = ConvertidorLuxFotocelulaFwx(52)
                        For i = 1 To 52
                            'Mirar en que tramo se encuentra

                            If Lux(i) > Luxes Then

                                Abajo = ConvertidorLuxFotocelulaFwx(i - 1)

                                Exit For
                            End If
                        Next
                        Resultado = Abajo
                    Else
                        Abajo = ConvertidorLuxFotocelula(52)
                        For i = 1 To 52
                            'Mirar en que tramo se encuentra

                            If Lux(i) > Luxes Then

                                Abajo = ConvertidorLuxFotocelula(i - 1)

                                Exit For
                            End If
                        Next
                        Resultado = Abajo

                    End If
            End Select

        Catch ex As Exception
            ' Resultado stays 0 after an error.
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Error")

        End Try

        Return Resultado
    End Function


    ''' <summary>
    ''' Turns a raw reading into the lux of its row, the reverse of ConvLuxAD, so a value written
    ''' and read back returns that row's lux: ConvLuxAD(100) is 283 on the normal table and
    ''' ConvADLux(283) is 100. The reading is first clamped to the selected table's range. The
    ''' sensor selection matches ConvLuxAD, and an mvarSensorLuz other than 0 or 1 gives 0.
    ''' </summary>
    Public Function ConvADLux(ByVal Ad As Long) As Long
        Dim i As Integer
        Dim Abajo As Integer
        Dim Resultado As Long

        ' A reading that no entry passes, such as 840 on the normal table or 442 on HW3, lies past
        ' the last band and gives its top, 550 lux.
        Abajo = Lux(52)
        Select Case mvarSensorLuz
            Case Is = 0
                If mvarTipoSensor = 3 Then
                    'Comprobar si dado el caso es menor que el resultado límite garantizado
                    If Ad >= 959 Then Ad = 959
                    If Ad <= 442 Then Ad = 442

                    For i = 1 To 52
                        If ConvertidorLuxFotodiodoHW3(i) < Ad Then
                            Abajo = Lux(i - 1)
                            Exit For
                        End If

                    Next
                    Resultado = Abajo


                Else
                    'Comprobar si dado el caso es menor que el resultado límite garantizado
                    If Ad >= 840 Then Ad = 840
                    If Ad <= 0 Then Ad = 0

                    ' The normal table rises with light, so the first entry above the reading
                    ' marks the band: 283 passes row 23 and stops at 290, returning Lux(23) = 100;
                    ' a reading of 0 stops at row 2 and gives 0 lux.
                    For i = 1 To 52
                        If ConvertidorLux(i) > Ad Then
                            Abajo = Lux(i - 1)
                            Exit For
                        End If

                    Next
                    Resultado = Abajo
                End If
            Case Is = 1
                ' Both photocell tables start at 1023 and fall; after the lower clamp, 0 meets no
                ' lower entry and gives 550.
                If Ad >= 1023 Then Ad = 1023
                If Ad <= 0 Then Ad = 0
                If mvarTipoSensor = 1 Then
                    For i = 1 To 52
                        ' On the Fwx table 182 stops at row 24 (178) and gives Lux(23) = 100.
                        If ConvertidorLuxFotocelulaFwx(i) < Ad Then
                            Abajo = Lux(i - 1)
                            Exit For
                        End If

                    Next
                Else
                    For i = 1 To 52
                        ' On the plain photocell table 100 stops at row 18 (98) and gives Lux(17)
                        ' = 70; 95 passes both rows holding 95 and gives 90.
                        If ConvertidorLuxFotocelula(i) < Ad Then
                            Abajo = Lux(i - 1)
                            Exit For
                        End If

                    Next

                End If
                Resultado = Abajo
        End Select
        Return Resultado
    End Function
End Module
