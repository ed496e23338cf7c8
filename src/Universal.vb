' Holds shared helpers for three jobs: launching a program from a stored folder, showing and
' sizing DataGridView columns by their header text, and deleting stored settings. executeModule
' finds its file through getExePath, which joins the name to Valores.exePath.
' ShowColumnsForDataGrid hands each header to its predicate through the shared
' Valores.arrayExists_Valor field, so concurrent calls would overwrite each other's value. Errors
' in launching, joining paths and deleting settings are logged through PrintConsole and not
' thrown.
Imports Prendario.Universal.clsUniversal


Public Class Universal
    Public Shared Sub executeModule(filename As String, Optional args As String() = Nothing)
        ' A missing argument list becomes an empty array, so the builder below yields an empty
        ' argument string.
        If args Is Nothing Then ReDim args(-1)
        filename = getExePath(filename)
        Dim moduleProcess As New Process
        moduleProcess.StartInfo.FileName = filename
        ' Each argument gets a leading space and no quoting, so {"a", "b c"} becomes " a b c". An
        ' argument containing spaces therefore arrives as several arguments.
        moduleProcess.StartInfo.Arguments = (
            New Func(Of String)(Function()
                                    Dim sb As New System.Text.StringBuilder
                                    For Each arg In args
                                        sb.Append(" ").Append(arg)
                                    Next
                                    Return sb.ToString
                                End Function)).Invoke()
        Try
            moduleProcess.Start()
        Catch ex As Exception
            PrintConsole(String.Format("Error al iniciar proceso {0}", filename), typeOfLog.Err)
        End Try
        ' Only the handle is released; the started program keeps running.
        moduleProcess.Dispose()
    End Sub

    Public Shared Function getExePath(filename As String) As String
        ' Stays empty if combining fails, so the caller gets an empty path back.
        Dim retval As String = String.Empty
        Try
            retval = My.Computer.FileSystem.CombinePath(Valores.exePath, filename)
        Catch ex As Exception
            PrintConsole(String.Format("Error al combinar paths: {0}, {1}", Valores.exePath, filename), typeOfLog.Err)
        End Try
        Return retval

    End Function

    Public Shared Function ShowColumnsForDataGrid(dg As DataGridView, ColumnNames() As String) As Boolean
        PrintConsole("Seleccionando Columnas a Mostrar", typeOfLog.Info)
        For Each column As DataGridViewColumn In dg.Columns
            ' The predicate below reads this shared field instead of the loop variable.
            Valores.arrayExists_Valor = column.HeaderText
            If Array.Exists(Of String)(ColumnNames,
                 New Predicate(Of String)(Function(s As String) s.ToUpper = Valores.arrayExists_Valor.ToUpper)) Then
                column.Visible = True
                ' Matching ignores case, and the header of each shown column is rewritten in upper
                ' case.
                column.HeaderText = column.HeaderText.ToUpperInvariant
            Else
                column.Visible = False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Runs the same case-insensitive test as the lambda above, against the shared field.
    ''' </summary>
    Public Shared Function arrayExists(s As String) As Boolean
        Return s.ToUpper = Valores.arrayExists_Valor.ToUpper
    End Function

    Public Shared Sub adjustGrid(dg As DataGridView, fillColumn As String)
        For Each column As DataGridViewColumn In dg.Columns
            ' Each column whose header matches takes up the leftover width. The others size to
            ' their cell contents.
            If column.HeaderText.ToUpper = fillColumn.ToUpper Then
                column.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Else
                column.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If
        Next
    End Sub

    Public Shared Sub removeDataSetting(keys As String)
        PrintConsole(String.Format("Se intentara borrar el data setting: {0}", keys), typeOfLog.Prevencion)
        Try
            ' Removes the key from the "data" section of the "prendario" settings. Any failure is
            ' logged below.
            DeleteSetting("prendario", "data", keys)
            PrintConsole(String.Format("Se Eliminó el data setting: {0}", keys), typeOfLog.Warning)
        Catch ex As Exception
            PrintConsole(String.Format("No fue posible borrar el data setting: {0}, error: {1}", keys, ex.Message), typeOfLog.Err)
        End Try
    End Sub

    Public Class GridMenus

        Public Property subMenus As List(Of GridMenus)
        Public Property label As String
        Public Property nombre As String
        Public Property delete As Boolean
        Public Property value As String
        Public Property mainArg As String

        Public Sub New(nombre As String)
            Me.nombre = nombre

            Me.label = ""
        End Sub

    End Class
End Class


Module Valores
    ''' <summary>
    ''' Read once, when the module is first used.
    ''' </summary>
    Public exePath As String = GetSetting("prendario", "keys", "exePath", "")
    Public arrayExists_Valor As String
    Public regSettingsData As New List(Of String)
End Module
