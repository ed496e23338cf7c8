Imports System.Drawing.Printing
Imports Prendario.Universal.clsUniversal

Namespace Global.Prendario.printer
    Public Class clsPrinter
        ''' <summary>
        ''' Prints the text as a ticket on the default printer; a failure is logged, not thrown.
        ''' </summary>
        Public Shared Sub printStringTicket(text As String)
            Try
                Using ticket As New PrintDocument, letra As New Font(FontFamily.GenericMonospace, 10)
                    AddHandler ticket.PrintPage, Sub(sender, e) e.Graphics.DrawString(text, letra, Brushes.Black, e.MarginBounds.Location)
                    ticket.Print()
                End Using
                PrintConsole("Ticket enviado a la impresora", typeOfLog.Info)
            Catch ex As Exception
                PrintConsole(String.Format("Error al imprimir el ticket: {0}", ex.Message), typeOfLog.Err)
            End Try
        End Sub
    End Class
End Namespace
