''' <summary>
''' The program's name, version and author, from the menu's About item.
''' </summary>
Public Class about
    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lineas() As String = idioma.lineas()
            Me.Text = lineas(3)
            Label1.Text = lineas(0)
            Label2.Text = lineas(1)
            Label3.Text = lineas(4)
            Label4.Text = lineas(5) & " DevAutor (Nombre Apellido)"
            Button1.Text = lineas(6)
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Closing is all it does, since the window holds no state to save.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
