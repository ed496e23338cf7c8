Imports System.IO
Imports Newtonsoft.Json
Imports Prendario.Contrato
Imports Prendario.Dinero

''' <summary>
''' Drives the client-search screen inside a real MainWindow, against the ApiStub of the shared
''' Programa fixture, which serves the same clientes.json that the tests read into clientes, so the
''' expected names come from that file. Each test opens the window with Abrir and reaches the screen
''' with Inicio. It then sets control text or raises protected On… methods through Raise, and lets
''' Pump process the messages before checking the grid, the row menu, the console text or the stored
''' settings. xUnit runs a collection's tests one after another, which ServiceDown relies on when it
''' stops the shared service.
''' </summary>
<Collection("Programa")>
Public Class BuscaClienteTests
    ''' <summary>
    ''' Handed in by xUnit from the collection fixture; only ServiceDown uses it, to stop and
    ''' restart the service.
    ''' </summary>
    Private ReadOnly programa As Programa
    ''' <summary>
    ''' Read again for each test, because xUnit builds one instance per test. The tests index
    ''' clientes(0) and clientes(1), so the file needs at least two clients.
    ''' </summary>
    Private ReadOnly clientes As List(Of clsCliente) = JsonConvert.DeserializeObject(Of List(Of clsCliente))(File.ReadAllText(Programa.Clientes))
    Private Shared ReadOnly Columnas As String() = {"CURP", "NOMBRE", "DOMICILIO", "TELEFONO", "EMAIL", "SUCURSAL", "FECHA"}

    Public Sub New(programa As Programa)
        Me.programa = programa
    End Sub

    Private Shared Function Inicio(mw As MainWindow) As BuscaCliente
        mw.btnHome.PerformClick()
        Pump()
        Return Pantalla(Of BuscaCliente)(mw)
    End Function

    Private Shared Function Visibles(grid As DataGridView) As IEnumerable(Of String)
        Return grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).Select(Function(c) c.HeaderText)
    End Function

    Private Shared Function Nombres(grid As DataGridView) As IEnumerable(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("nombre").Value))
    End Function

    ''' <summary>
    ''' GetCellDisplayRectangle gives Rectangle.Empty for a row that is not on screen, so the press
    ''' would then land at (5, 5) instead of inside the cell. The menu is closed in case the press
    ''' left it open.
    ''' </summary>
    Private Shared Sub ClicDerecho(grid As DataGridView, fila As Integer)
        Dim celda = grid.GetCellDisplayRectangle(1, fila, False)
        Raise(grid, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, celda.X + 5, celda.Y + 5, 0))
        grid.ContextMenuStrip.Close()
    End Sub

    <Fact>
    Public Sub Inicio_ListsTheServiceClientsInTheChosenColumns_AndXClosesIt()
        Using mw = Abrir()
            Dim busca = Inicio(mw)
            Assert.Equal(Columnas, Visibles(busca.GridClientes))
            Assert.Equal(DataGridViewAutoSizeColumnMode.Fill, busca.GridClientes.Columns("domicilio").AutoSizeMode)
            Assert.Equal(clientes.Select(Function(c) c.nombre), Nombres(busca.GridClientes))
            busca.CloseButton.PerformClick()
            Pump()
            Assert.Null(Pantalla(Of BuscaCliente)(mw))
        End Using
    End Sub

    <Fact>
    Public Sub ServiceDown_ShowsErrorRow_AndDotacionFails()
        ' With the listener stopped every request fails. The grid is expected to hold a single
        ' error row, and DotacionCaja gets the valid amount 100 but fails because the POST returns
        ' the literal error.
        programa.Servicio.Stop()
        Try
            Using mw = Abrir()
                Dim grid = Inicio(mw).GridClientes
                Assert.Equal(1, grid.Rows.Count)
                Assert.Equal("Error...", grid.Rows(0).Cells("curp").Value)
                Assert.Equal("Ocurrio un error al cargar la lista de clientes", grid.Rows(0).Cells("domicilio").Value)
                Assert.Contains("[Err] Error en la petición a http://localhost/prendario-api/getClientList.php", mw.ConsoleDebug.Text)

                Responder("Dotación de Caja", "100")
                Assert.False(clsDinero.DotacionCaja())
            End Using
        Finally
            ' A new ApiStub is built because the closed listener cannot start again. The Finally
            ' keeps the service up for later tests even when an assertion fails.
            programa.IniciarServicio()
        End Try
    End Sub

    <Fact>
    Public Sub NameFilter_KeepsMatchingClients_AndIgnoresContractNumbers()
        Using mw = Abrir()
            Dim busca = Inicio(mw)
            busca.txtRead.Text = "JO"
            Pump()
            Dim esperados = clientes.Where(Function(c) c.nombre.Contains("JO")).Select(Function(c) c.nombre).ToList()
            ' With no JO names both sides would be empty, and the comparison would prove nothing.
            Assert.NotEmpty(esperados)
            Assert.Equal(esperados, Nombres(busca.GridClientes))
            Assert.Equal(Columnas, Visibles(busca.GridClientes))
            ' A digits-only text counts as a contract number, so the grid is expected to keep the
            ' JO result.
            busca.txtRead.Text = "123"
            Pump()
            Assert.Equal(esperados, Nombres(busca.GridClientes))
        End Using
    End Sub

    <Fact>
    Public Sub ContractEntry_EnterLogsNumber_EscapeAsksForIt_NameIsIgnored()
        Using mw = Abrir()
            Dim txt = Inicio(mw).txtRead
            txt.Text = "123"
            Raise(txt, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            Assert.Contains("Se Ingresa Contrato    :   123", mw.ConsoleDebug.Text)
            txt.Text = "JOSE"
            Raise(txt, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
            Assert.DoesNotContain("Contrato    :   JOSE", mw.ConsoleDebug.Text)
            txt.Text = "45"
            ' Set before the key press because the InputBox is modal. The timer in Responder fires
            ' inside the box's message loop and answers it, and Mostrado records that the box
            ' opened showing 45.
            Responder("Ingresa Contrato", "678")
            Raise(txt, "OnKeyPress", New KeyPressEventArgs(ChrW(Keys.Escape)))
            Assert.Equal("45", Mostrado)
            Assert.Contains("Se Ingresa Contrato    :   678", mw.ConsoleDebug.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RowMenu_NeedsARow_StoresReplacesAndClearsClients_AndCloseDeletesKeys()
        Using mw = Abrir()
            Dim busca = Inicio(mw)
            Dim grid = busca.GridClientes
            grid.ContextMenuStrip.Items(0).PerformClick()
            Assert.Contains("[errors] No hay un cliente seleccionado", mw.ConsoleDebug.Text)
            ClicDerecho(grid, 1)
            Assert.True(grid.Rows(1).Selected)
            Assert.Equal(clientes(1).curp, GetSetting("Prendario", "Data", "pre_select_curp"))
            grid.ContextMenuStrip.Items(0).PerformClick()
            Assert.Equal(clientes(1).curp, JsonConvert.DeserializeObject(Of clsCliente)(GetSetting("Prendario", "Data", "cliente_prenda")).curp)
            Assert.Equal("Cliente de la prenda ::: " & clientes(1).nombre, grid.ContextMenuStrip.Items(0).Text)

            ClicDerecho(grid, 0)
            grid.ContextMenuStrip.Items(0).PerformClick()
            Assert.Equal("Cliente de la prenda ::: " & clientes(0).nombre, grid.ContextMenuStrip.Items(0).Text)

            ' Item 1 is a submenu: its first entry sets the cotitular to the selected client, and
            ' the second clears it.
            CType(grid.ContextMenuStrip.Items(1), ToolStripMenuItem).DropDownItems(0).PerformClick()
            Assert.Equal("Cotitular ::: " & clientes(0).nombre, grid.ContextMenuStrip.Items(1).Text)
            CType(grid.ContextMenuStrip.Items(1), ToolStripMenuItem).DropDownItems(1).PerformClick()
            Assert.Equal("Cotitular ::: ", grid.ContextMenuStrip.Items(1).Text)

            busca.CloseButton.PerformClick()
            Pump()
            ' GetSetting gives an empty string for a missing key, so these pass whether closing
            ' deleted the keys or emptied them.
            Assert.Equal("", GetSetting("Prendario", "Data", "cliente_prenda"))
            Assert.Equal("", GetSetting("Prendario", "Data", "cotitular"))
        End Using
    End Sub

    <Fact>
    Public Sub RowMenu_ExecuteEntryStartsTheProgramUnderExePath()
        Dim carpeta = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim marca = Path.Combine(carpeta, "marca")
        Directory.CreateDirectory(carpeta)
        ' The test expects the window to load its row menu from sel_menus.json in the current
        ' directory. With exePath set to /usr/bin by Programa, the EXECUTE entry should run touch
        ' on marca and create that file.
        File.WriteAllText(Path.Combine(carpeta, "sel_menus.json"),
                          "[{""nombre"": ""EXECUTE"", ""label"": ""Ejecutar"", ""value"": ""touch"", ""mainArg"": """ & marca & """, ""subMenus"": []}]")
        Dim anterior = Environment.CurrentDirectory
        Environment.CurrentDirectory = carpeta
        Try
            Using mw = Abrir()
                Dim grid = Inicio(mw).GridClientes
                ClicDerecho(grid, 0)
                grid.ContextMenuStrip.Items(0).PerformClick()
                Assert.True(Esperar(Function() File.Exists(marca)))
            End Using
        Finally
            Environment.CurrentDirectory = anterior
            Directory.Delete(carpeta, True)
        End Try
    End Sub

    <Fact>
    Public Sub IsContrato_TakesOnlyNonEmptyDigits()
        Assert.True(clsContrato.isContrato("0123"))
        Assert.False(clsContrato.isContrato(""))
        Assert.False(clsContrato.isContrato("JOSE"))
        Assert.False(clsContrato.isContrato("12A"))
    End Sub
End Class
