' Hosts child forms inside the ContainerMain panel and keeps a collapsible console panel that
' shared logging writes to. The constructor hands ConsoleDebug to clsUniversal.Consola and then
' logs startup messages. Buttons create child forms, make them non-top-level and parent them into
' ContainerMain. Whenever the container resizes or the console is toggled, each hosted form is set
' to Normal and then Maximized so it refills the new area. Menu items call into the money and
' printer modules.
Imports Prendario.Universal

Public Class MainWindow

    ''' <summary>
    ''' Collapsing or expanding Panel2 changes the room left for ContainerMain, so ResizeChild runs
    ''' afterwards to make hosted forms refit it. "&lt;&lt;" means the console is showing.
    ''' </summary>
    Private Sub ShowConsole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowConsole.Click
        If MainContainer.Panel2Collapsed = True Then
            MainContainer.Panel2Collapsed = False
            ShowConsole.Text = "<<"
        Else
            MainContainer.Panel2Collapsed = True
            ShowConsole.Text = ">>"
        End If
        ResizeChild()
    End Sub

    Private Sub btnHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHome.Click


        ' Each click builds a new instance, and earlier ones stay in ContainerMain.
        Dim frmBusca As New BuscaCliente
        ' TopLevel must be False before Parent is set, since WinForms rejects a top-level form as
        ' a child control.
        frmBusca.TopLevel = False
        frmBusca.Parent = Me.ContainerMain
        frmBusca.Show()
        frmBusca.txtRead.Focus()


    End Sub

    Private Sub ResizeChild()
        If ContainerMain.Controls.Count > 0 Then
            For Each item In ContainerMain.Controls
                If TypeOf item Is Form Then
                    Dim frmTemp As Form = CType(item, Form)
                    ' Setting Normal before Maximized makes the form recompute its maximized
                    ' bounds against the container's current size. Assigning Maximized alone to an
                    ' already maximized form changes nothing.
                    frmTemp.WindowState = FormWindowState.Normal
                    frmTemp.WindowState = FormWindowState.Maximized
                End If
            Next
        End If

    End Sub

    Private Sub MainWindow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Embeds the form the same way btnHome does, without focusing any control.
    ''' </summary>
    Private Sub openWindow(ByVal thisWindow As Form)

        thisWindow.TopLevel = False
        thisWindow.Parent = Me.ContainerMain
        thisWindow.Show()
    End Sub

    ''' <summary>
    ''' Bound to ToolStripDropDownButton1.Click despite the method name.
    ''' </summary>
    Private Sub btnMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton1.Click
        openWindow(New moneyForm)
    End Sub

    Private Sub DotacionItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DotacionItem.Click
        Prendario.Dinero.clsDinero.DotacionCaja()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

    End Sub

    Private Sub VerActividadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerActividadToolStripMenuItem.Click
        prendario.printer.clsPrinter.printStringTicket("sas")
    End Sub

    Public Sub New()

        ' Esta llamada es exigida por el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Prendario.Universal.clsUniversal.Consola = Me.ConsoleDebug
        ' The font is set through the shared reference, so it applies to ConsoleDebug itself.
        Prendario.Universal.clsUniversal.Consola.Font = New Font("consolas", 12)
        AddHandler ShowConsole.MouseHover, Sub()
                                               ShowConsole.BackColor = Color.Peru
                                           End Sub
        AddHandler ShowConsole.MouseLeave, Sub()
                                               ShowConsole.BackColor = Color.LightGray
                                           End Sub
        ' Repeats the ResizeChild reset on every size change and logs a System message each time.
        AddHandler ContainerMain.SizeChanged, Sub()
                                                  clsUniversal.PrintConsole("Se hizo Resize a la ventana", clsUniversal.typeOfLog.System)
                                                  For Each item In ContainerMain.Controls
                                                      If TypeOf item Is Form Then
                                                          Dim Child As Form = CType(item, Form)
                                                          Child.WindowState = FormWindowState.Normal
                                                          Child.WindowState = FormWindowState.Maximized
                                                      End If
                                                  Next
                                              End Sub
        Prendario.Universal.clsUniversal.PrintConsole(":::::::::::Sistema Prendario V.2.1+:::::::::::", clsUniversal.typeOfLog.System)
        Prendario.Universal.clsUniversal.PrintConsole("Inicia Ventana Principal", clsUniversal.typeOfLog.Log)
        ' The console starts collapsed, so the first ShowConsole click expands it.
        Me.MainContainer.Panel2Collapsed = True
    End Sub

   
End Class
