Imports BrilaLor
Imports BrilaLor.My.MyProject

''' <summary>The DAQ meters (frmDAC, frmAnalogicInput) on the PCI-1202H card's stand-in driver.</summary>
<Collection("Programa")>
Public Class DacTests

    ''' <summary>
    ''' Show raises the card's initialisation message box inside this Using, so Dialogos answers it
    ''' and keeps its text in Mensajes.
    ''' </summary>
    <Fact>
    Public Sub MedidorDacMuestraLaTarjeta()
        Using d As New Dialogos()
            Forms.frmDAC.Show()
            Assert.Equal({"DAC Inicializada"}, d.Mensajes)
        End Using
        ' &H1202 is an Integer, so & writes it in decimal, as "4610", next to the card's name.
        Assert.Equal("Info: PCI-1202H " & &H1202 & vbCrLf & "ID:0", Forms.frmDAC.lblCardInfo.Text)
        Assert.Equal("Unidac PCI-1202H v.200", Forms.frmDAC.Text)
        Forms.frmDAC.Close()
    End Sub

    <Fact>
    Public Sub EntradasAnalogicasLeenCuatroCanales()
        Dim m = Forms.frmAnalogicInput
        m.Show()
        m.btnStart.PerformClick()
        Assert.Equal("Stop", m.btnStart.Text)
        ' Esperar pumps messages so that the measuring timer can tick and update the status label
        ' before the text is compared.
        Assert.True(Dialogos.Esperar(Function() m.lblEstado.Text = "Estado: conversión OK"))
        ' Battery and Vin are read through a divider by 3.
        Assert.Equal({"12.60", "13.50", "05.00", "02.50"}, {m.txtBateria.Text, m.txtVin.Text, m.txtVcc.Text, m.txtVref.Text})
        m.btnStart.PerformClick()
        Assert.False(m.tmrMedida.Enabled)
        Assert.Equal("Estado: En espera", m.lblEstado.Text)

        ' A card whose channel 4 does not answer.
        Dim Tabla = UniDAQ.VoltiosCanal
        ' A three-value table leaves channel 4 with no voltage to return; battery still reads 1 V
        ' through the divider by 3 as "03.00".
        UniDAQ.VoltiosCanal = {1, 1, 1}
        Try
            m.btnStart.PerformClick()
            Assert.True(Dialogos.Esperar(Function() m.lblEstado.Text = "Estado: error de lectura en canal 4"))
            Assert.Equal("03.00", m.txtBateria.Text)
            m.btnStart.PerformClick()

            ' Hundredths that round up carry into the integer part.
            UniDAQ.VoltiosCanal = {1, 1, 3.996F, 0, 2.5F}
            m.btnStart.PerformClick()
            Assert.True(Dialogos.Esperar(Function() m.lblEstado.Text = "Estado: conversión OK"))
            Assert.Equal("04.00", m.txtVcc.Text)
        Finally
            UniDAQ.VoltiosCanal = Tabla
            ' This click stops the conversion started before the last check, so that the form is
            ' closed with its timer off.
            m.btnStart.PerformClick()
            m.Close()
        End Try
    End Sub
End Class
