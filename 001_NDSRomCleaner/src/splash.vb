''' <summary>
''' Shown modally by Form1.make_claves1 while ShowSplash is "1". It closes itself when Timer1
''' ticks, so start-up goes on.
''' </summary>
Public Class splash
    Private Sub splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lineas() As String = idioma.lineas()
            Label1.Text = lineas(0)
            Label2.Text = lineas(1)
            Label3.Text = lineas(2)
            Timer1.Start()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
