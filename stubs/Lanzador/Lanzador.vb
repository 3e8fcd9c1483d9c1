Imports System.IO.Ports
Imports System.Reflection

''' <summary>
''' Runs a Windows Forms program under Mono and bridges, while it runs, two gaps of Mono's Windows
''' Forms that Windows does not have (a stand-in for that part of the host, never part of the
''' program):
''' - SerialPort never raises DataReceived: here it is raised, on the forms' thread, for each open
'''   SerialPort of an open form while bytes wait in it.
''' - A NumericUpDown whose Text is set keeps its old Value, where Windows reads the new text on
'''   the next use: here a text the program sets is read into Value as soon as it is set. What the
'''   user types into the field with the focus stays as typed, and Mono reads it when it is left.
''' Usage: mono Lanzador.exe Programa.exe [arguments]
''' </summary>
Public Module Lanzador

    Public Function Main(ByVal Argumentos() As String) As Integer
        ' The program runs in a domain of its own, with its folder and its .config (binding
        ' redirects, settings), as when it is started by itself.
        Dim Programa = IO.Path.GetFullPath(Argumentos(0))
        Dim Dominio = AppDomain.CreateDomain(IO.Path.GetFileName(Programa), Nothing,
            New AppDomainSetup With {.ApplicationBase = IO.Path.GetDirectoryName(Programa), .ConfigurationFile = Programa & ".config"})
        DirectCast(Dominio.CreateInstanceFromAndUnwrap(GetType(Arranque).Assembly.Location, GetType(Arranque).FullName), Arranque).Iniciar()
        Return Dominio.ExecuteAssembly(Programa, Argumentos.Skip(1).ToArray())
    End Function

    Private ReadOnly Vistos As New HashSet(Of Form)
    Private Vigilante As Timer

    ''' <summary>
    ''' Starts the bridge for the forms this process opens. It runs on the calling thread, which
    ''' must be the one that runs the forms: a timer there looks at them while its messages are
    ''' handled (Application.Run, DoEvents, a modal dialog).
    ''' </summary>
    Public Sub Iniciar()
        Vigilante = New Timer With {.Interval = 10}
        AddHandler Vigilante.Tick, AddressOf Vigilar
        Vigilante.Start()
    End Sub

    Private Sub Vigilar(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Vistos.Add(f) Then LeerTextos(f)
            For Each Puerto In PuertosDe(f)
                If Puerto.IsOpen AndAlso Puerto.BytesToRead > 0 Then AvisarDatos(Puerto)
            Next
        Next
        Vistos.RemoveWhere(Function(f) f.IsDisposed)
    End Sub

    Private Function PuertosDe(ByVal f As Form) As IEnumerable(Of SerialPort)
        Return f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).
            Where(Function(c) c.FieldType Is GetType(SerialPort)).
            Select(Function(c) DirectCast(c.GetValue(f), SerialPort)).
            Where(Function(p) p IsNot Nothing)
    End Function

    Private Sub AvisarDatos(ByVal Puerto As SerialPort)
        Dim Datos = DirectCast(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs)
        GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {GetType(SerialDataReceivedEventArgs)}, Nothing).Invoke(Puerto, New Object() {Datos})
    End Sub

    Private Sub LeerTextos(ByVal c As Control)
        For Each Hijo As Control In c.Controls
            If TypeOf Hijo Is NumericUpDown Then AddHandler Hijo.TextChanged, AddressOf TextoCambiado
            LeerTextos(Hijo)
        Next
    End Sub

    Private Sub TextoCambiado(ByVal sender As Object, ByVal e As EventArgs)
        If Not DirectCast(sender, Control).ContainsFocus Then GetType(NumericUpDown).GetMethod("ValidateEditText", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(sender, Nothing)
    End Sub
End Module

''' <summary>Starts the bridge inside the program's domain.</summary>
Public Class Arranque
    Inherits MarshalByRefObject

    Public Sub Iniciar()
        Lanzador.Iniciar()
    End Sub
End Class
