''' <summary>
''' Entry point: shows MainWindow modally until it is closed.
''' </summary>
Module main
    Sub Main()
        Dim mw As New MainWindow()
        mw.ShowDialog()
    End Sub

End Module
