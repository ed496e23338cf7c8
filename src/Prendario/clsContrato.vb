Namespace Global.Prendario.Contrato
    Public Class clsContrato
        ''' <summary>
        ''' A contract number is non-empty and digits only, so a client's name is not one.
        ''' </summary>
        Public Shared Function isContrato(text As String) As Boolean
            Return Not String.IsNullOrEmpty(text) AndAlso text.All(AddressOf Char.IsDigit)
        End Function
    End Class
End Namespace
