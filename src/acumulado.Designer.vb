<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class acumulado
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtDiaViento = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDiaLluvia = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtDiaPresMin = New System.Windows.Forms.TextBox()
        Me.txtDiaPresMax = New System.Windows.Forms.TextBox()
        Me.txtDiaHumMin = New System.Windows.Forms.TextBox()
        Me.txtDiaHumMax = New System.Windows.Forms.TextBox()
        Me.txtDiaTempMin = New System.Windows.Forms.TextBox()
        Me.txtDiaTempMax = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtMesLluvia = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMesPresMin = New System.Windows.Forms.TextBox()
        Me.txtMesPresMax = New System.Windows.Forms.TextBox()
        Me.txtMesHumMin = New System.Windows.Forms.TextBox()
        Me.txtMesHumMax = New System.Windows.Forms.TextBox()
        Me.txtMesTempMin = New System.Windows.Forms.TextBox()
        Me.txtMesTempMax = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMes = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtAñoLluvia = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAñoPresMin = New System.Windows.Forms.TextBox()
        Me.txtAñoPresMax = New System.Windows.Forms.TextBox()
        Me.txtAñoHumMin = New System.Windows.Forms.TextBox()
        Me.txtAñoHumMax = New System.Windows.Forms.TextBox()
        Me.txtAñoTempMin = New System.Windows.Forms.TextBox()
        Me.txtAñoTempMax = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAño = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btGuardar = New System.Windows.Forms.Button()
        Me.btSalir = New System.Windows.Forms.Button()
        Me.txtDiaRacha = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtMesRacha = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtAñoRacha = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(1, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(424, 187)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtDiaRacha)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtDiaViento)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtDiaLluvia)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txtDiaPresMin)
        Me.TabPage1.Controls.Add(Me.txtDiaPresMax)
        Me.TabPage1.Controls.Add(Me.txtDiaHumMin)
        Me.TabPage1.Controls.Add(Me.txtDiaHumMax)
        Me.TabPage1.Controls.Add(Me.txtDiaTempMin)
        Me.TabPage1.Controls.Add(Me.txtDiaTempMax)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtdia)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(416, 161)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dia"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtDiaViento
        '
        Me.txtDiaViento.Location = New System.Drawing.Point(331, 96)
        Me.txtDiaViento.Name = "txtDiaViento"
        Me.txtDiaViento.Size = New System.Drawing.Size(57, 20)
        Me.txtDiaViento.TabIndex = 32
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(275, 99)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 31
        Me.Label25.Text = "Viento"
        '
        'txtDiaLluvia
        '
        Me.txtDiaLluvia.Location = New System.Drawing.Point(331, 70)
        Me.txtDiaLluvia.Name = "txtDiaLluvia"
        Me.txtDiaLluvia.Size = New System.Drawing.Size(57, 20)
        Me.txtDiaLluvia.TabIndex = 30
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(328, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Acumulado"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(275, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Lluvia"
        '
        'txtDiaPresMin
        '
        Me.txtDiaPresMin.Location = New System.Drawing.Point(180, 122)
        Me.txtDiaPresMin.Name = "txtDiaPresMin"
        Me.txtDiaPresMin.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaPresMin.TabIndex = 27
        '
        'txtDiaPresMax
        '
        Me.txtDiaPresMax.Location = New System.Drawing.Point(112, 122)
        Me.txtDiaPresMax.Name = "txtDiaPresMax"
        Me.txtDiaPresMax.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaPresMax.TabIndex = 26
        '
        'txtDiaHumMin
        '
        Me.txtDiaHumMin.Location = New System.Drawing.Point(180, 96)
        Me.txtDiaHumMin.Name = "txtDiaHumMin"
        Me.txtDiaHumMin.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaHumMin.TabIndex = 25
        '
        'txtDiaHumMax
        '
        Me.txtDiaHumMax.Location = New System.Drawing.Point(112, 96)
        Me.txtDiaHumMax.Name = "txtDiaHumMax"
        Me.txtDiaHumMax.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaHumMax.TabIndex = 24
        '
        'txtDiaTempMin
        '
        Me.txtDiaTempMin.Location = New System.Drawing.Point(180, 70)
        Me.txtDiaTempMin.Name = "txtDiaTempMin"
        Me.txtDiaTempMin.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaTempMin.TabIndex = 23
        '
        'txtDiaTempMax
        '
        Me.txtDiaTempMax.Location = New System.Drawing.Point(112, 70)
        Me.txtDiaTempMax.Name = "txtDiaTempMax"
        Me.txtDiaTempMax.Size = New System.Drawing.Size(48, 20)
        Me.txtDiaTempMax.TabIndex = 22
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(186, 42)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Mínimo"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(117, 42)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(43, 13)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Máximo"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(50, 125)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 13)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Presión"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(39, 99)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Humedad"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(67, 13)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Temperatura"
        '
        'txtdia
        '
        Me.txtdia.Location = New System.Drawing.Point(112, 13)
        Me.txtdia.Name = "txtdia"
        Me.txtdia.Size = New System.Drawing.Size(48, 20)
        Me.txtdia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(47, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Dia Actual:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtMesRacha)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.txtMesLluvia)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtMesPresMin)
        Me.TabPage2.Controls.Add(Me.txtMesPresMax)
        Me.TabPage2.Controls.Add(Me.txtMesHumMin)
        Me.TabPage2.Controls.Add(Me.txtMesHumMax)
        Me.TabPage2.Controls.Add(Me.txtMesTempMin)
        Me.TabPage2.Controls.Add(Me.txtMesTempMax)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtMes)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(416, 161)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Mes"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtMesLluvia
        '
        Me.txtMesLluvia.Location = New System.Drawing.Point(331, 78)
        Me.txtMesLluvia.Name = "txtMesLluvia"
        Me.txtMesLluvia.Size = New System.Drawing.Size(57, 20)
        Me.txtMesLluvia.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(328, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "Acumulado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(275, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Lluvia"
        '
        'txtMesPresMin
        '
        Me.txtMesPresMin.Location = New System.Drawing.Point(180, 130)
        Me.txtMesPresMin.Name = "txtMesPresMin"
        Me.txtMesPresMin.Size = New System.Drawing.Size(48, 20)
        Me.txtMesPresMin.TabIndex = 27
        '
        'txtMesPresMax
        '
        Me.txtMesPresMax.Location = New System.Drawing.Point(112, 130)
        Me.txtMesPresMax.Name = "txtMesPresMax"
        Me.txtMesPresMax.Size = New System.Drawing.Size(48, 20)
        Me.txtMesPresMax.TabIndex = 26
        '
        'txtMesHumMin
        '
        Me.txtMesHumMin.Location = New System.Drawing.Point(180, 104)
        Me.txtMesHumMin.Name = "txtMesHumMin"
        Me.txtMesHumMin.Size = New System.Drawing.Size(48, 20)
        Me.txtMesHumMin.TabIndex = 25
        '
        'txtMesHumMax
        '
        Me.txtMesHumMax.Location = New System.Drawing.Point(112, 104)
        Me.txtMesHumMax.Name = "txtMesHumMax"
        Me.txtMesHumMax.Size = New System.Drawing.Size(48, 20)
        Me.txtMesHumMax.TabIndex = 24
        '
        'txtMesTempMin
        '
        Me.txtMesTempMin.Location = New System.Drawing.Point(180, 78)
        Me.txtMesTempMin.Name = "txtMesTempMin"
        Me.txtMesTempMin.Size = New System.Drawing.Size(48, 20)
        Me.txtMesTempMin.TabIndex = 23
        '
        'txtMesTempMax
        '
        Me.txtMesTempMax.Location = New System.Drawing.Point(112, 78)
        Me.txtMesTempMax.Name = "txtMesTempMax"
        Me.txtMesTempMax.Size = New System.Drawing.Size(48, 20)
        Me.txtMesTempMax.TabIndex = 22
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(186, 50)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Mínimo"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(117, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Máximo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(50, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "Presión"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(39, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Humedad"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 81)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Temperatura"
        '
        'txtMes
        '
        Me.txtMes.Location = New System.Drawing.Point(112, 16)
        Me.txtMes.Name = "txtMes"
        Me.txtMes.Size = New System.Drawing.Size(48, 20)
        Me.txtMes.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(35, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Mes Actual:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtAñoRacha)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.txtAñoLluvia)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.txtAñoPresMin)
        Me.TabPage3.Controls.Add(Me.txtAñoPresMax)
        Me.TabPage3.Controls.Add(Me.txtAñoHumMin)
        Me.TabPage3.Controls.Add(Me.txtAñoHumMax)
        Me.TabPage3.Controls.Add(Me.txtAñoTempMin)
        Me.TabPage3.Controls.Add(Me.txtAñoTempMax)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txtAño)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(416, 161)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Año"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtAñoLluvia
        '
        Me.txtAñoLluvia.Location = New System.Drawing.Point(331, 76)
        Me.txtAñoLluvia.Name = "txtAñoLluvia"
        Me.txtAñoLluvia.Size = New System.Drawing.Size(57, 20)
        Me.txtAñoLluvia.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(328, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Acumulado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(275, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Lluvia"
        '
        'txtAñoPresMin
        '
        Me.txtAñoPresMin.Location = New System.Drawing.Point(180, 128)
        Me.txtAñoPresMin.Name = "txtAñoPresMin"
        Me.txtAñoPresMin.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoPresMin.TabIndex = 13
        '
        'txtAñoPresMax
        '
        Me.txtAñoPresMax.Location = New System.Drawing.Point(112, 128)
        Me.txtAñoPresMax.Name = "txtAñoPresMax"
        Me.txtAñoPresMax.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoPresMax.TabIndex = 12
        '
        'txtAñoHumMin
        '
        Me.txtAñoHumMin.Location = New System.Drawing.Point(180, 102)
        Me.txtAñoHumMin.Name = "txtAñoHumMin"
        Me.txtAñoHumMin.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoHumMin.TabIndex = 11
        '
        'txtAñoHumMax
        '
        Me.txtAñoHumMax.Location = New System.Drawing.Point(112, 102)
        Me.txtAñoHumMax.Name = "txtAñoHumMax"
        Me.txtAñoHumMax.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoHumMax.TabIndex = 10
        '
        'txtAñoTempMin
        '
        Me.txtAñoTempMin.Location = New System.Drawing.Point(180, 76)
        Me.txtAñoTempMin.Name = "txtAñoTempMin"
        Me.txtAñoTempMin.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoTempMin.TabIndex = 9
        '
        'txtAñoTempMax
        '
        Me.txtAñoTempMax.Location = New System.Drawing.Point(112, 76)
        Me.txtAñoTempMax.Name = "txtAñoTempMax"
        Me.txtAñoTempMax.Size = New System.Drawing.Size(48, 20)
        Me.txtAñoTempMax.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(186, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Mínimo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Máximo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(50, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Presión"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(39, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Humedad"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(25, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Temperatura"
        '
        'txtAño
        '
        Me.txtAño.Location = New System.Drawing.Point(98, 14)
        Me.txtAño.Name = "txtAño"
        Me.txtAño.Size = New System.Drawing.Size(48, 20)
        Me.txtAño.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Año Actual:"
        '
        'btGuardar
        '
        Me.btGuardar.Location = New System.Drawing.Point(255, 206)
        Me.btGuardar.Name = "btGuardar"
        Me.btGuardar.Size = New System.Drawing.Size(75, 23)
        Me.btGuardar.TabIndex = 1
        Me.btGuardar.Text = "Guardar"
        Me.btGuardar.UseVisualStyleBackColor = True
        '
        'btSalir
        '
        Me.btSalir.Location = New System.Drawing.Point(336, 206)
        Me.btSalir.Name = "btSalir"
        Me.btSalir.Size = New System.Drawing.Size(75, 23)
        Me.btSalir.TabIndex = 2
        Me.btSalir.Text = "Cancelar"
        Me.btSalir.UseVisualStyleBackColor = True
        '
        'txtDiaRacha
        '
        Me.txtDiaRacha.Location = New System.Drawing.Point(331, 125)
        Me.txtDiaRacha.Name = "txtDiaRacha"
        Me.txtDiaRacha.Size = New System.Drawing.Size(57, 20)
        Me.txtDiaRacha.TabIndex = 34
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(275, 128)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(39, 13)
        Me.Label26.TabIndex = 33
        Me.Label26.Text = "Racha"
        '
        'txtMesRacha
        '
        Me.txtMesRacha.Location = New System.Drawing.Point(331, 116)
        Me.txtMesRacha.Name = "txtMesRacha"
        Me.txtMesRacha.Size = New System.Drawing.Size(57, 20)
        Me.txtMesRacha.TabIndex = 32
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(275, 119)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(39, 13)
        Me.Label27.TabIndex = 31
        Me.Label27.Text = "Racha"
        '
        'txtAñoRacha
        '
        Me.txtAñoRacha.Location = New System.Drawing.Point(331, 114)
        Me.txtAñoRacha.Name = "txtAñoRacha"
        Me.txtAñoRacha.Size = New System.Drawing.Size(57, 20)
        Me.txtAñoRacha.TabIndex = 18
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(275, 117)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 13)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "Racha"
        '
        'acumulado
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 232)
        Me.Controls.Add(Me.btSalir)
        Me.Controls.Add(Me.btGuardar)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "acumulado"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Max-Min-Acumulados"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdia As System.Windows.Forms.TextBox
    Friend WithEvents txtMes As System.Windows.Forms.TextBox
    Friend WithEvents txtAño As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAñoPresMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAñoPresMax As System.Windows.Forms.TextBox
    Friend WithEvents txtAñoHumMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAñoHumMax As System.Windows.Forms.TextBox
    Friend WithEvents txtAñoTempMin As System.Windows.Forms.TextBox
    Friend WithEvents txtAñoTempMax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAñoLluvia As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDiaLluvia As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDiaPresMin As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaPresMax As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaHumMin As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaHumMax As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaTempMin As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaTempMax As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtMesLluvia As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtMesPresMin As System.Windows.Forms.TextBox
    Friend WithEvents txtMesPresMax As System.Windows.Forms.TextBox
    Friend WithEvents txtMesHumMin As System.Windows.Forms.TextBox
    Friend WithEvents txtMesHumMax As System.Windows.Forms.TextBox
    Friend WithEvents txtMesTempMin As System.Windows.Forms.TextBox
    Friend WithEvents txtMesTempMax As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btGuardar As System.Windows.Forms.Button
    Friend WithEvents btSalir As System.Windows.Forms.Button
    Friend WithEvents txtDiaViento As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtDiaRacha As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtMesRacha As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtAñoRacha As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
