Imports BrilaLor.My.MyProject

''' <summary>
''' Tests of the "Programa" collection run one at a time under xUnit, which these need since they
''' all change the same default forms, settings and loaded language.
''' </summary>
<Collection("Programa")>
Public Class ArranqueTests

    <Fact>
    Public Sub CargarIdiomaRotulaLaVentanaPrincipal()
        ' Loading a language relabels the forms already held by My.Forms, so frmPrincipal,
        ' frmPautas and frmConsola change without being reopened; an unknown name such as klingon
        ' gives False.
        Assert.True(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish"))
        Assert.Equal("Leer baliza", Forms.frmPrincipal.btnLeer.Text)
        Assert.Equal("Nuevo", Forms.frmPautas.btnNuevo.Text)
        Assert.True(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("english"))
        Assert.Equal("Read beacon", Forms.frmPrincipal.btnLeer.Text)
        Assert.Equal("Clear", Forms.frmConsola.btnBorrar.Text)
        Assert.Equal("Night dimming", Forms.frmPrincipal.cmbFuncionalidad.Items(1))
        Assert.False(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("klingon"))

        ' Each text goes to its own number, whatever order the file gives them in.
        Dim Carpeta = IO.Path.Combine(Application.Info.DirectoryPath, "lang")
        ' Reversing keeps every line but puts them in the opposite order, so the Spanish labels
        ' below come out right only if each text is matched by its number.
        Dim Lineas = IO.File.ReadAllLines(IO.Path.Combine(Carpeta, "spanish.lng")).Reverse()
        IO.File.WriteAllText(IO.Path.Combine(Carpeta, "desordenado.lng"), String.Join(vbCrLf, Lineas))
        Try
            Assert.True(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("desordenado"))
            Assert.Equal("Leer baliza", Forms.frmPrincipal.btnLeer.Text)
            Assert.Equal("Atenuación nocturna", Forms.frmPrincipal.cmbFuncionalidad.Items(1))
        Finally
            ' Deleting the extra file and reloading Spanish even on failure leaves the lang folder
            ' and the labels as later tests expect them.
            IO.File.Delete(IO.Path.Combine(Carpeta, "desordenado.lng"))
            BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
        End Try
    End Sub

    <Fact>
    Public Sub ElegirIdiomaTrasLeerRotulaGuardaYDejaEscribir()
        Dim f = Forms.frmPrincipal
        Dim b = Programa.Dispositivo
        ' Puts the device back to the state of its data file, so values written by earlier tests
        ' do not change what the read gives.
        b.Cargar(Programa.DatosBaliza)
        f.cmbListaPuertos.SelectedItem = Programa.Puerto
        Dim Listas = {f.cmbFuncionalidad, f.cmbLVD, f.cmbTipoRegulacion, f.cmbOrigenDestelloLVD, f.cmbFuncionalidad2Puerto,
                      f.cmbTipoBaliza, f.cmbTipoExterna1, f.cmbReposoExterna1, f.cmbTipoExterna2, f.cmbReposoExterna2}
        Using d As New Dialogos()
            Try
                Programa.Pulsar(f.btnLeer)
                f.ComboIdioma.SelectedItem = "english"
                Assert.Equal("Read beacon", f.btnLeer.Text)
                ' Reload reads the settings back from storage, so this checks that choosing a
                ' language saved it, not only that it was set in memory.
                BrilaLor.My.MySettings.Default.Reload()
                Assert.Equal("english", BrilaLor.My.MySettings.Default.Idioma)
                Assert.All(Listas, Sub(c) Assert.Equal(0, c.SelectedIndex))

                ' These parameters are set to 9 on the device after the read, so the zeros
                ' expected after the write can only come from the write.
                For Each i In {53, 72, 73, 76, 77}
                    b.Parametros(i) = 9
                Next
                Programa.Pulsar(f.btnEscribir)
                Assert.Equal({0, 0, 0, 0, 0}, {53, 72, 73, 76, 77}.Select(Function(i) CInt(b.Parametros(i))))
                Assert.Empty(d.Mensajes)
            Finally
                f.ComboIdioma.SelectedItem = "spanish"
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ModoFabricanteSoloConVersion666Guardada()
        BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
        Dim f = Forms.frmPrincipal
        Using d As New Dialogos()
            BrilaLor.My.MySettings.Default.Version = 999
            ' Detaching the tab first makes its Parent after the call show whether
            ' LeerConfiguracionInicio added it; with version 999 it must stay detached.
            f.tabVisualizacion.Parent = Nothing
            BrilaLor.ModPrincipal.LeerConfiguracionInicio()
            Assert.Null(f.tabVisualizacion.Parent)
            Assert.DoesNotContain("***", f.Text)

            BrilaLor.My.MySettings.Default.Version = 666
            BrilaLor.ModPrincipal.LeerConfiguracionInicio()
            Assert.Same(f.tabPrincipal, f.tabVisualizacion.Parent)
            Assert.Contains("*** Versión fabricante ***", f.Text)
            Assert.Equal(666, BrilaLor.ModPrincipal.mvarVersionPrograma)
            Assert.Contains("No se ha encontrado el puerto guardado. Seleccione un puerto.", d.Mensajes)
        End Using
        ' Reload replaces the Version set in memory above with the stored value.
        BrilaLor.My.MySettings.Default.Reload()
        ' Back to client mode for the other tests.
        BrilaLor.ModPrincipal.mvarVersionPrograma = BrilaLor.ModPrincipal.VERSION_CLIENTE
        f.tabVisualizacion.Parent = Nothing
        BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
    End Sub
End Class
