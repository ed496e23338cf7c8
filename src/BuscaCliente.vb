' Shows a client search form: it fetches the client list from a local web API, binds it to a grid
' and filters it by name as text is typed. A right-click on a row stores that client's CURP and
' opens a context menu built from sel_menus.json. A menu item either runs a module or saves the
' selected client as JSON in the application settings, under a key taken from the menu's value.
' Each menu label shows the name of the client stored under its key, so the menu is rebuilt after
' every save. Keys written this way are collected in regSettingsData and handed to
' removeDataSetting when the form closes.
Imports System.IO
Imports Newtonsoft.Json
Imports Prendario.Cliente
Imports Prendario.Universal.clsUniversal
Imports Prendario.Contrato
Imports Prendario.Contrato.clsContrato
Imports Prendario.Dinero.clsDinero
Imports prendario.printer
Imports Prendario.Universal

Public Class BuscaCliente
    ''' <summary>
    ''' Screen position of the pointer, refreshed on every grid mouse move, where the row menu is
    ''' later shown.
    ''' </summary>
    Dim mousePointer As Point

    ''' <summary>
    ''' Close raises FormClosing first, so the stored setting keys are processed before the form is
    ''' disposed.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
        Me.Dispose()

    End Sub

    Sub New()
        ' LLAMADA REQUERIDA POR EL DISEÑADOR.
        InitializeComponent()
        ' AGREGUE CUALQUIER INICIALIZACIÓN DESPUÉS DE LA LLAMADA A InitializeComponent().
        AddHandler Me.FormClosing, Sub()
                                       ' Every key saved by a menu action goes to
                                       ' removeDataSetting, and the list is then replaced so a
                                       ' later close starts from nothing.
                                       regSettingsData.ForEach(AddressOf removeDataSetting)
                                       regSettingsData = New List(Of String)
                                   End Sub
        ' The client list must be bound before the menus are built.
        loadClientes()
        AddHandler txtRead.KeyPress, AddressOf openContractFromKeyboardEvent
        AddHandler GridClientes.MouseMove, AddressOf cacheMousePointer
        addMenus()

    End Sub

    Private Sub addMenus()
        PrintConsole("Se Inicia carga de Menús", typeOfLog.informative)
        Dim newMenuStrip As New ContextMenuStrip

        newMenuStrip.ImageScalingSize = New Size(35, 35)
        ' If the file can't be read or parsed, CustomMenus keeps its previous contents, at first
        ' an empty list, so the menu is built from that.
        Try
            CustomMenus = JsonConvert.DeserializeObject(Of List(Of GridMenus))(File.ReadAllText("sel_menus.json"))

        Catch ex As Exception
            PrintConsole("Error al cargar el Menú", typeOfLog.errors)
        End Try

        For Each sMainMenu As GridMenus In CustomMenus
            Dim mainMenuItem As New ToolStripMenuItem(sMainMenu.label)
            ' A main item gets a Click handler only when it has no submenus; otherwise clicking it
            ' just opens its dropdown.
            Dim executable = True
            mainMenuItem.Image = My.Resources.cliente
            mainMenuItem.Tag = sMainMenu.nombre
            mainMenuItem.ImageScaling = ToolStripItemImageScaling.SizeToFit
            mainMenuItem.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Regular)
            For Each subm In sMainMenu.subMenus
                Dim subMenuItem As New ToolStripMenuItem(subm.label)
                subMenuItem.Tag = subm.nombre
                mainMenuItem.DropDownItems.Add(subMenuItem)
                executable = False
                AddHandler subMenuItem.Click, AddressOf menuAction
            Next

            If executable Then AddHandler mainMenuItem.Click, AddressOf menuAction
            ' The label gets a suffix: the setting stored under the menu's value key is read, with
            ' the same NOTHING/EMPTY fallback used when saving, and parsed as a client. For
            ' example, "Cliente" becomes "Cliente ::: JUAN" when a client is stored, and "Cliente
            ' ::: " when the setting is missing or empty.
            mainMenuItem.Text &= " ::: " & (Function()
                                            Dim clientJSON As String = GetSetting("Prendario", "Data", (Function()
                                                                                                           If sMainMenu.value Is Nothing Then
                                                                                                               Return "NOTHING"
                                                                                                           ElseIf sMainMenu.value.Length <= 0 Then
                                                                                                               Return "EMPTY"
                                                                                                           Else
                                                                                                               Return sMainMenu.value
                                                                                                           End If
                                                                                                       End Function)())
                                            If clientJSON.Length > 0 Then
                                                Dim objCliente = JsonConvert.DeserializeObject(Of clsCliente)(clientJSON)
                                                Return objCliente.nombre
                                            Else
                                                Return String.Empty
                                            End If
                                        End Function)()
            newMenuStrip.Items.Add(mainMenuItem)
        Next
        ' A new strip replaces the previous one on each rebuild.
        Dim oldMenuStrip = GridClientes.ContextMenuStrip
        GridClientes.ContextMenuStrip = newMenuStrip
        ' The replaced strip is released with its items.
        If oldMenuStrip IsNot Nothing Then oldMenuStrip.Dispose()

    End Sub

    ''' <summary>
    ''' The clicked item is matched through its Tag. A top-level name is tried first; if none
    ''' matches, the item is a submenu, so its parent is found through OwnerItem's Tag and the child
    ''' is searched in that parent's subMenus. The late-bound sender.tag needs Option Strict Off.
    ''' </summary>
    Private Sub menuAction(sender As Object, e As EventArgs)

        Dim selectMenu = CustomMenus.Find(Function(x) x.nombre = sender.tag)
        If selectMenu Is Nothing Then
            selectMenu = CustomMenus.Find(Function(x) x.nombre = sender.OwnerItem.tag).subMenus.Find(Function(x) x.nombre = sender.tag)
        End If
        Select Case selectMenu.nombre

            ' Menus named EXECUTE call executeModule with their value and mainArg instead of
            ' touching the settings.
            Case "EXECUTE"
                executeModule(selectMenu.value, {selectMenu.mainArg})
            Case Else
                ' The client is the one whose CURP was captured by the last row right-click.
                Dim selected As clsCliente = ClienteSource.Find(Function(x) x.curp = CURP_PRE_SELECT)
                ' With no row right-clicked there is no client to store; a delete still goes on.
                If selected Is Nothing AndAlso Not selectMenu.delete Then
                    PrintConsole("No hay un cliente seleccionado", typeOfLog.errors)
                    Exit Sub
                End If
                ' The key falls back as in the menu label, so SaveSetting never gets an empty key name.
                Dim key = If(selectMenu.value Is Nothing, "NOTHING", If(selectMenu.value.Length <= 0, "EMPTY", selectMenu.value))
                ' A delete menu writes an empty string, which makes the label suffix empty on the
                ' rebuild below.
                SaveSetting("Prendario", "Data", key, (Function()

                                                                        Dim value = String.Empty
                                                                        If Not selectMenu.delete Then
                                                                            value = selected.toJSON()
                                                                        End If
                                                                        Return value
                                                                    End Function)())
                ' The key is recorded for removal on closing; using the same menu again adds it
                ' again.
                regSettingsData.Add(key)
                ' The menus are rebuilt so the labels show the client just stored or cleared.
                addMenus()
        End Select

    End Sub
    ''' <summary>
    ''' CURP of the row last right-clicked in the grid.
    ''' </summary>
    Dim CURP_PRE_SELECT As String
#Region "Carga Lista Clientes"
    Dim ClienteSource As List(Of clsCliente)
    Dim CustomMenus As New List(Of GridMenus)
    Private Sub loadClientes()
        ' The literal "error" is treated as failure, and a single placeholder client carrying the
        ' message is bound instead, so the grid still shows a row.
        Dim clientListJSON = WebRequestStringWithURL("http://localhost/prendario-api/getClientList.php", Nothing)

        If clientListJSON = "error" Then
            PrintConsole("No se Pudo Cargar la lista de Clientes", typeOfLog.errors)
            Dim noDataCte As List(Of clsCliente)
            noDataCte = New List(Of clsCliente)
            noDataCte.Add(New clsCliente("Error...", Nothing, "Ocurrio un error al cargar la lista de clientes", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, 0, 0, Nothing))
            ClienteSource = noDataCte
        Else
            ClienteSource = JsonConvert.DeserializeObject(Of List(Of clsCliente))(clientListJSON)
        End If

        ' Binding raises DataBindingComplete, which picks and sizes the columns.
        GridClientes.DataSource = ClienteSource
    End Sub

    Private Sub GridClientes_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles GridClientes.DataBindingComplete
        ' The grid rebuilds its columns on each binding (on Show and on every filter), so the
        ' chosen columns are set again each time.
        ShowColumnsForDataGrid(GridClientes, {"curp", "nombre", "domicilio", "telefono", "email", "sucursal", "fecha"})
        adjustGrid(GridClientes, "domicilio")
    End Sub

    Private Sub txtRead_TextChanged(sender As Object, e As EventArgs) Handles txtRead.TextChanged
        Dim nombre = txtRead.Text
        If Not isContrato(nombre) Then
            ' Each filter starts from the full ClienteSource with case-sensitive Contains, so
            ' deleting characters widens the result and empty text shows every client. Text
            ' recognised as a contract leaves the grid as it is.
            GridClientes.DataSource = ClienteSource.Where(Function(cliente) cliente.nombre.Contains(nombre)).ToList
        End If
    End Sub

#End Region

#Region "Menu Contextual"

    Private Sub GridClientes_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles GridClientes.CellMouseDown
        ' Mono never raises RowContextMenuStripNeeded, so a right-click on a row raises it here.
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 Then
            GridClientes_RowContextMenuStripNeeded(sender, New DataGridViewRowContextMenuStripNeededEventArgs(e.RowIndex))
        End If
    End Sub

    Private Sub GridClientes_RowContextMenuStripNeeded(sender As Object, e As DataGridViewRowContextMenuStripNeededEventArgs) Handles GridClientes.RowContextMenuStripNeeded
        ' The row is selected first so that SelectedRows(0) is the row clicked.
        GridClientes.Rows(e.RowIndex).Selected = True
        CURP_PRE_SELECT = GridClientes.SelectedRows(0).Cells("curp").Value
        ' The CURP is also kept in the settings under pre_select_curp.
        SaveSetting("Prendario", "Data", "pre_select_curp", CURP_PRE_SELECT)
        GridClientes.ContextMenuStrip.Show(mousePointer)

    End Sub

    Private Sub cacheMousePointer(sender As Object, e As MouseEventArgs)
        ' The row menu is shown where the pointer is, in screen coordinates.
        mousePointer = Cursor.Position
    End Sub
#End Region

    ''' <summary>
    ''' Escape opens an input box prefilled with the typed text. After Enter or Escape, a value that
    ''' isContrato accepts is written to the log.
    ''' </summary>
    Private Sub openContractFromKeyboardEvent(sender As Object, e As KeyPressEventArgs)

        Dim contrato As String = txtRead.Text
        If e.KeyChar = Chr(Keys.Escape) Then
            contrato = InputBox("Ingresa Numero de Contrato", "Ingresa Contrato", contrato)
        End If
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = Chr(Keys.Escape) Then
            If isContrato(contrato) Then
                PrintConsole(String.Format("Se Ingresa Contrato    :   {0}", contrato), typeOfLog.informative)
            End If
        End If

    End Sub
End Class
