''' <summary>
''' A browser window on the address that the thanks window's LinkLabel1 shows, named in its title
''' as well. agradecimientos shows it modally, so closing it returns there.
''' </summary>
Public Class navega
    Private Sub navega_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim direccion As String = CType(Application.OpenForms("agradecimientos"), agradecimientos).LinkLabel1.Text
            Me.Text = idioma.lineas()(175) & " - " & direccion
            WebBrowser1.Navigate(direccion)
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub
End Class
