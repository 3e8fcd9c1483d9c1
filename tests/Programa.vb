Imports BrilaLor.My.MyProject

''' <summary>
''' The program as a user starts it, through the launcher's bridge, with the beacon stand-in on
''' Puerto: frmPrincipal shown once (its Load runs), in Spanish, with that port chosen, for every
''' test of the collection.
''' </summary>
Public Class Programa
    Implements IDisposable

    Public Const Puerto As String = "/dev/ttyUSB9"
    Public Shared Dispositivo As Baliza.Baliza

    Public Sub New()
        Lanzador.Lanzador.Iniciar()
        Dispositivo = New Baliza.Baliza(Puerto, DatosBaliza) With {.Eco = False}
        Dispositivo.Iniciar()
        BrilaLor.My.MySettings.Default.Idioma = "spanish"
        Using d As New Dialogos()
            Forms.frmPrincipal.Show()
            Dialogos.Esperar(Function() Forms.frmPrincipal.Visible)
        End Using
        Forms.frmPrincipal.cmbListaPuertos.SelectedItem = Puerto
    End Sub

    Public Shared ReadOnly Property DatosBaliza As String
        Get
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "baliza.txt")
        End Get
    End Property

    ''' <summary>
    ''' The window is disposed, as closing it disposes it at the program's end. Left to Mono's
    ''' finalizers at exit, its status bar's progress bar host disposes the bar after the bar's
    ''' own buffer is finalized, which throws, and the run ends with exit code 1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Forms.frmPrincipal.Dispose()
        Dispositivo.Detener()
    End Sub

    ''' <summary>A click on the control, wherever it sits (a hidden tab page too).</summary>
    Public Shared Sub Pulsar(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub
End Class

<CollectionDefinition("Programa")>
Public Class ColeccionPrograma
    Implements ICollectionFixture(Of Programa)
End Class
