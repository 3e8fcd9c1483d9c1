Imports BrilaLor.My.MyProject

<Collection("Programa")>
Public Class ArranqueTests

    <Fact>
    Public Sub CargarIdiomaRotulaLaVentanaPrincipal()
        Assert.True(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish"))
        Assert.Equal("Leer baliza", Forms.frmPrincipal.btnLeer.Text)
        Assert.Equal("Nuevo", Forms.frmPautas.btnNuevo.Text)
        Assert.True(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("english"))
        Assert.Equal("Read beacon", Forms.frmPrincipal.btnLeer.Text)
        Assert.Equal("Clear", Forms.frmConsola.brnBorrar.Text)
        Assert.Equal("Night dimming", Forms.frmPrincipal.cmbFuncionalidad.Items(1))
        Assert.False(BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("klingon"))
        BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
    End Sub

    <Fact>
    Public Sub ModoFabricanteSoloConVersion666Guardada()
        BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
        Dim f = Forms.frmPrincipal
        Using d As New Dialogos()
            BrilaLor.My.MySettings.Default.Version = 999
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
        BrilaLor.My.MySettings.Default.Reload()
        ' Back to client mode for the other tests.
        BrilaLor.ModPrincipal.mvarVersionPrograma = BrilaLor.ModPrincipal.VERSION_CLIENTE
        f.tabVisualizacion.Parent = Nothing
        BrilaLor.ModLenguaje.Carga_Fichero_De_Lenguaje("spanish")
    End Sub
End Class
