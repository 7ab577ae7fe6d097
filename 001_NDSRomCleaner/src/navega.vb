''' <summary>
''' A browser window on the address that the thanks window's LinkLabel1 shows. agradecimientos
''' shows it modally, so closing it returns there.
''' </summary>
Public Class navega
    Private Sub navega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = idioma.lineas()(175)
            WebBrowser1.Navigate(CType(Application.OpenForms("agradecimientos"), agradecimientos).LinkLabel1.Text)
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub
End Class
