<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Principal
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaximosAcumuladosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AcercaDeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblDiaHora = New System.Windows.Forms.Label()
        Me.lblContador = New System.Windows.Forms.Label()
        Me.lbltitulocontador = New System.Windows.Forms.Label()
        Me.LOG = New System.Windows.Forms.RichTextBox()
        Me.lblPrograma = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.AcercaDeToolStripMenuItem, Me.AyudaToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParametrosToolStripMenuItem, Me.MaximosAcumuladosToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(109, 20)
        Me.ToolStripMenuItem1.Text = "Configuración"
        '
        'ParametrosToolStripMenuItem
        '
        Me.ParametrosToolStripMenuItem.Name = "ParametrosToolStripMenuItem"
        Me.ParametrosToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.ParametrosToolStripMenuItem.Text = "Parámetros"
        '
        'MaximosAcumuladosToolStripMenuItem
        '
        Me.MaximosAcumuladosToolStripMenuItem.Name = "MaximosAcumuladosToolStripMenuItem"
        Me.MaximosAcumuladosToolStripMenuItem.Size = New System.Drawing.Size(216, 22)
        Me.MaximosAcumuladosToolStripMenuItem.Text = "Max-Min-Acumulados"
        '
        'AcercaDeToolStripMenuItem
        '
        Me.AcercaDeToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcercaDeToolStripMenuItem.Name = "AcercaDeToolStripMenuItem"
        Me.AcercaDeToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.AcercaDeToolStripMenuItem.Text = "Acerca de"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'lblDiaHora
        '
        Me.lblDiaHora.AutoSize = True
        Me.lblDiaHora.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiaHora.Location = New System.Drawing.Point(16, 44)
        Me.lblDiaHora.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDiaHora.Name = "lblDiaHora"
        Me.lblDiaHora.Size = New System.Drawing.Size(66, 18)
        Me.lblDiaHora.TabIndex = 2
        Me.lblDiaHora.Text = "Label1"
        '
        'lblContador
        '
        Me.lblContador.AutoSize = True
        Me.lblContador.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblContador.Location = New System.Drawing.Point(731, 44)
        Me.lblContador.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblContador.Name = "lblContador"
        Me.lblContador.Size = New System.Drawing.Size(30, 18)
        Me.lblContador.TabIndex = 3
        Me.lblContador.Text = "30"
        '
        'lbltitulocontador
        '
        Me.lbltitulocontador.AutoSize = True
        Me.lbltitulocontador.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulocontador.Location = New System.Drawing.Point(568, 46)
        Me.lbltitulocontador.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbltitulocontador.Name = "lbltitulocontador"
        Me.lbltitulocontador.Size = New System.Drawing.Size(155, 16)
        Me.lbltitulocontador.TabIndex = 4
        Me.lbltitulocontador.Text = "siguiente generación :"
        '
        'LOG
        '
        Me.LOG.BackColor = System.Drawing.SystemColors.WindowText
        Me.LOG.ForeColor = System.Drawing.Color.White
        Me.LOG.Location = New System.Drawing.Point(0, 65)
        Me.LOG.Name = "LOG"
        Me.LOG.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.ForcedVertical
        Me.LOG.Size = New System.Drawing.Size(784, 339)
        Me.LOG.TabIndex = 5
        Me.LOG.Text = ""
        '
        'lblPrograma
        '
        Me.lblPrograma.AutoSize = True
        Me.lblPrograma.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrograma.ForeColor = System.Drawing.Color.Purple
        Me.lblPrograma.Location = New System.Drawing.Point(568, 24)
        Me.lblPrograma.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPrograma.Name = "lblPrograma"
        Me.lblPrograma.Size = New System.Drawing.Size(66, 18)
        Me.lblPrograma.TabIndex = 6
        Me.lblPrograma.Text = "Label1"
        '
        'Timer2
        '
        Me.Timer2.Interval = 10000
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'Principal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 401)
        Me.Controls.Add(Me.lblPrograma)
        Me.Controls.Add(Me.LOG)
        Me.Controls.Add(Me.lbltitulocontador)
        Me.Controls.Add(Me.lblContador)
        Me.Controls.Add(Me.lblDiaHora)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(800, 3000)
        Me.MinimumSize = New System.Drawing.Size(577, 437)
        Me.Name = "Principal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Generación Fichero Meteoclimatic"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametrosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblDiaHora As System.Windows.Forms.Label
    Friend WithEvents lblContador As System.Windows.Forms.Label
    Friend WithEvents lbltitulocontador As System.Windows.Forms.Label
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOG As System.Windows.Forms.RichTextBox
    Friend WithEvents AcercaDeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaximosAcumuladosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblPrograma As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents AyudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
