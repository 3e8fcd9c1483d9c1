Imports System.ComponentModel
Imports System.Globalization
Imports System.IO

''' <summary>
''' Form for six rhythm rows. Column 0 is the read-only total. The code treats odd columns 1 to 31
''' as light and the following even column as dark, in seconds. Column 32 is the hidden line number.
''' </summary>
Public Class frmPautas

#Region "Eventos del formulario"


    Private Sub frmPautas_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Limpiar datos del dgv
            dgvPautas.Rows.Clear()

            'Descargar objeto del formulario
            dgvPautas.Dispose()
            Me.Dispose()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmPautas_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            'Creación de filas del dgvPautas *********************************************
            For i As Integer = 1 To 6
                ' AllowUserToAddRows is False, so the six rows must exist before
                ' AbrirPautasUsuario writes to rows 0 to 5.
                dgvPautas.Rows.Add()
            Next i

            'Abrir patrones del usuario 
            btnAbrir_Click(Nothing, Nothing)

        Catch ex As System.Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub btnAbrir_Click(sender As Object, e As EventArgs) Handles btnAbrir.Click
        AbrirPautasUsuario()
    End Sub

    Public Sub AbrirPautasUsuario()
        Try
            If File.Exists(My.Application.Info.DirectoryPath & "\user.bin") = False Then
                MsgBox("File user.bin missing", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            Dim Cadena As String
            Dim Col As Integer
            Dim Fila As Integer

            Using Lector As StreamReader = New StreamReader(My.Application.Info.DirectoryPath & "\user.bin")

                ' The file holds 192 lines, 6 rows of 32 values in row order, one value per line.
                ' Fewer lines make ReadLine return Nothing and end in the error box, the file
                ' closed.
                For Fila = 0 To 5
                    For Col = 1 To 32
                        Cadena = Lector.ReadLine
                        If Cadena.Length = 0 Then Cadena = "0"

                        ' Only values above 0 and up to 510 are shown. Empty lines, zero, negative and
                        ' larger values load as blank cells.
                        If CDec(Cadena) <= 0 Or CDec(Cadena) > 510 Then
                            dgvPautas.Item(Col, Fila).Value = ""
                        Else
                            dgvPautas.Item(Col, Fila).Value = Format(CDec(Cadena), "#0.00")
                        End If
                    Next Col
                Next Fila

                Lector.Close()
            End Using

            'Actualizar suma de valores al cargar
            ActualizarSumaValores()

        Catch ex As System.Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Close()
    End Sub

    Private Sub btnGuardar_Click(sender As Object, e As EventArgs) Handles btnGuardar.Click
        Try
            'Guardar pautas de destello en fichero
            Dim Col As Integer
            Dim Fila As Integer
            Using Escritor As StreamWriter = New StreamWriter(My.Application.Info.DirectoryPath & "\User.bin", False)

                For Fila = 0 To 5
                    For Col = 1 To 32
                        ' A cell with no value yet, as when user.bin was missing, is saved as an
                        ' empty line, which loads back as a blank cell.
                        Escritor.WriteLine(CStr(dgvPautas.Item(Col, Fila).Value))
                    Next Col
                Next Fila

                Escritor.Close()
            End Using
            MsgBox(mvarCadenasRecursos(260), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Catch ex As System.Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
        'Limpiar formulario
        Try
            For i As Integer = 1 To 6
                For d As Integer = 1 To 32
                    dgvPautas.Item(d, i - 1).Value = ""
                Next d
            Next i
        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub


    Private Sub dgvPautas_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPautas.CellEndEdit
        ActualizarSumaValores()
    End Sub

#End Region 'Eventos del formulario

#Region "Funciones y Procedimientos"

    Private Sub ActualizarSumaValores()
        Try
            'Calcular el total de las filas
            Dim Col As Byte
            Dim Fila As Byte
            Dim TotalFila As Decimal
            Dim ValorCelda As Decimal

            For Fila = 0 To 5
                TotalFila = 0
                ' Blank or non-numeric cells are skipped. Numeric cells are reformatted to two
                ' decimals, so 0.5, 1 and 0.25 give a total of 1.75.
                For Col = 1 To 31
                    If IsNumeric(dgvPautas.Item(Col, Fila).Value) = True Then
                        ValorCelda = CDec(dgvPautas.Item(Col, Fila).Value)
                        TotalFila = TotalFila + ValorCelda
                        'Actualizar valor de la celda
                        dgvPautas.Item(Col, Fila).Value = Format(ValorCelda, "#0.00")
                    End If
                Next
                dgvPautas.Item(0, Fila).Value = Format(TotalFila, "#0.00")
            Next

        Catch ex As System.Exception
            MsgBox(Err.Description, MsgBoxStyle.Critical)
        End Try
    End Sub


    Private Sub dgvPautas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvPautas.EditingControlShowing
        Try
            'Validar datos de entrada
            Dim validar As TextBox

            ' Every column is a text box column, so the editing control is a TextBox.
            validar = CType(e.Control, TextBox)
            AddHandler validar.KeyPress, AddressOf validar_Keypress

        Catch ex As Exception

        End Try
    End Sub

    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            Dim columna As Integer
            Dim caracter As Char
            Dim comaDecimal As Char

            columna = dgvPautas.CurrentCell.ColumnIndex
            caracter = e.KeyChar

            'guardar el simbolo del separador decimal actual
            Dim aux As String = CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator
            comaDecimal = aux(0)

            ' Both '.' and ',' are mapped to the current culture's separator so that CDec parses
            ' the value in that culture.
            If CStr(caracter) = "." Or CStr(caracter) = "," Then
                e.KeyChar = comaDecimal
                caracter = comaDecimal
            End If

            ' Setting KeyChar to NUL cancels the key. Only digits, Backspace and the separator get
            ' through.
            If Not Char.IsNumber(caracter) And Not caracter = ChrW(Keys.Back) And Not caracter = comaDecimal Then e.KeyChar = ChrW(0) 'bloqueo el caracter
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnLeer_Click(sender As Object, e As EventArgs) Handles btnLeer.Click

        Try
            Dim aux_ciclos As Byte
            Dim Data(0 To 7) As Byte
            Dim Datos(0 To 256) As Integer
            Dim erroresLectura As Byte = 0
            Dim i As Integer
            Dim j As Integer
            Dim l As Integer
            Dim columna_numDestello As DataGridViewColumn
            Dim NumDestello As Byte
            Dim col_Paso As Integer
            Dim pasos_cantidad As Integer
            Dim Resultado As TramaRecibida
            Dim Total As Decimal
            Dim Valor As Integer

            If Not ModComunicaciones.ConectarCom Then
                Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor

            ' Frame layout: 'M','F', two zero bytes, command 3 (read), then the address in
            ' Data(5). Data(6) is not used for a read.
            Data(0) = Asc("M")
            Data(1) = Asc("F")
            Data(2) = 0
            Data(3) = 0
            Data(4) = LECTURA_DESTELLOS_USUARIO
            Data(5) = 0
            Data(6) = 0


            'Borrar datos del grid
            For i = 0 To dgvPautas.RowCount - 1
                For col_Paso = 0 To dgvPautas.ColumnCount - 1
                    dgvPautas(col_Paso, i).Value = ""
                Next
            Next

            NumDestello = 0
            frmPrincipal.pbarEstadoComunicaciones.Visible = True
            frmPrincipal.pbarEstadoComunicaciones.Value = 0
            'Leer pautas del dispositivo (comando 3)
            For i = 0 To 255
                Data(5) = i
                Resultado = EnviarTrama_esperarRespuesta(Data, 1)
                frmPrincipal.pbarEstadoComunicaciones.Value = i
                ' A result of 6 counts as success. On any other result the byte is stored as 0 and
                ' counted as a read error.
                If Resultado.Resultado = CORRECTO Then
                    Datos(i) = Resultado.Dato
                    Console.WriteLine("DatosModelo(" & i & ") = " & Datos(i))
                    frmPrincipal.lblEstadoComunicaciones.Text = mvarCadenasRecursos(8) & i
                    ' The check starts only above index 6, so i - 5 stays in range. Six zeros in a
                    ' row end the read early, and the rest of Datos keeps its default of 0.
                    If i > 6 Then
                        If Datos(i) = 0 And Datos(i - 1) = 0 And Datos(i - 2) = 0 And Datos(i - 3) = 0 And Datos(i - 4) = 0 And Datos(i - 5) = 0 Then Exit For
                    End If
                Else
                    Datos(i) = 0
                    erroresLectura = erroresLectura + 1
                End If
            Next

            DesconectarCom()
            frmPrincipal.lblEstadoComunicaciones.Text = ""

            If erroresLectura > 0 Then
                Me.Cursor = Cursors.Default
                If MsgBox(erroresLectura & mvarCadenasRecursos(261), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, mvarCadenasRecursos(4)) = MsgBoxResult.No Then Exit Sub
            End If

            i = 0
            'Actualizar pautas en el grid
            frmPrincipal.pbarEstadoComunicaciones.Value = 0
            'Bucle para pasar a la siguiente fila del grid
            For l = 0 To 5
                ' Each row in Datos is laid out as the line number, then the pair count, then
                ' (light, dark) pairs in 0.05 s ticks. i is now the read pointer into that layout,
                ' not an address.
                NumDestello = Datos(i)
                i = i + 1
                aux_ciclos = Datos(i)
                i = i + 1

                'Estos contadores se usan para almacenar que paso estan los pasos del destello
                col_Paso = -1

                'Calcular suma de tiempos
                Total = 0

                'Repetir ciclos según la cantidad de pasos
                'Cada ciclo tiene dos pasos
                'Se recorre paso a paso, pero puede ser también de varios en varios, según el valor de luz y sombra.
                'EL bucle no se itera al leer un paso, sino que ese paso sirvió ya para conocer también el valor del siguiente.
                For j = 1 To aux_ciclos
                    Console.WriteLine("Ciclo j= " & j & " cantidad ciclos: " & aux_ciclos)
                    'Incrementar el progressbar
                    frmPrincipal.pbarEstadoComunicaciones.Increment(1)

                    pasos_cantidad = Datos(i) : i = i + 1
                    Valor = Datos(i) : i = i + 1

                    ' A (0,0) pair leaves both cells blank, but col_Paso still advances so later
                    ' pairs keep their columns.
                    If pasos_cantidad = 0 And Valor = 0 Then
                        'Esto es que hay un solo paso a cero para determinada lámpara
                        'El patrón no tiene más pasos
                        col_Paso = col_Paso + 2
                        dgvPautas(col_Paso, l).Value = ""
                        dgvPautas(col_Paso + 1, l).Value = ""

                    ElseIf Valor = 255 Or pasos_cantidad = 255 Then

                        Dim luzTotales As Decimal = 0
                        Dim oscTotales As Decimal = 0

                        Dim saltarSiguiente As Boolean = False
                        'El valor 255 significa que se puede saltar al siguiente paso
                        Do While saltarSiguiente = False
                            Console.WriteLine("Luz: " & pasos_cantidad)
                            Console.WriteLine("Osc: " & Valor)

                            luzTotales = luzTotales + pasos_cantidad
                            oscTotales = oscTotales + Valor
                            Console.WriteLine("fluz: " & luzTotales)
                            Console.WriteLine("fosc: " & oscTotales)
                            Dim AuxSigluz As Integer = Datos(i)
                            Dim AuxSigosc As Integer = Datos(i + 1)
                            Console.WriteLine("AuxSigluz: " & AuxSigluz)
                            Console.WriteLine("AuxSigosc: " & AuxSigosc)

                            ' Merging stops when the next pair's light value is nonzero and either
                            ' the current light is 0, or neither current value is 255, or the
                            ' current dark is not 0 (so 12.75 s light with 1 s dark ends its pair),
                            ' or when the pair count is used up. Datos(i) and Datos(i + 1) are read
                            ' ahead without being consumed.
                            If (AuxSigluz <> 0 And pasos_cantidad = 0) Or (AuxSigluz <> 0 And (pasos_cantidad < 255 And Valor < 255)) Or (AuxSigluz <> 0 And Valor <> 0) Or j >= aux_ciclos Then
                                saltarSiguiente = True
                            Else
                                pasos_cantidad = AuxSigluz
                                Valor = AuxSigosc
                                i = i + 2
                                ' j is advanced inside the For so each merged pair still counts
                                ' against the row's pair count. Example: (255,0),(25,20) merges
                                ' into 280 and 20 ticks, shown as 14.00 and 1.00.
                                j = j + 1
                            End If
                        Loop
                        col_Paso = col_Paso + 2
                        'Parámetros de luz
                        Dim auxOsc As Decimal
                        Dim auxLuz As Decimal
                        pasos_cantidad = Convert.ToInt32(luzTotales)
                        Valor = Convert.ToInt32(oscTotales)
                        auxLuz = pasos_cantidad * 0.05
                        auxOsc = Valor * 0.05
                        dgvPautas(col_Paso, l).Value = Format(auxLuz, "#0.00")
                        dgvPautas(col_Paso + 1, l).Value = Format(auxOsc, "#0.00")
                    Else
                        'Parámetros de luz
                        col_Paso = col_Paso + 2
                        Dim auxOsc As Decimal
                        Dim auxLuz As Decimal
                        auxLuz = pasos_cantidad * 0.05
                        auxOsc = Valor * 0.05
                        dgvPautas(col_Paso, l).Value = Format(auxLuz, "#0.00")
                        dgvPautas(col_Paso + 1, l).Value = Format(auxOsc, "#0.00")
                    End If

                    ' In the merged branch, pasos_cantidad and Valor already hold the summed
                    ' ticks, so the row total includes every merged pair.
                    Total = Total + pasos_cantidad + Valor
                Next

                'Actualiza el grid
                dgvPautas(0, l).Value = Format(Total * 0.05, "#0.00")
                ' The hidden column keeps the device line number so the Sort below can put rows in
                ' device order.
                dgvPautas("colNumDestello", l).Value = NumDestello
                col_Paso = col_Paso + 2
                ' Blanks the duration columns after the last decoded pair, up to column 31.
                For columna As Integer = col_Paso To 31
                    dgvPautas(columna, l).Value = ""
                    frmPrincipal.pbarEstadoComunicaciones.Increment(1)
                Next
            Next

            Me.Cursor = Cursors.Default

            frmPrincipal.pbarEstadoComunicaciones.Value = frmPrincipal.pbarEstadoComunicaciones.Maximum
            frmPrincipal.pbarEstadoComunicaciones.Visible = False

            columna_numDestello = dgvPautas.Columns("colNumDestello")
            ' The rows are reordered by the line number that was read, not by the order they
            ' arrived in.
            dgvPautas.Sort(columna_numDestello, System.ComponentModel.ListSortDirection.Ascending)
            MsgBox(mvarCadenasRecursos(262), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

        Catch ex As Exception
            frmPrincipal.pbarEstadoComunicaciones.Visible = False
            Me.Cursor = Cursors.Default
            DesconectarCom()
            MsgBox(Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub


    Private Sub btnEscribir_Click(sender As Object, e As EventArgs) Handles btnEscribir.Click
        EscribirPautasUsuario()
    End Sub

    Public Sub EscribirPautasUsuario()
        Try
            Dim cadena1 As String
            Dim cadena2 As String
            Dim Datos(0 To 256) As Integer
            Dim j As Integer
            Dim numLinea As Byte 'Numero de linea de iluminación
            Dim Pasos As Integer

            Dim pasos_ptro As Integer
            Dim patron As Byte
            Dim linea_ptro As Integer

            linea_ptro = 0
            pasos_ptro = 0
            patron = 0

            Me.Cursor = Cursors.WaitCursor
            'Mostrar barra de estado
            frmPrincipal.pbarEstadoComunicaciones.Visible = True
            '***************************************************************************************************
            'Creacion de patrones de destello ****************************************************************
            For j = 0 To 5
                'Carga los pasos de luz/oscuridad para crear los patrones de destello
                linea_ptro = Pasos
                ' Each row reserves two header slots, the line number and then the pair count.
                ' They are filled after the row's pairs have been counted.
                Pasos = Pasos + 1

                pasos_ptro = Pasos
                Pasos = Pasos + 1
                patron = 0

                For i = 1 To 30 Step 2
                    ' Column i is read as light and i + 1 as dark. A pair with either cell empty
                    ' is skipped. Column 32 holds the line number, so column 31 has no dark to
                    ' pair with.
                    cadena1 = dgvPautas.Item(i, j).Value.ToString
                    cadena2 = dgvPautas.Item(i + 1, j).Value.ToString

                    If cadena1.Length = 0 Or cadena2.Length = 0 Then
                        'no hay más pasos en este par
                    ElseIf CDbl(CDec(cadena1)) < 12.75 And CDbl(CDec(cadena2)) < 12.75 Then
                        patron = patron + 1
                        ' The value is seconds divided by 0.05. Assigning it to Integer rounds it,
                        ' so 0.33 s becomes 7 ticks (0.35 s). Values under 12.75 s stay under 255
                        ' ticks and fit in one pair.
                        Datos(Pasos) = CDbl(CDec(cadena1)) / 0.05 : Pasos = Pasos + 1
                        Datos(Pasos) = CDbl(CDec(cadena2)) / 0.05 : Pasos = Pasos + 1
                    Else
                        ' Longer durations are split into pairs of at most 255 ticks. Light is
                        ' split first, as (255,0) pairs, then (remaining light, dark) is written,
                        ' and any dark left over goes out as (0,255) or (0,rest). For example, 14
                        ' s light and 1 s dark give (255,0),(25,20).
                        cadena1 = CDbl(CDec(cadena1)) / 0.05
                        cadena2 = CDbl(CDec(cadena2)) / 0.05
                        Do While CDec(cadena1) > 0
                            patron = patron + 1
                            If CDec(cadena1) > 255 Then
                                Datos(Pasos) = 255 : Pasos = Pasos + 1
                                cadena1 = CDec(cadena1) - 255
                                Datos(Pasos) = 0 : Pasos = Pasos + 1
                            Else
                                Datos(Pasos) = CType(cadena1, Integer) : Pasos = Pasos + 1
                                cadena1 = "0"
                                If CDec(cadena2) > 255 Then
                                    Datos(Pasos) = 255 : Pasos = Pasos + 1
                                    cadena2 = CDec(cadena2) - 255
                                Else
                                    Datos(Pasos) = CType(cadena2, Integer) : cadena2 = "0" : Pasos = Pasos + 1
                                End If
                            End If
                        Loop
                        Do While CDec(cadena2) > 0
                            patron = patron + 1
                            If CDec(cadena2) > 255 Then
                                Datos(Pasos) = 0 : Pasos = Pasos + 1
                                Datos(Pasos) = 255 : Pasos = Pasos + 1
                                cadena2 = CDec(cadena2) - 255
                            Else
                                Datos(Pasos) = 0 : Pasos = Pasos + 1
                                Datos(Pasos) = CType(cadena2, Integer) : Pasos = Pasos + 1
                                cadena2 = "0"
                            End If
                        Loop
                    End If
                Next

                If patron > 0 Then
                    Datos(pasos_ptro) = patron
                    Datos(linea_ptro) = numLinea
                    numLinea = numLinea + 1 'Incrementar el indicativo de patrón
                Else
                    'No hay pasos, regresar el apuntador para que se sobrescriba
                    Pasos = Pasos - 2
                End If
            Next

            ' ******************************************************************
            ' Escritura del dispositivo
            ' linea Ritmo Pasos DatoPaso0 DatoPaso1 DatoPaso2 DatoPaso3 .....
            ' ******************************************************************

            Dim Data(0 To 7) As Byte
            Data(0) = Asc("M")
            Data(1) = Asc("F")
            Data(2) = 0
            Data(3) = 0
            ' Command 4 is the write command. Data(5) carries the address and Data(6) the byte to
            ' store.
            Data(4) = ESCRITURA_DESTELLOS_USUARIO
            Data(5) = 0
            Data(6) = 0
            Dim Resultado As TramaRecibida
            Dim erroresEnvio As Byte

            'Mostrar barra de estado
            frmPrincipal.pbarEstadoComunicaciones.Visible = True

            'Abrir puerto de comunicaciones
            If Not ConectarCom() Then
                Me.Cursor = Cursors.Default
                frmPrincipal.pbarEstadoComunicaciones.Visible = False
                Exit Sub
            End If
            'Escribir pautas en el dispositivo (comando 4)
            For i = 0 To 255

                frmPrincipal.lblEstadoComunicaciones.Text = mvarCadenasRecursos(6) & i
                'Actualizar progressbar
                frmPrincipal.pbarEstadoComunicaciones.Increment(1)
                ' The loop runs on the UI thread, and Refresh repaints the label and progress bar
                ' between frames.
                frmPrincipal.Refresh()

                Data(5) = i
                ' Every entry fits in a byte: chunks are at most 255, and both the line number and
                ' the pair count are Byte values. All 256 addresses are sent, so trailing unused
                ' slots go out as 0.
                Data(6) = Datos(i)
                Resultado = EnviarTrama_esperarRespuesta(Data, 1)
                If (Resultado.Resultado <> CORRECTO) Then
                    'Respuesta de error al escribir en el dispositivo
                    erroresEnvio = erroresEnvio + 1
                    frmPrincipal.lblEstadoComunicaciones.Text = mvarCadenasRecursos(263) & i
                End If
            Next

            'Cerrar puerto de comunicaciones
            DesconectarCom()

            frmPrincipal.pbarEstadoComunicaciones.Visible = False
            frmPrincipal.lblEstadoComunicaciones.Text = ""
            Console.WriteLine("Escribimos ritmos con " & erroresEnvio & " errores")

            If erroresEnvio > 0 Then
                MsgBox(erroresEnvio & mvarCadenasRecursos(264), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Else
                MsgBox(mvarCadenasRecursos(265), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The port is closed in this branch too, so an exception midway still gets the
            ' DesconectarCom call that the normal path makes.
            Me.Cursor = Cursors.Default
            frmPrincipal.pbarEstadoComunicaciones.Visible = False
            frmPrincipal.lblEstadoComunicaciones.Text = ""

            'Cerrar puerto de comunicaciones
            DesconectarCom()

            frmPrincipal.pbarEstadoComunicaciones.Visible = False
            MsgBox(Err.Description, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
        End Try

    End Sub

#End Region 'Funciones y Procedimientos

End Class 'frmPautas
