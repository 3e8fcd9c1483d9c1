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
    Private ReadOnly Atendidos As New Dictionary(Of Form, Date)
    Private ReadOnly Vigilante As New System.Windows.Forms.Timer With {.Interval = 50}

    ''' <summary>Answers the dialogs that open on this thread, while its messages are handled.</summary>
    Public Sub New()
        AddHandler Vigilante.Tick, AddressOf Vigilar
        Vigilante.Start()
    End Sub

    Private Sub Vigilar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' A message box is read once. A file or input dialog is answered a second after it
            ' opens, and again while it stays open: Mono's file dialog can hang when it is closed
            ' while it still fills its list.
            If Not f.Visible Then
                Atendidos.Remove(f)
            ElseIf f.Modal AndAlso Not Atendidos.ContainsKey(f) Then
                Atendidos(f) = Now
                If f.GetType().Name = "MessageBoxForm" Then Atender(f)
            ElseIf f.Modal AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso Now > Atendidos(f).AddSeconds(1) Then
                Atender(f)
            End If
        Next
    End Sub

    Private Sub Atender(ByVal f As Form)
        Select Case f.GetType().Name
            Case "MessageBoxForm"
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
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
        ' With no such button the first one is pressed, so that an unexpected box never hangs a test.
        Dim Todos = f.Controls.OfType(Of Button)()
        Dim Boton = If(Todos.FirstOrDefault(Function(b) Botones.Contains(b.Text.Replace("&", ""))), Todos.First())
        Boton.PerformClick()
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
        Vigilante.Dispose()
    End Sub
End Class
