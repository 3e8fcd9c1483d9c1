Imports System.Threading

''' <summary>
''' Answers the program's message boxes the way a user would: while a test runs, each box that
''' opens is read and its button pressed. Mensajes keeps the texts shown, in order.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.OK
    Private ReadOnly Vigilante As Thread
    Private Activo As Boolean = True

    Public Sub New()
        Vigilante = New Thread(AddressOf Vigilar) With {.IsBackground = True}
        Vigilante.Start()
    End Sub

    Private Sub Vigilar()
        Do While Activo
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                    f.Invoke(Sub() Pulsar(f))
                End If
            Next
            Thread.Sleep(50)
        Loop
    End Sub

    Private Sub Pulsar(ByVal f As Form)
        If Not f.Visible Then Exit Sub
        Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
        Dim Boton = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = Respuesta.ToString())
        If Boton Is Nothing Then f.DialogResult = Respuesta Else Boton.PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Activo = False
        Vigilante.Join()
    End Sub
End Class
