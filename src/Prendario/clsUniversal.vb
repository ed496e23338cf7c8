Imports System.Net

Namespace Global.Prendario.Universal
    Public Class clsUniversal
        Public Enum typeOfLog
            Err
            errors
            Info
            informative
            Log
            Prevencion
            System
            Warning
        End Enum

        ''' <summary>
        ''' The console of the main window; MainWindow hands it in when it starts.
        ''' </summary>
        Public Shared Consola As RichTextBox

        Public Shared Sub PrintConsole(message As String, type As typeOfLog)
            Dim line = String.Format("{0:HH:mm:ss} [{1}] {2}", Date.Now, type, message)
            Console.WriteLine(line)
            If Consola IsNot Nothing Then Consola.AppendText(line & vbLf)
        End Sub

        ''' <summary>
        ''' Returns the body of the answer: GET when data is Nothing, else data sent as a form POST.
        ''' Any failure is logged and gives the literal "error".
        ''' </summary>
        Public Shared Function WebRequestStringWithURL(url As String, data As String) As String
            Try
                Using client As New WebClient
                    client.Encoding = Text.Encoding.UTF8
                    If data Is Nothing Then Return client.DownloadString(url)
                    client.Headers(HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                    Return client.UploadString(url, data)
                End Using
            Catch ex As Exception
                PrintConsole(String.Format("Error en la petición a {0}: {1}", url, ex.Message), typeOfLog.Err)
                Return "error"
            End Try
        End Function
    End Class
End Namespace
