<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parametros
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFicheroEasyWeather = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btubeasyweather = New System.Windows.Forms.Button
        Me.ObriFitxer = New System.Windows.Forms.OpenFileDialog
        Me.btGuardar = New System.Windows.Forms.Button
        Me.btSalir = New System.Windows.Forms.Button
        Me.GravarFitxer = New System.Windows.Forms.SaveFileDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtIntervalo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEstacion = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFirma = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtFicheroGenerado = New System.Windows.Forms.TextBox
        Me.btub = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkCU = New System.Windows.Forms.CheckBox
        Me.chkEW = New System.Windows.Forms.CheckBox
        Me.chkST = New System.Windows.Forms.CheckBox
        Me.chkcu19 = New System.Windows.Forms.CheckBox
        Me.chklogs = New System.Windows.Forms.CheckBox
        Me.chklogd = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtFicheroEasyWeather
        '
        Me.txtFicheroEasyWeather.Location = New System.Drawing.Point(196, 76)
        Me.txtFicheroEasyWeather.Name = "txtFicheroEasyWeather"
        Me.txtFicheroEasyWeather.Size = New System.Drawing.Size(305, 20)
        Me.txtFicheroEasyWeather.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(155, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ubicación de EasyWeather.dat"
        '
        'btubeasyweather
        '
        Me.btubeasyweather.Location = New System.Drawing.Point(507, 76)
        Me.btubeasyweather.Name = "btubeasyweather"
        Me.btubeasyweather.Size = New System.Drawing.Size(32, 20)
        Me.btubeasyweather.TabIndex = 2
        Me.btubeasyweather.Text = "..."
        Me.btubeasyweather.UseVisualStyleBackColor = True
        '
        'ObriFitxer
        '
        Me.ObriFitxer.FileName = "ObrirFitxer"
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(469, 352)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 3
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'btSalir
        '
        Me.btSalir.Location = New System.Drawing.Point(377, 352)
        Me.btSalir.Name = "btSalir"
        Me.btSalir.Size = New System.Drawing.Size(75, 23)
        Me.btSalir.TabIndex = 4
        Me.btSalir.Text = "Cancelar"
        Me.btSalir.UseVisualStyleBackColor = True
        '
        'GravarFitxer
        '
        Me.GravarFitxer.FileName = "meteoclimatic.html"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Intervalo Generación (segundos):"
        '
        'txtIntervalo
        '
        Me.txtIntervalo.Location = New System.Drawing.Point(196, 109)
        Me.txtIntervalo.Name = "txtIntervalo"
        Me.txtIntervalo.Size = New System.Drawing.Size(54, 20)
        Me.txtIntervalo.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(103, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Codigo Estación:"
        '
        'txtEstacion
        '
        Me.txtEstacion.Location = New System.Drawing.Point(196, 142)
        Me.txtEstacion.Name = "txtEstacion"
        Me.txtEstacion.Size = New System.Drawing.Size(218, 20)
        Me.txtEstacion.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(125, 178)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Firma (SIG) :"
        '
        'txtFirma
        '
        Me.txtFirma.Location = New System.Drawing.Point(196, 175)
        Me.txtFirma.Name = "txtFirma"
        Me.txtFirma.Size = New System.Drawing.Size(218, 20)
        Me.txtFirma.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(41, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Ubicación Fichero Generado :"
        '
        'txtFicheroGenerado
        '
        Me.txtFicheroGenerado.Location = New System.Drawing.Point(196, 208)
        Me.txtFicheroGenerado.Name = "txtFicheroGenerado"
        Me.txtFicheroGenerado.Size = New System.Drawing.Size(305, 20)
        Me.txtFicheroGenerado.TabIndex = 12
        '
        'btub
        '
        Me.btub.Location = New System.Drawing.Point(507, 208)
        Me.btub.Name = "btub"
        Me.btub.Size = New System.Drawing.Size(32, 20)
        Me.btub.TabIndex = 13
        Me.btub.Text = "..."
        Me.btub.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(24, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(98, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Programa Utilizado:"
        '
        'chkCU
        '
        Me.chkCU.AutoSize = True
        Me.chkCU.Location = New System.Drawing.Point(333, 37)
        Me.chkCU.Name = "chkCU"
        Me.chkCU.Size = New System.Drawing.Size(66, 17)
        Me.chkCU.TabIndex = 17
        Me.chkCU.Text = "Cumulus"
        Me.chkCU.UseVisualStyleBackColor = True
        '
        'chkEW
        '
        Me.chkEW.AutoSize = True
        Me.chkEW.Location = New System.Drawing.Point(196, 37)
        Me.chkEW.Name = "chkEW"
        Me.chkEW.Size = New System.Drawing.Size(90, 17)
        Me.chkEW.TabIndex = 18
        Me.chkEW.Text = "EasyWeather"
        Me.chkEW.UseVisualStyleBackColor = True
        '
        'chkST
        '
        Me.chkST.AutoSize = True
        Me.chkST.Location = New System.Drawing.Point(201, 292)
        Me.chkST.Name = "chkST"
        Me.chkST.Size = New System.Drawing.Size(256, 17)
        Me.chkST.TabIndex = 19
        Me.chkST.Text = "Envio utilizando el módulo de Start Meteoclimatic"
        Me.chkST.UseVisualStyleBackColor = True
        '
        'chkcu19
        '
        Me.chkcu19.AutoSize = True
        Me.chkcu19.Location = New System.Drawing.Point(201, 246)
        Me.chkcu19.Name = "chkcu19"
        Me.chkcu19.Size = New System.Drawing.Size(282, 17)
        Me.chkcu19.TabIndex = 20
        Me.chkcu19.Text = "Utilizar promedio de la direccion del viento de Cumulus"
        Me.chkcu19.UseVisualStyleBackColor = True
        '
        'chklogs
        '
        Me.chklogs.AutoSize = True
        Me.chklogs.Location = New System.Drawing.Point(201, 269)
        Me.chklogs.Name = "chklogs"
        Me.chklogs.Size = New System.Drawing.Size(57, 17)
        Me.chklogs.TabIndex = 21
        Me.chklogs.Text = "Simple"
        Me.chklogs.UseVisualStyleBackColor = True
        '
        'chklogd
        '
        Me.chklogd.AutoSize = True
        Me.chklogd.Location = New System.Drawing.Point(343, 269)
        Me.chklogd.Name = "chklogd"
        Me.chklogd.Size = New System.Drawing.Size(71, 17)
        Me.chklogd.TabIndex = 22
        Me.chklogd.Text = "Detallado"
        Me.chklogd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(136, 270)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(52, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Registro :"
        '
        'Parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 392)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chklogd)
        Me.Controls.Add(Me.chklogs)
        Me.Controls.Add(Me.chkcu19)
        Me.Controls.Add(Me.chkST)
        Me.Controls.Add(Me.chkEW)
        Me.Controls.Add(Me.chkCU)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btub)
        Me.Controls.Add(Me.txtFicheroGenerado)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtFirma)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEstacion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtIntervalo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btSalir)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.btubeasyweather)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFicheroEasyWeather)
        Me.Name = "Parametros"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parámetros"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFicheroEasyWeather As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btubeasyweather As System.Windows.Forms.Button
    Friend WithEvents ObriFitxer As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btSalir As System.Windows.Forms.Button
    Protected WithEvents GravarFitxer As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIntervalo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEstacion As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtFirma As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFicheroGenerado As System.Windows.Forms.TextBox
    Friend WithEvents btub As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkCU As System.Windows.Forms.CheckBox
    Friend WithEvents chkEW As System.Windows.Forms.CheckBox
    Friend WithEvents chkST As System.Windows.Forms.CheckBox
    Friend WithEvents chkcu19 As System.Windows.Forms.CheckBox
    Friend WithEvents chklogs As System.Windows.Forms.CheckBox
    Friend WithEvents chklogd As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
