Imports Microsoft.Win32

''' <summary>
''' Shown once by Form1.agra_shower on the first run. Accept writes the chosen folder to
''' ExtractDir; a blank one makes Button1_Click put each cleaned ROM beside its source.
''' </summary>
Public Class extractfold
    ''' <summary>
    ''' The box starts with the ExtractDir already stored, so accepting without browsing writes the
    ''' same value back. A missing registry key makes rkey Nothing, and the exception goes to
    ''' muestra_error, which exits the application.
    ''' </summary>
    Private Sub extractfold_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lineas() As String = idioma.lineas()
            Me.Text = lineas(102)
            Label1.Text = lineas(103)
            Label2.Text = lineas(104)
            Button1.Text = lineas(105)
            Button2.Text = lineas(106)
            FolderBrowserDialog1.Description = lineas(103)
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner")
            TextBox1.Text = rkey.GetValue("ExtractDir")
            rkey.Close()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Browsing only fills the text box and writes nothing until Button2; cancelling the dialog
    ''' keeps the previous text.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            ' The key is opened with write access here, unlike the read-only open in the load. The
            ' text is stored exactly as typed, with no check that the folder exists.
            Dim slave As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            slave.SetValue("ExtractDir", TextBox1.Text)
            slave.Close()
            Me.Close()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub
End Class
