Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Checks the main window's title, its menus and its start-up console lines, the collapsible
''' console bar, and how embedded screens are refitted on resize. It also checks the money screen,
''' the Dotación entry against the ApiStub till, and printing of the activity ticket. The till total
''' is not known when a test starts, so only differences between answers are checked.
''' </summary>
<Collection("Programa")>
Public Class MainWindowTests

    <Fact>
    Public Sub Start_ShowsWindowMenuAndConsoleLines()
        Using mw = Abrir()
            Assert.Equal("User ::: Sistema Prendario", mw.Text)
            Assert.Equal({"Inicio", "Dinero"}, mw.MainMenu.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            Assert.Equal({"Dotación", "Ver Actividad"}, mw.BovedaToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
            Assert.NotNull(mw.PictureBox1.Image)
            Assert.Contains(":::::::::::Sistema Prendario V.2.1+:::::::::::", mw.ConsoleDebug.Text)
            Assert.Contains("Inicia Ventana Principal", mw.ConsoleDebug.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConsoleBar_OpensHidesAndColoursOnHover()
        Using mw = Abrir()
            ' The console panel starts collapsed; each ShowConsole click toggles it and swaps the
            ' arrow text.
            Assert.True(mw.MainContainer.Panel2Collapsed)
            Raise(mw.ShowConsole, "OnClick", EventArgs.Empty)
            Assert.False(mw.MainContainer.Panel2Collapsed)
            Assert.Equal("<<", mw.ShowConsole.Text)
            Raise(mw.ShowConsole, "OnClick", EventArgs.Empty)
            Assert.True(mw.MainContainer.Panel2Collapsed)
            Assert.Equal(">>", mw.ShowConsole.Text)
            Raise(mw.ShowConsole, "OnMouseHover", EventArgs.Empty)
            Assert.Equal(Color.Peru, mw.ShowConsole.BackColor)
            Raise(mw.ShowConsole, "OnMouseLeave", EventArgs.Empty)
            Assert.Equal(Color.LightGray, mw.ShowConsole.BackColor)
        End Using
    End Sub

    <Fact>
    Public Sub Resize_RefitsEmbeddedScreensAndLogs()
        Using mw = Abrir()
            mw.btnHome.PerformClick()
            Pump()
            Dim antes = Regex.Matches(mw.ConsoleDebug.Text, "Se hizo Resize a la ventana").Count
            Dim busca = Pantalla(Of BuscaCliente)(mw)
            Dim antesSize = busca.Size
            ' margen is the screen size minus the container's client area. The screen is expected
            ' to keep that margin after the resize, and NotEqual makes sure the size really
            ' changed.
            Dim margen = busca.Size - mw.ContainerMain.ClientSize
            ' A Size set on a maximized window does not take effect, so the window is made normal
            ' first.
            mw.WindowState = FormWindowState.Normal
            mw.Size = New Size(900, 600)
            Pump()
            Assert.True(Regex.Matches(mw.ConsoleDebug.Text, "Se hizo Resize a la ventana").Count > antes)
            Assert.Equal(mw.ContainerMain.ClientSize + margen, busca.Size)
            Assert.NotEqual(antesSize, busca.Size)
        End Using
    End Sub

    <Fact>
    Public Sub Dinero_OpensMoneyScreenAndXClosesIt()
        Using mw = Abrir()
            mw.ToolStripDropDownButton1.PerformClick()
            mw.ToolStripDropDownButton1.HideDropDown()
            Pump()
            Dim money = Pantalla(Of moneyForm)(mw)
            Assert.True(money.Visible)
            Assert.Equal({"Operaciones de Boveda", "Operaciones de Caja"}, {money.Button1.Text, money.Button2.Text})
            money.CloseButton.PerformClick()
            Pump()
            Assert.Null(Pantalla(Of moneyForm)(mw))
        End Using
    End Sub

    <Fact>
    Public Sub Dotacion_RecordsAmountsAndRefusesAnEmptyOne()
        Using mw = Abrir()
            Responder("Dotación de Caja", "500")
            mw.DotacionItem.PerformClick()
            Responder("Dotación de Caja", "250")
            mw.DotacionItem.PerformClick()
            ' The regex takes the integer digits of each total. From a till at 0 the answers read
            ' 500 and then 750, a difference of 250. Only the difference is checked because
            ' earlier tests may have added to the total.
            Dim respuestas = Regex.Matches(mw.ConsoleDebug.Text, "total en caja: (\d+)").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value)).ToList()
            Assert.Equal(2, respuestas.Count)
            Assert.Equal(250, respuestas(1) - respuestas(0))

            ' A cancelled InputBox returns an empty string, which fails TryParse, so no request is
            ' sent and the number of totals stays at two.
            Responder("Dotación de Caja", Nothing)
            mw.DotacionItem.PerformClick()
            Assert.Contains("[Err] Monto de dotación no válido", mw.ConsoleDebug.Text)
            Assert.Equal(2, Regex.Matches(mw.ConsoleDebug.Text, "total en caja").Count)
        End Using
    End Sub

    <Fact>
    Public Sub VerActividad_PrintsTheTicketOnTheDefaultPrinter()
        Dim carpeta = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(carpeta)
        Dim antes = Directory.GetFiles(carpeta, "*.pdf")
        Using mw = Abrir()
            mw.VerActividadToolStripMenuItem.PerformClick()
            Assert.DoesNotContain("[Err]", mw.ConsoleDebug.Text)
        End Using
        Dim nuevos As String() = Nothing
        ' Waits up to 60 seconds for a PDF that was not there before, expecting the default
        ' printer to write its output to the PDF folder under HOME.
        Assert.True(Esperar(Function()
                                nuevos = Directory.GetFiles(carpeta, "*.pdf").Except(antes).ToArray()
                                Return nuevos.Length > 0
                            End Function, 60), "no PDF was printed")
        ' Gives the printer time to finish writing the file before pdftotext reads it; the
        ' trailing - sends the text to standard output.
        Threading.Thread.Sleep(1000)
        Dim texto = Process.Start(New ProcessStartInfo("pdftotext", """" & nuevos(0) & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()
        Assert.Contains("sas", texto)
    End Sub
End Class
