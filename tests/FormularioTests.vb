Imports System.IO
Imports BrilaLor.My.MyProject

''' <summary>The main window's own jobs: parameter files, manufacturer mode, form rules, help.</summary>
<Collection("Programa")>
Public Class FormularioTests

    Private ReadOnly f As BrilaLor.frmPrincipal = Forms.frmPrincipal

    ''' <summary>A parameter set that every control accepts, as a 256-line .mf file.</summary>
    Friend Shared Function Parametros() As Integer()
        ' Each pair sets one index and its value; every other index stays 0.
        Dim p(255) As Integer
        For Each par In {(4, 10), (8, 50), (11, 5), (13, 120), (14, 1), (15, 84), (16, 1), (17, 58),
                         (36, 2), (37, 9), (43, 2), (48, 45), (53, 3), (59, 1), (61, 30), (62, 4), (67, 5),
                         (225, 1), (226, 4), (227, 60), (228, 26), (229, 93), (254, 1), (255, 44)}
            p(par.Item1) = par.Item2
        Next
        ' Indices 231 to 246 hold the 16 characters of the identification, one character code
        ' each.
        For i = 0 To 15
            p(231 + i) = AscW("BALIZA PRUEBA 01"(i))
        Next
        Return p
    End Function

    <Fact>
    Public Sub AbrirCambiarYGuardarFicheroMF()
        ' A GUID-named folder keeps this test's files apart from earlier runs.
        Dim Carpeta = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "brilalor-mf-" & Guid.NewGuid().ToString("N"))).FullName
        Dim Origen = Path.Combine(Carpeta, "baliza.mf")
        File.WriteAllLines(Origen, Parametros().Select(Function(v) v.ToString()))
        Using d As New Dialogos() With {.Fichero = Origen}
            f.btnAbrir.PerformClick()
        End Using
        ' The scalings the comments give.
        Assert.Equal("13.00", f.txtVBoost.Text)
        Assert.Equal("2.00", f.txtMaxConsumoLed.Text)
        Assert.Equal("4.5", f.txtHorasPicoDia.Text)
        Assert.Equal(3D, f.nudNumeroDestellosaEjecutar.Value)
        Assert.Equal(120D, f.nudTiempoAbsorcion.Value)
        Assert.Equal(2, f.cmbTipoBaliza.SelectedIndex)
        Assert.Equal("BALIZA PRUEBA 01", f.txtIdentificacion.Text)
        Assert.Equal("300", f.txtNumeroID.Text)
        Assert.True(f.btnGuardar.Enabled)
        ' The beacon's own data, which a file does not load, as a read from the beacon leaves it.
        For Each Campo In {f.txtIdentificadorPautas, f.txtSemanaFabricacion, f.txtAnyoFabricacion, f.txtNumSerieFabricacion, f.txtVersionFirmware, f.txtHardwaredestellador}
            Campo.Text = "1"
        Next
        f.txtModelo.Text = "7"
        ' Back through the form into the file format.
        Dim Vuelta = BrilaLor.ModPrincipal.PasarFormularioAvectorDatos()
        ' 231 and 246 are the first and last characters of the identification, so the check covers
        ' both ends of the text.
        For Each i In {4, 8, 11, 13, 14, 15, 16, 17, 36, 37, 43, 48, 53, 225, 226, 227, 228, 229, 254, 255, 231, 246}
            Assert.Equal(Parametros()(i), CInt(Vuelta(i)))
        Next

        f.nudIntensidadLed.Value = 60
        ' Changing the LED intensity marks the flashes tab with "**" around its title.
        Assert.Equal("**" & BrilaLor.ModLenguaje.mvarCadenasRecursos(43) & "**", f.tabDestellos.Text)
        Using d As New Dialogos() With {.Fichero = Path.Combine(Carpeta, "nueva.mf")}
            f.btnGuardar.PerformClick()
            ' The save adds "_MF12" to the chosen name, so "nueva.mf" is written as
            ' "nueva_MF12.mf" and the message names that file.
            Assert.Contains(d.Mensajes, Function(m) m.Contains("nueva_MF12.mf"))
        End Using
        Assert.DoesNotContain(f.tabPrincipal.TabPages.Cast(Of TabPage), Function(t) t.Text.Contains("*"))
        Dim Guardado = File.ReadAllLines(Path.Combine(Carpeta, "nueva_MF12.mf"))
        Assert.Equal(256, Guardado.Length)
        Assert.Equal("60", Guardado(8))
        ' Index 48 holds 45, loaded from the file and saved back unchanged.
        Assert.Equal("45", Guardado(48))

        ' A later save that is cancelled writes nothing over that file.
        f.nudIntensidadLed.Value = 70
        ' With no Fichero the save dialog is cancelled, so the 70 must not reach the file, which
        ' still holds 60 at index 8.
        Using d As New Dialogos()
            f.btnGuardar.PerformClick()
        End Using
        Assert.Equal("60", File.ReadAllLines(Path.Combine(Carpeta, "nueva_MF12.mf"))(8))
    End Sub

    <Fact>
    Public Sub ModoFabricanteConCodigo666YSinEl()
        ' OnDoubleClick is invoked through reflection because the logo exposes no public way to
        ' raise it; each double click opens the code input box that Dialogos fills with Texto.
        Dim DobleClic = GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using d As New Dialogos() With {.Texto = "666"}
            DobleClic.Invoke(f.imgLogo, {EventArgs.Empty})
            Assert.Same(f.tabPrincipal, f.tabVisualizacion.Parent)
            Assert.EndsWith(BrilaLor.ModLenguaje.mvarCadenasRecursos(240), f.Text)
            ' A second double click with 666 leaves manufacturer mode again, removing the tab.
            DobleClic.Invoke(f.imgLogo, {EventArgs.Empty})
            Assert.Null(f.tabVisualizacion.Parent)
            ' A wrong code must neither show the tab nor mark the title, nor change the program
            ' version.
            d.Texto = "123"
            DobleClic.Invoke(f.imgLogo, {EventArgs.Empty})
            Assert.Null(f.tabVisualizacion.Parent)
            Assert.DoesNotContain("***", f.Text)
            Assert.Equal(BrilaLor.ModPrincipal.VERSION_CLIENTE, BrilaLor.ModPrincipal.mvarVersionPrograma)
        End Using
    End Sub

    <Fact>
    Public Sub ReglasDelFormulario()
        f.chkSincronismoGPS.Checked = True
        Assert.True(f.nudMaxGPSOn.Enabled)
        f.chkSincronismoGPS.Checked = False
        Assert.False(f.nudMaxGPSOn.Enabled)
        Assert.False(f.nudMinSatelites.Enabled)

        ' GSM and shipwreck exclude each other: checking either one clears the other.
        f.chkGsmPresente.Checked = True
        f.chkNaufragio.Checked = True
        Assert.False(f.chkGsmPresente.Checked)
        f.chkGsmPresente.Checked = True
        Assert.False(f.chkNaufragio.Checked)

        ' Option 1 disables message 21; options 2 and 4 both enable it again, together with the
        ' message-6 type.
        For Each Funcion In {2, 4}
            f.cmbFuncionalidad2Puerto.SelectedIndex = 1
            Assert.False(f.chkEnableMensaje21.Enabled)
            f.cmbFuncionalidad2Puerto.SelectedIndex = Funcion
            Assert.True(f.chkEnableMensaje21.Enabled)
            Assert.True(f.cmbTipoMensaje6.Enabled)
        Next
        Assert.StartsWith("**", f.tabComunicaciones.Text)

        ' OnLeave is invoked through reflection to run the box's check when the box loses focus.
        Dim Salir = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using d As New Dialogos()
            f.txtHorasPicoDia.Text = "9.5"
            Salir.Invoke(f.txtHorasPicoDia, {EventArgs.Empty})
            ' 9.5 is above the limit of 8, so it is replaced by 8 and one message is shown; 7.5 is
            ' kept without a message.
            Assert.Equal("8", f.txtHorasPicoDia.Text)
            f.txtHorasPicoDia.Text = "7.5"
            Salir.Invoke(f.txtHorasPicoDia, {EventArgs.Empty})
            Assert.Equal("7.5", f.txtHorasPicoDia.Text)
            Assert.Single(d.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub AyudaAbreElManualDelModeloEnSuIdioma()
        Dim Registro = Path.GetTempFileName()
        ' The variable names the file where the xdg-open call is logged, which the test then
        ' reads.
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Registro)
        f.txtModelo.Text = "6"
        f.ComboIdioma.SelectedItem = "spanish"
        f.btnAyuda.PerformClick()
        Assert.True(Dialogos.Esperar(Function() File.ReadAllText(Registro) <> ""))
        ' Model "6" in Spanish becomes the two-digit name MF06 with the suffix _ESP, in the help
        ' folder beside the program.
        Assert.Equal("xdg-open: " & Path.Combine(BrilaLor.My.MyProject.Application.Info.DirectoryPath, "help", "MF06_ESP.pdf"), File.ReadAllText(Registro).Trim())
    End Sub
End Class
