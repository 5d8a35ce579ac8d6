''' <summary>
''' Shows the main form's caption as the title and the application's version, and closes itself when
''' the accept button is clicked.
''' </summary>
Public Class About

    Private Sub About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitulo.Text = Principal.Text
        lblVersion.Text = "Versión " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAceptar.Click
        Me.Close()
    End Sub
End Class
