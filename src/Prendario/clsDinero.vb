Imports Prendario.Universal.clsUniversal

Namespace Global.Prendario.Dinero
    Public Class clsDinero
        ''' <summary>
        ''' Asks for the amount and has prendario-api record it; False when the amount is refused
        ''' or the service fails.
        ''' </summary>
        Public Shared Function DotacionCaja() As Boolean
            Dim texto = InputBox("Monto de la dotación", "Dotación de Caja")
            Dim monto As Decimal
            If Not Decimal.TryParse(texto, monto) OrElse monto <= 0 Then
                PrintConsole(String.Format("Monto de dotación no válido: '{0}'", texto), typeOfLog.Err)
                Return False
            End If
            Dim respuesta = WebRequestStringWithURL("http://localhost/prendario-api/dotacionCaja.php",
                                                    "monto=" & monto.ToString(Globalization.CultureInfo.InvariantCulture))
            PrintConsole(String.Format("Dotación de Caja: {0}", respuesta), typeOfLog.Info)
            Return respuesta <> "error"
        End Function
    End Class
End Namespace
