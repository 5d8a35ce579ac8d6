''' <summary>
''' Settings form that loads and saves the station program's options in Configuracion.ini, in the
''' application's startup folder, under the "settings" section. Load copies stored values into the
''' controls, and Guardar writes the controls back through funcions.SetIniSettings. Paired check
''' boxes (CU/EW and logs/logd) act like radio buttons: each handler sets its partner to the
''' opposite state, which raises the partner's handler in turn. Saved values only take effect after
''' the application restarts.
''' </summary>
Public Class Parametros

    ''' <summary>
    ''' Lets the user browse for the EasyWeather data file (or realtime.txt in CU mode), starting in
    ''' Program Files; the path is copied only if the dialog returns OK.
    ''' </summary>
    Private Sub btubeasyweather_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btubeasyweather.Click
        ObriFitxer.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        If ObriFitxer.ShowDialog() = DialogResult.OK Then txtFicheroEasyWeather.Text = ObriFitxer.FileName
    End Sub

    Private Sub Parametros_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If the ini file is missing, nothing is read and the controls keep their designer
        ' defaults.
        Dim fileini As String = Application.StartupPath & "\Configuracion.ini"
        If My.Computer.FileSystem.FileExists(fileini) Then
            txtFicheroEasyWeather.Text = funcions.GetIniSetting("FicheroEasyweather", fileini, "settings")
            ' EW is checked first as the default program, so a missing or unknown "Programa" value
            ' still leaves EW selected.
            chkEW.Checked = True
            If (funcions.GetIniSetting("StarMeteoclimatic", fileini, "settings") = "S") Then chkST.Checked = True
            If (funcions.GetIniSetting("Programa", fileini, "settings") = "EW") Then chkEW.Checked = True
            ' Checking CU fires chkCU_CheckedChanged, which unchecks EW and relabels the path
            ' field for realtime.txt.
            If (funcions.GetIniSetting("Programa", fileini, "settings") = "CU") Then chkCU.Checked = True
            If (funcions.GetIniSetting("log", fileini, "settings") = "S") Then chklogs.Checked = True
            If (funcions.GetIniSetting("log", fileini, "settings") = "D") Then chklogd.Checked = True
            If (funcions.GetIniSetting("PromedioCumulus", fileini, "settings") = "S") Then chkcu19.Checked = True

            ' This runs after chkST may have forced the interval to 900, so the stored Intervalo
            ' value replaces it while the box stays disabled.
            txtIntervalo.Text = funcions.GetIniSetting("Intervalo", fileini, "settings")
            txtEstacion.Text = funcions.GetIniSetting("CODEstacion", fileini, "settings")
            txtFirma.Text = funcions.GetIniSetting("Firma", fileini, "settings")
            txtFicheroGenerado.Text = funcions.GetIniSetting("FicheroGeneracion", fileini, "settings")


        End If
    End Sub

    Private Sub btGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGuardar.Click
        Dim fileini As String = Application.StartupPath & "\Configuracion.ini"

        ' The CU/EW handlers keep exactly one of the pair checked, so one of these two lines
        ' writes Programa.
        If chkCU.Checked Then funcions.SetIniSettings("Programa", "CU", fileini, "settings")
        If chkEW.Checked Then funcions.SetIniSettings("Programa", "EW", fileini, "settings")
        ' The log key is written only when one of its boxes is checked; if neither is, the
        ' previous value stays in the file.
        If chklogs.Checked Then funcions.SetIniSettings("log", "S", fileini, "settings")
        If chklogd.Checked Then funcions.SetIniSettings("log", "D", fileini, "settings")
        ' PromedioCumulus and StarMeteoclimatic are always written, as "S" when checked and "N"
        ' otherwise.
        If chkcu19.Checked Then funcions.SetIniSettings("PromedioCumulus", "S", fileini, "settings")
        If Not chkcu19.Checked Then funcions.SetIniSettings("PromedioCumulus", "N", fileini, "settings")
        If chkST.Checked Then funcions.SetIniSettings("StarMeteoclimatic", "S", fileini, "settings")
        If Not chkST.Checked Then funcions.SetIniSettings("StarMeteoclimatic", "N", fileini, "settings")
        funcions.SetIniSettings("FicheroEasyweather", txtFicheroEasyWeather.Text, fileini, "settings")
        funcions.SetIniSettings("Intervalo", txtIntervalo.Text, fileini, "settings")
        funcions.SetIniSettings("FicheroGeneracion", txtFicheroGenerado.Text, fileini, "settings")
        funcions.SetIniSettings("CODEstacion", txtEstacion.Text, fileini, "settings")
        funcions.SetIniSettings("Firma", txtFirma.Text, fileini, "settings")
        ' The form closes before the message appears, which tells the user a restart is needed to
        ' apply the settings.
        Me.Close()
        MsgBox("Es Necesario Reiniciar la aplicación !", vbInformation, "AVISO")
    End Sub

    Private Sub btSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSalir.Click
        Me.Close()
    End Sub

    Private Sub btub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btub.Click
        ' The save dialog for the generated file starts in the fixed folder c:\meteoclimatic.
        GravarFitxer.InitialDirectory = "c:\meteoclimatic"
        If GravarFitxer.ShowDialog() = DialogResult.OK Then txtFicheroGenerado.Text = GravarFitxer.FileName
    End Sub

    Private Sub chkCU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCU.CheckedChanged
        If chkCU.Checked Then
            chkEW.Checked = False
            ' Label1 names the input file the chosen program expects: realtime.txt for CU,
            ' EasyWeather.dat for EW.
            Label1.Text = "Ubicación del fichero realtime.txt"
        End If
        If Not chkCU.Checked Then
            chkEW.Checked = True
            Label1.Text = "Ubicación de EasyWeather.dat"
        End If

    End Sub

    Private Sub chkEW_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEW.CheckedChanged
        If chkEW.Checked Then
            chkCU.Checked = False
            Label1.Text = "Ubicación de EasyWeather.dat"
        End If
        If Not chkEW.Checked Then
            chkCU.Checked = True
            Label1.Text = "Ubicación del fichero realtime.txt"
        End If
    End Sub

    Private Sub chkST_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkST.CheckedChanged
        If chkST.Checked Then
            ' With StarMeteoclimatic on, the interval is fixed at 900 (the integer is converted to
            ' the text "900") and cannot be edited. Unchecking it unlocks the box but keeps the
            ' value.
            txtIntervalo.Text = 900
            txtIntervalo.Enabled = False
        Else
            txtIntervalo.Enabled = True
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub chklogs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklogs.CheckedChanged
        ' Checking or unchecking either log box flips the other, so the two boxes normally show
        ' opposite states.
        If chklogs.Checked Then
            chklogd.Checked = False
        Else
            chklogd.Checked = True
        End If
    End Sub

    Private Sub chklogd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklogd.CheckedChanged
        If chklogd.Checked Then
            chklogs.Checked = False
        Else
            chklogs.Checked = True
        End If
    End Sub
End Class
