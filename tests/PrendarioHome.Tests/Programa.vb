Imports PrendarioApi
Imports System.IO
Imports System.Reflection

''' <summary>
''' What every test shares, as a user's machine has it: the prendario-api stand-in on localhost
''' and the exePath setting, set before the program first reads it.
''' </summary>
Public Class Programa
    Implements IDisposable

    Public Shared ReadOnly Clientes As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "clientes.json")
    Public Servicio As ApiStub

    Public Sub New()
        SaveSetting("prendario", "keys", "exePath", "/usr/bin")
        IniciarServicio()
    End Sub

    Public Sub IniciarServicio()
        Servicio = New ApiStub(Clientes)
        Servicio.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Servicio.Stop()
        DeleteSetting("prendario", "keys", "exePath")
    End Sub
End Class

<CollectionDefinition("Programa")>
Public Class ProgramaCollection
    Implements ICollectionFixture(Of Programa)
End Class

Module Ui
    ''' <summary>The text an answered InputBox showed when it opened.</summary>
    Public Mostrado As String

    Sub Pump(Optional ms As Integer = 300)
        Dim hasta = Date.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Date.Now < hasta
    End Sub

    Function Esperar(condicion As Func(Of Boolean), Optional segundos As Integer = 10) As Boolean
        Dim hasta = Date.Now.AddSeconds(segundos)
        Do Until condicion() OrElse Date.Now > hasta
            Pump(100)
        Loop
        Return condicion()
    End Function

    Function Abrir() As MainWindow
        Dim mw As New MainWindow
        mw.Show()
        Pump()
        Return mw
    End Function

    Function Pantalla(Of T As Form)(mw As MainWindow) As T
        Return mw.ContainerMain.Controls.OfType(Of T)().LastOrDefault()
    End Function

    ''' <summary>Raises an event the way the control does, through its protected On… method.</summary>
    Sub Raise(control As Object, metodo As String, args As EventArgs)
        control.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public,
                                    Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        Pump()
    End Sub

    ''' <summary>Answers the next InputBox titled titulo with texto, or cancels it when texto is Nothing.</summary>
    Sub Responder(titulo As String, texto As String)
        Dim reloj As New Timer With {.Interval = 100}
        AddHandler reloj.Tick, Sub()
                                   Dim caja = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = titulo)
                                   If caja Is Nothing Then Return
                                   reloj.Dispose()
                                   Dim campo = caja.Controls.OfType(Of TextBox)().First()
                                   Mostrado = campo.Text
                                   If texto Is Nothing Then
                                       caja.Close()
                                   Else
                                       campo.Text = texto
                                       caja.AcceptButton.PerformClick()
                                   End If
                               End Sub
        reloj.Start()
    End Sub
End Module
