Imports BrilaLor.My.MyProject

''' <summary>
''' The program as a user starts it, through the launcher's bridge: frmPrincipal shown once (its
''' Load runs), in Spanish, for every test of the collection.
''' </summary>
Public Class Programa
    Public Sub New()
        Lanzador.Lanzador.Iniciar()
        BrilaLor.My.MySettings.Default.Idioma = "spanish"
        Using d As New Dialogos()
            Forms.frmPrincipal.Show()
            Dialogos.Esperar(Function() Forms.frmPrincipal.Visible)
        End Using
    End Sub
End Class

<CollectionDefinition("Programa")>
Public Class ColeccionPrograma
    Implements ICollectionFixture(Of Programa)
End Class
