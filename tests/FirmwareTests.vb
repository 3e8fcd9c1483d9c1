Imports System.IO
Imports BrilaLor.My.MyProject

''' <summary>The firmware upload (btnFirmware -> GrabaMicro) against the beacon stand-in.</summary>
<Collection("Programa")>
Public Class FirmwareTests

    Private ReadOnly f As BrilaLor.frmPrincipal = Forms.frmPrincipal
    Private ReadOnly b As Baliza.Baliza = Programa.Dispositivo

    Private Function Subir(ByVal Contenido() As Byte) As List(Of String)
        Dim Fichero = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "brilalor-fw")).FullName, "firmware.bin")
        File.WriteAllBytes(Fichero, Contenido)
        f.cmbListaPuertos.SelectedItem = Programa.Puerto
        b.Firmware = Nothing
        Using d As New Dialogos() With {.Fichero = Fichero}
            Programa.Pulsar(f.btnFirmware)
            Return d.Mensajes
        End Using
    End Function

    <Fact>
    Public Sub SubeElFicheroEnteroPorBloques()
        Dim Contenido = Enumerable.Range(0, 32768).Select(Function(i) CByte((i * 7 + i \ 256) Mod 256)).ToArray()
        b.Bloqueado = False
        Assert.Empty(Subir(Contenido))
        Assert.Equal(Contenido, b.Firmware)
        Assert.True(b.FirmwareCorrecto)
        Assert.Equal(BrilaLor.ModLenguaje.mvarCadenasRecursos(239), f.lblEstadoComunicaciones.Text)
        Assert.True(f.btnLeer.Enabled)
    End Sub

    <Fact>
    Public Sub CabeceraRechazadaNoSubeNada()
        b.Bloqueado = True
        Try
            Subir(New Byte(32767) {})
            Assert.Null(b.Firmware)
            Assert.True(f.btnLeer.Enabled)
        Finally
            b.Bloqueado = False
        End Try
    End Sub

    <Fact>
    Public Sub DialogoCanceladoNoSubeElUltimoFicheroElegido()
        Dim Fichero = Path.Combine(Path.GetTempPath(), "brilalor-cancelado.mf")
        File.WriteAllLines(Fichero, FormularioTests.Parametros().Select(Function(v) v.ToString()))
        Using d As New Dialogos() With {.Fichero = Fichero}
            f.btnAbrir.PerformClick()
        End Using
        Assert.Equal(Fichero, f.ofdAbrir.FileName)
        b.Bloqueado = False
        b.Firmware = Nothing
        Using d As New Dialogos()
            Programa.Pulsar(f.btnFirmware)
        End Using
        Assert.Null(b.Firmware)
        Assert.False(f.comActivo.IsOpen)
    End Sub
End Class
