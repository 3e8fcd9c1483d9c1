Imports System.IO
Imports BrilaLor.My.MyProject

''' <summary>The flash-pattern editor (frmPautas) with user.bin and the beacon stand-in.</summary>
<Collection("Programa")>
Public Class PautasTests
    Implements IDisposable

    Private ReadOnly b As Baliza.Baliza = Programa.Dispositivo
    Private ReadOnly Fichero As String = Path.Combine(Application.Info.DirectoryPath, "user.bin")
    ''' <summary>
    ''' Set only by Abrir; Dispose closes it, so each test must call Abrir first.
    ''' </summary>
    Private p As BrilaLor.frmPautas

    ''' <summary>Opens the editor on a user.bin holding these rows (light, dark, ... in seconds).</summary>
    Private Sub Abrir(ParamArray Filas()() As Decimal)
        Dim Lineas As New List(Of String)
        ' user.bin is 6 rows of 32 values, 192 lines in all; missing rows and columns are written
        ' as "0".
        For Fila = 0 To 5
            For Columna = 0 To 31
                Lineas.Add(If(Fila < Filas.Length AndAlso Columna < Filas(Fila).Length, Filas(Fila)(Columna).ToString(), "0"))
            Next
        Next
        File.WriteAllLines(Fichero, Lineas)
        p = Forms.frmPautas
        p.Show()
    End Sub

    Private Function Celdas(ByVal Fila As Integer, ByVal Hasta As Integer) As String()
        ' Column 0 of the grid holds the row's total, so cell values start at column 1.
        Return Enumerable.Range(0, Hasta + 1).Select(Function(c) CStr(p.dgvPautas(c, Fila).Value)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        p.Close()
    End Sub

    <Fact>
    Public Sub AbreUserBinConSusTotalesYGuardaLaRejilla()
        Abrir({0.5D, 1.5D, 0.25D, 2D}, {}, {12D, 600D})
        ' The total 4.25 is 0.5 + 1.5 + 0.25 + 2; the empty cell that follows ends the row.
        Assert.Equal({"4.25", "0.50", "1.50", "0.25", "2.00", ""}, Celdas(0, 5))
        ' An all-zero row still shows a total of 0.00.
        Assert.Equal({"0.00", ""}, Celdas(1, 1))
        ' Values above 510 load as blanks.
        Assert.Equal({"12.00", "12.00", ""}, Celdas(2, 2))

        p.dgvPautas(3, 1).Value = "3.00"
        Using d As New Dialogos()
            p.btnGuardar.PerformClick()
            Assert.Equal({BrilaLor.ModLenguaje.mvarCadenasRecursos(260)}, d.Mensajes)
        End Using
        Dim Guardado = File.ReadAllLines(Fichero)
        Assert.Equal(192, Guardado.Length)
        Assert.Equal({"0.50", "1.50", "0.25", "2.00", ""}, Guardado.Take(5))
        Assert.Equal("3.00", Guardado(32 + 2))

        ' Nuevo clears the grid; Abrir must load the saved 3.00 back from user.bin.
        p.btnNuevo.PerformClick()
        Assert.Equal("", CStr(p.dgvPautas(1, 0).Value))
        p.btnAbrir.PerformClick()
        Assert.Equal("3.00", CStr(p.dgvPautas(3, 1).Value))
    End Sub

    <Fact>
    Public Sub EditarUnaCeldaFiltraLasTeclasYSumaLaFila()
        Abrir({1D, 1D})
        p.dgvPautas.CurrentCell = p.dgvPautas(3, 0)
        p.dgvPautas.BeginEdit(True)
        Dim Editor = DirectCast(p.dgvPautas.EditingControl, TextBox)
        Editor.Text = ""
        Dim Teclear = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Each key goes through the editor's KeyPress handler; a handler that sets KeyChar to
        ' ChrW(0) rejects the key. So "a" is dropped and "," becomes the current decimal
        ' separator.
        For Each Tecla In "2a,5"
            Dim Pulsacion As New KeyPressEventArgs(Tecla)
            Teclear.Invoke(Editor, {Pulsacion})
            If Pulsacion.KeyChar <> ChrW(0) Then Editor.AppendText(Pulsacion.KeyChar)
        Next
        Assert.Equal("2" & Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencyDecimalSeparator & "5", Editor.Text)
        p.dgvPautas.EndEdit()
        ' Row 0 holds 1 + 1 + 2.5, which the total shows as 4.50.
        Assert.Equal("4.50", CStr(p.dgvPautas(0, 0).Value))
    End Sub

    <Fact>
    Public Sub EscribirYLeerLaMemoriaDePautas()
        Forms.frmPrincipal.cmbListaPuertos.SelectedItem = Programa.Puerto
        Abrir({14D, 1D}, {}, {0.5D, 1.5D})
        Using d As New Dialogos()
            p.btnEscribir.PerformClick()
            Assert.Equal({BrilaLor.ModLenguaje.mvarCadenasRecursos(265)}, d.Mensajes)
        End Using
        ' Row by row: line number, pair count, pairs in 0.05 s ticks; 14 s is 280 ticks.
        Assert.Equal(New Byte() {0, 2, 255, 0, 25, 20, 1, 1, 10, 30, 0}, b.Pautas.Take(11).ToArray())

        ' Line 1 first in memory, line 0 after it; six zero bytes end the read.
        Array.Clear(b.Pautas, 0, 256)
        Array.Copy(New Byte() {1, 1, 10, 30, 0, 2, 255, 0, 25, 20}, b.Pautas, 10)
        ' Byte 100 lies past the six zero bytes, so it stays unread if the read stops where it
        ' should.
        b.Pautas(100) = 9
        p.btnNuevo.PerformClick()
        Dim Antes = b.TramasRespondidas
        Using d As New Dialogos()
            p.btnLeer.PerformClick()
            Assert.Equal({BrilaLor.ModLenguaje.mvarCadenasRecursos(262)}, d.Mensajes)
        End Using
        ' The read must take 16 or 17 frames; going on to byte 100 would take more.
        Assert.InRange(b.TramasRespondidas - Antes, 16, 17)
        Dim Filas = Enumerable.Range(0, 6).Select(Function(f) Celdas(f, 2)).ToList()
        Dim Larga = Filas.FindIndex(Function(c) c(1) = "14.00")
        ' The split pair is read back as one 14 s light, 255 + 0 + 25 ticks, so that row totals
        ' 15.00.
        Assert.Equal({"15.00", "14.00", "1.00"}, Filas(Larga))
        Assert.Equal({"2.00", "0.50", "1.50"}, Filas(5))
        Assert.True(Larga < 5)
        ' The main window's status label still shows what comes next.
        Programa.Pulsar(Forms.frmPrincipal.btnForzarApagado)
        Assert.True(Forms.frmPrincipal.lblEstadoComunicaciones.Visible)
        Assert.Equal(BrilaLor.ModLenguaje.mvarCadenasRecursos(206), Forms.frmPrincipal.lblEstadoComunicaciones.Text)
    End Sub
End Class
