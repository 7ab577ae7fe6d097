Imports Microsoft.Win32

''' <summary>
''' The totals that Form1.Button1_Click keeps: Cleans (ROMs cleaned) and Space (MBs saved).
''' </summary>
Public Class estadistikas
    ''' <summary>
    ''' Cleans and Space are read from the registry each time the window opens, so the totals are
    ''' those of the last finished clean. If the key is missing, rkey is Nothing and the GetValue
    ''' call throws, which goes to muestra_error and exits the application.
    ''' </summary>
    Private Sub estadistikas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lineas() As String = idioma.lineas()
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner")
            Me.Text = lineas(65)
            Label1.Text = lineas(66)
            Label2.Text = rkey.GetValue("Cleans")
            Label3.Text = lineas(67)
            Label4.Text = rkey.GetValue("Space") & " " & lineas(68)
            Button1.Text = lineas(6)
            rkey.Close()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
