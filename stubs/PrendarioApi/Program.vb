' Stand-in for the prendario-api service, for running and testing PrendarioHome on this machine.
' It listens on http://localhost/prendario-api/ (port 80) and serves:
'   getClientList.php  the JSON list of clients read from a data file (clientes.json beside the
'                      program, or the file named as the first argument);
'   dotacionCaja.php   takes monto from a form POST, adds it to the till and answers the total.
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim servicio As New ApiStub(If(args.Length > 0, args(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "clientes.json")))
        servicio.Start()
        Console.WriteLine("prendario-api stand-in listening on {0}", ApiStub.Prefix)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module

Public Class ApiStub
    Public Const Prefix As String = "http://localhost:80/prendario-api/"
    Private ReadOnly listener As New HttpListener
    Private ReadOnly clientesFile As String
    Private totalCaja As Decimal

    Public Sub New(clientesFile As String)
        Me.clientesFile = clientesFile
        listener.Prefixes.Add(Prefix)
    End Sub

    Public Sub Start()
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Public Sub [Stop]()
        listener.Close()
    End Sub

    Private Sub Serve(ar As IAsyncResult)
        Dim ctx As HttpListenerContext
        Try
            ctx = listener.EndGetContext(ar)
        Catch ex As ObjectDisposedException
            Return
        End Try
        listener.BeginGetContext(AddressOf Serve, Nothing)
        Dim status = 200, body As String
        Select Case ctx.Request.Url.AbsolutePath
            Case "/prendario-api/getClientList.php"
                body = File.ReadAllText(clientesFile)
            Case "/prendario-api/dotacionCaja.php"
                Dim form = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                Dim monto As Decimal
                If Decimal.TryParse(Web.HttpUtility.ParseQueryString(form)("monto"), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, monto) AndAlso monto > 0 Then
                    SyncLock listener
                        totalCaja += monto
                        body = String.Format(Globalization.CultureInfo.InvariantCulture, "Dotación registrada: {0}; total en caja: {1}", monto, totalCaja)
                    End SyncLock
                Else
                    status = 400
                    body = "monto no válido"
                End If
            Case Else
                status = 404
                body = "no encontrado"
        End Select
        Dim bytes = Encoding.UTF8.GetBytes(body)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub
End Class
