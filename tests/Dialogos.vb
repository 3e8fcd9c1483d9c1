Imports System.Threading

''' <summary>
''' Answers the dialogs the program opens the way a user would, while a test runs: a message box is
''' read (Mensajes keeps its texts in order) and its Respuesta button pressed; an input box gets
''' Texto and OK; a file dialog gets Fichero typed as its file name and Save or Open, or Cancel when
''' Fichero is Nothing.
''' </summary>
Public Class Dialogos
    Implements IDisposable

    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As String = "OK"
    Public Texto As String = ""
    Public Fichero As String
    Private ReadOnly Atendidos As New HashSet(Of Form)
    Private ReadOnly Vigilante As Thread
    Private Activo As Boolean = True

    Public Sub New()
        Vigilante = New Thread(AddressOf Vigilar) With {.IsBackground = True}
        Vigilante.Start()
    End Sub

    Private Sub Vigilar()
        Do While Activo
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                ' A dialog may be shown again (the same OpenFileDialog), so one closed is forgotten.
                If Not f.Visible Then
                    Atendidos.Remove(f)
                ElseIf f.Modal AndAlso Atendidos.Add(f) Then
                    f.BeginInvoke(Sub() Atender(f))
                End If
            Next
            Thread.Sleep(50)
        Loop
    End Sub

    Private Sub Atender(ByVal f As Form)
        Select Case f.GetType().Name
            Case "MessageBoxForm"
                SyncLock Mensajes
                    Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                End SyncLock
                Pulsar(f, Respuesta)
            Case "DialogForm"
                If Fichero Is Nothing Then
                    Pulsar(f, "Cancel")
                Else
                    f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Fichero
                    Pulsar(f, "Save", "Open")
                End If
            Case "Form"
                f.Controls.OfType(Of TextBox).First().Text = Texto
                Pulsar(f, "OK")
        End Select
    End Sub

    Private Shared Sub Pulsar(ByVal f As Form, ByVal ParamArray Botones() As String)
        f.Controls.OfType(Of Button).First(Function(b) Botones.Contains(b.Text.Replace("&", ""))).PerformClick()
    End Sub

    ''' <summary>Waits, handling the program's events, until the condition holds or time runs out.</summary>
    Public Shared Function Esperar(ByVal Condicion As Func(Of Boolean), Optional ByVal Segundos As Integer = 10) As Boolean
        Dim Limite = Now.AddSeconds(Segundos)
        Do Until Condicion() OrElse Now > Limite
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return Condicion()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Activo = False
        Vigilante.Join()
    End Sub
End Class
