<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BuscaCliente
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.FindPanel = New System.Windows.Forms.Panel()
        Me.txtRead = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GridClientes = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.FindPanel.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.GridClientes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CloseButton)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(586, 25)
        Me.Panel1.TabIndex = 0
        '
        'CloseButton
        '
        Me.CloseButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.CloseButton.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.CloseButton.FlatAppearance.BorderSize = 0
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Location = New System.Drawing.Point(547, 0)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(37, 23)
        Me.CloseButton.TabIndex = 0
        Me.CloseButton.Text = "X"
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'FindPanel
        '
        Me.FindPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FindPanel.Controls.Add(Me.txtRead)
        Me.FindPanel.Controls.Add(Me.Label1)
        Me.FindPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FindPanel.Location = New System.Drawing.Point(0, 453)
        Me.FindPanel.Name = "FindPanel"
        Me.FindPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.FindPanel.Size = New System.Drawing.Size(586, 41)
        Me.FindPanel.TabIndex = 1
        '
        'txtRead
        '
        Me.txtRead.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRead.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtRead.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRead.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRead.Location = New System.Drawing.Point(32, 3)
        Me.txtRead.Name = "txtRead"
        Me.txtRead.Size = New System.Drawing.Size(549, 32)
        Me.txtRead.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = ">>"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GridClientes)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10)
        Me.Panel2.Size = New System.Drawing.Size(586, 428)
        Me.Panel2.TabIndex = 2
        '
        'GridClientes
        '
        Me.GridClientes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridClientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridClientes.Location = New System.Drawing.Point(10, 10)
        Me.GridClientes.MultiSelect = False
        Me.GridClientes.Name = "GridClientes"
        Me.GridClientes.ReadOnly = True
        Me.GridClientes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridClientes.Size = New System.Drawing.Size(566, 408)
        Me.GridClientes.TabIndex = 3
        '
        'BuscaCliente
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(586, 494)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.FindPanel)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "BuscaCliente"
        Me.Text = "BuscaCliente"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.FindPanel.ResumeLayout(False)
        Me.FindPanel.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.GridClientes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents FindPanel As System.Windows.Forms.Panel
    Friend WithEvents txtRead As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GridClientes As System.Windows.Forms.DataGridView
End Class
