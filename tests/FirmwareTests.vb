Imports System.IO
Imports BrilaLor.My.MyProject

''' <summary>The firmware upload (btnFirmware -> GrabaMicro) against the beacon stand-in.</summary>
<Collection("Programa")>
Public Class FirmwareTests

    Private ReadOnly f As BrilaLor.frmPrincipal = Forms.frmPrincipal
    Private ReadOnly b As Baliza.Baliza = Programa.Dispositivo
    ''' <summary>
    ''' The folder is created once per test instance; every upload in a test overwrites the same
    ''' firmware.bin.
    ''' </summary>
    Private ReadOnly Fichero As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "brilalor-fw")).FullName, "firmware.bin")

    ''' <summary>
    ''' Writes the bytes, selects the port and clears the device's firmware so that an earlier
    ''' upload cannot satisfy the checks. The open dialog gets Fichero, and the messages seen during
    ''' the upload are returned; the list is still readable after the Using ends.
    ''' </summary>
    Private Function Subir(ByVal Contenido() As Byte) As List(Of String)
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
        ' 32768 bytes in a pattern that shifts every 256 bytes, so a block sent twice or out of
        ' place changes the received content.
        Dim Contenido = Enumerable.Range(0, 32768).Select(Function(i) CByte((i * 7 + i \ 256) Mod 256)).ToArray()
        b.Bloqueado = False
        Assert.Empty(Subir(Contenido))
        Assert.Equal(Contenido, b.Firmware)
        Assert.True(b.FirmwareCorrecto)
        Assert.Equal(BrilaLor.ModLenguaje.mvarCadenasRecursos(239), f.lblEstadoComunicaciones.Text)
        Assert.True(f.btnLeer.Enabled)
    End Sub

    <Fact>
    Public Sub RepiteOEmpiezaDeNuevoLosBloquesQueLaBalizaPide()
        Dim Contenido = Enumerable.Range(0, 32768).Select(Function(i) CByte((i * 5 + i \ 128) Mod 256)).ToArray()
        b.Bloqueado = False
        ' Block 2 from the start again, block 5 again, then the last (empty) block again, and from
        ' the start again after it.
        b.Rechazos.AddRange({(2, 21), (5, 18), (257, 18), (257, 21)})
        Assert.Empty(Subir(Contenido))
        Assert.Empty(b.Rechazos)
        Assert.Equal(Contenido, b.Firmware)
        Assert.True(b.FirmwareCorrecto)
        Assert.Equal(BrilaLor.ModLenguaje.mvarCadenasRecursos(239), f.lblEstadoComunicaciones.Text)
    End Sub

    <Fact>
    Public Sub UnaGrabacionFallidaDejaPuertoYFicheroLibres()
        ' The exclusive FileStream opens only if the program has released firmware.bin; together
        ' with a closed port and an enabled btnLeer, this is what "free" means after a failure.
        Dim Libres = Sub()
                         Assert.False(f.comActivo.IsOpen)
                         Assert.True(f.btnLeer.Enabled)
                         Using New FileStream(Fichero, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                         End Using
                     End Sub
        b.Bloqueado = False
        ' A device that greets with something other than the bootloader's "MF".
        b.Saludo = "OK>" & vbCr
        Try
            Subir(New Byte(32767) {})
        Finally
            ' The bootloader greeting is restored in Finally, so a failed assertion cannot leave
            ' the wrong greeting for the later uploads.
            b.Saludo = "MF>" & vbCr
        End Try
        Libres()
        ' A block the device asks for again three times.
        b.Rechazos.AddRange({(2, 18), (2, 18), (2, 18)})
        Subir(New Byte(32767) {})
        ' Three requests to repeat block 2 end the upload with failure status 237 instead of
        ' retrying forever.
        Assert.Equal(BrilaLor.ModLenguaje.mvarCadenasRecursos(237), f.lblEstadoComunicaciones.Text)
        Libres()
        ' A file shorter than the 32 KiB that an upload sends.
        Assert.Single(Subir(New Byte(999) {}))
        Libres()
        Assert.Null(b.Firmware)
    End Sub

    <Fact>
    Public Sub CabeceraRechazadaNoSubeNada()
        b.Bloqueado = True
        Try
            Subir(New Byte(32767) {})
            Assert.Null(b.Firmware)
            Assert.True(f.btnLeer.Enabled)
        Finally
            ' The device is unlocked again even if an assertion fails, so the other tests in the
            ' collection can reach it.
            b.Bloqueado = False
        End Try
    End Sub

    <Fact>
    Public Sub DialogoCanceladoNoSubeElUltimoFicheroElegido()
        Dim Fichero = Path.Combine(Path.GetTempPath(), "brilalor-cancelado.mf")
        ' An open through btnAbrir leaves ofdAbrir holding this file name.
        File.WriteAllLines(Fichero, FormularioTests.Parametros().Select(Function(v) v.ToString()))
        Using d As New Dialogos() With {.Fichero = Fichero}
            f.btnAbrir.PerformClick()
        End Using
        Assert.Equal(Fichero, f.ofdAbrir.FileName)
        b.Bloqueado = False
        b.Firmware = Nothing
        ' With Fichero left as Nothing the firmware dialog is cancelled, and the name ofdAbrir
        ' remembers must not be uploaded in its place.
        Using d As New Dialogos()
            Programa.Pulsar(f.btnFirmware)
        End Using
        Assert.Null(b.Firmware)
        Assert.False(f.comActivo.IsOpen)
    End Sub
End Class
