<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me.MainContainer = New System.Windows.Forms.SplitContainer()
        Me.ContainerMain = New System.Windows.Forms.Panel()
        Me.MainMenu = New System.Windows.Forms.ToolStrip()
        Me.btnHome = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.BovedaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DotacionItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ShowConsole = New System.Windows.Forms.Label()
        Me.ConsoleDebug = New System.Windows.Forms.RichTextBox()
        Me.VerActividadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InicioDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CierreDeCajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GastoEnEfectivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepositoABancoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CierreParcialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        CType(Me.MainContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainContainer.Panel1.SuspendLayout()
        Me.MainContainer.Panel2.SuspendLayout()
        Me.MainContainer.SuspendLayout()
        Me.MainMenu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainContainer
        '
        Me.MainContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainContainer.Name = "MainContainer"
        Me.MainContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'MainContainer.Panel1
        '
        Me.MainContainer.Panel1.Controls.Add(Me.ContainerMain)
        Me.MainContainer.Panel1.Controls.Add(Me.MainMenu)
        Me.MainContainer.Panel1.Controls.Add(Me.Panel1)
        Me.MainContainer.Panel1.Controls.Add(Me.ShowConsole)
        '
        'MainContainer.Panel2
        '
        Me.MainContainer.Panel2.Controls.Add(Me.ConsoleDebug)
        Me.MainContainer.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.MainContainer.Size = New System.Drawing.Size(1230, 712)
        Me.MainContainer.SplitterDistance = 563
        Me.MainContainer.TabIndex = 0
        '
        'ContainerMain
        '
        Me.ContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ContainerMain.Location = New System.Drawing.Point(0, 139)
        Me.ContainerMain.Margin = New System.Windows.Forms.Padding(20)
        Me.ContainerMain.Name = "ContainerMain"
        Me.ContainerMain.Size = New System.Drawing.Size(1230, 404)
        Me.ContainerMain.TabIndex = 3
        '
        'MainMenu
        '
        Me.MainMenu.BackColor = System.Drawing.Color.WhiteSmoke
        Me.MainMenu.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.MainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnHome, Me.ToolStripDropDownButton1})
        Me.MainMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.MainMenu.Location = New System.Drawing.Point(0, 100)
        Me.MainMenu.Name = "MainMenu"
        Me.MainMenu.Size = New System.Drawing.Size(1230, 39)
        Me.MainMenu.TabIndex = 2
        Me.MainMenu.Text = "ToolStrip1"
        '
        'btnHome
        '
        Me.btnHome.Image = CType(resources.GetObject("btnHome.Image"), System.Drawing.Image)
        Me.btnHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHome.Name = "btnHome"
        Me.btnHome.Size = New System.Drawing.Size(72, 36)
        Me.btnHome.Text = "Inicio"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BovedaToolStripMenuItem, Me.CajaToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = Global.PrendarioHome.My.Resources.Resources.CurDollar
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(87, 36)
        Me.ToolStripDropDownButton1.Text = "Dinero"
        '
        'BovedaToolStripMenuItem
        '
        Me.BovedaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DotacionItem, Me.VerActividadToolStripMenuItem})
        Me.BovedaToolStripMenuItem.Image = Global.PrendarioHome.My.Resources.Resources.SecurityBlack48
        Me.BovedaToolStripMenuItem.Name = "BovedaToolStripMenuItem"
        Me.BovedaToolStripMenuItem.Size = New System.Drawing.Size(168, 38)
        Me.BovedaToolStripMenuItem.Text = "Boveda"
        '
        'DotacionItem
        '
        Me.DotacionItem.Name = "DotacionItem"
        Me.DotacionItem.Size = New System.Drawing.Size(152, 22)
        Me.DotacionItem.Text = "Dotación"
        '
        'CajaToolStripMenuItem
        '
        Me.CajaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InicioDeCajaToolStripMenuItem, Me.CierreDeCajaToolStripMenuItem, Me.GastoEnEfectivoToolStripMenuItem, Me.DepositoABancoToolStripMenuItem, Me.CierreParcialToolStripMenuItem})
        Me.CajaToolStripMenuItem.Image = Global.PrendarioHome.My.Resources.Resources.Coin_C_512_48
        Me.CajaToolStripMenuItem.Name = "CajaToolStripMenuItem"
        Me.CajaToolStripMenuItem.Size = New System.Drawing.Size(168, 38)
        Me.CajaToolStripMenuItem.Text = "Caja"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1230, 100)
        Me.Panel1.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox1.Image = Global.PrendarioHome.My.Resources.Resources.net_prendario
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(338, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ShowConsole
        '
        Me.ShowConsole.BackColor = System.Drawing.Color.LightGray
        Me.ShowConsole.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ShowConsole.Location = New System.Drawing.Point(0, 543)
        Me.ShowConsole.Name = "ShowConsole"
        Me.ShowConsole.Size = New System.Drawing.Size(1230, 20)
        Me.ShowConsole.TabIndex = 0
        Me.ShowConsole.Text = ">>"
        Me.ShowConsole.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ConsoleDebug
        '
        Me.ConsoleDebug.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ConsoleDebug.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ConsoleDebug.Location = New System.Drawing.Point(10, 10)
        Me.ConsoleDebug.Name = "ConsoleDebug"
        Me.ConsoleDebug.Size = New System.Drawing.Size(1210, 125)
        Me.ConsoleDebug.TabIndex = 0
        Me.ConsoleDebug.Text = ""
        '
        'VerActividadToolStripMenuItem
        '
        Me.VerActividadToolStripMenuItem.Name = "VerActividadToolStripMenuItem"
        Me.VerActividadToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.VerActividadToolStripMenuItem.Text = "Ver Actividad"
        '
        'InicioDeCajaToolStripMenuItem
        '
        Me.InicioDeCajaToolStripMenuItem.Name = "InicioDeCajaToolStripMenuItem"
        Me.InicioDeCajaToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.InicioDeCajaToolStripMenuItem.Text = "Inicio de Caja"
        '
        'CierreDeCajaToolStripMenuItem
        '
        Me.CierreDeCajaToolStripMenuItem.Name = "CierreDeCajaToolStripMenuItem"
        Me.CierreDeCajaToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CierreDeCajaToolStripMenuItem.Text = "Cierre de Caja"
        '
        'GastoEnEfectivoToolStripMenuItem
        '
        Me.GastoEnEfectivoToolStripMenuItem.Name = "GastoEnEfectivoToolStripMenuItem"
        Me.GastoEnEfectivoToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.GastoEnEfectivoToolStripMenuItem.Text = "Gasto en Efectivo"
        '
        'DepositoABancoToolStripMenuItem
        '
        Me.DepositoABancoToolStripMenuItem.Name = "DepositoABancoToolStripMenuItem"
        Me.DepositoABancoToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.DepositoABancoToolStripMenuItem.Text = "Deposito A Banco"
        '
        'CierreParcialToolStripMenuItem
        '
        Me.CierreParcialToolStripMenuItem.Name = "CierreParcialToolStripMenuItem"
        Me.CierreParcialToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CierreParcialToolStripMenuItem.Text = "Cierre Parcial"
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1230, 712)
        Me.Controls.Add(Me.MainContainer)
        Me.Name = "MainWindow"
        Me.Text = "User ::: Sistema Prendario"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainContainer.Panel1.ResumeLayout(False)
        Me.MainContainer.Panel1.PerformLayout()
        Me.MainContainer.Panel2.ResumeLayout(False)
        CType(Me.MainContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainContainer.ResumeLayout(False)
        Me.MainMenu.ResumeLayout(False)
        Me.MainMenu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ShowConsole As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MainMenu As System.Windows.Forms.ToolStrip
    Friend WithEvents btnHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContainerMain As System.Windows.Forms.Panel
    Friend WithEvents ConsoleDebug As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents BovedaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DotacionItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerActividadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InicioDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreDeCajaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GastoEnEfectivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DepositoABancoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CierreParcialToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDocument2 As System.Drawing.Printing.PrintDocument
End Class
