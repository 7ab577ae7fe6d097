Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Shows and edits the settings that Form1 reads. Accept writes them under
''' HKLM\Software\NDS Rom Cleaner; Cancel closes without writing. A ticked box is stored as "1",
''' a clear one as "0".
''' </summary>
Public Class mainoptions
    ''' <summary>
    ''' Captions are filled first, then the language list, then the controls from the registry. If
    ''' CurLang is missing, actual is Nothing and its Remove throws; that exception goes to
    ''' muestra_error and ends the application.
    ''' </summary>
    Private Sub mainoptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lineas() As String = idioma.lineas()
            Me.Text = lineas(10)
            Label1.Text = lineas(144)
            Label2.Text = lineas(145)
            Label3.Text = lineas(146)
            CheckBox1.Text = lineas(147)
            CheckBox2.Text = lineas(148)
            CheckBox3.Text = lineas(149)
            CheckBox4.Text = lineas(150)
            CheckBox5.Text = lineas(151)
            CheckBox6.Text = lineas(152)
            Button1.Text = lineas(105)
            Button2.Text = lineas(105)
            Button3.Text = lineas(105)
            Button4.Text = lineas(106)
            Button5.Text = lineas(153)
            OpenFileDialog1.Title = lineas(154)
            FolderBrowserDialog1.Description = lineas(103)

            ' The languages are listed as langSELECT lists them: each file's bare name without
            ' its extension.
            Dim archivo As String
            ' GetFiles returns full paths. The first Remove strips everything up to the last
            ' slash, and the second cuts four characters from the last dot, so
            ' "...\Language\Default.inf" becomes "Default.inf" and then "Default". A file with no
            ' dot makes LastIndexOfAny return -1, so Remove throws, and fewer than three
            ' characters after the dot also make it throw.
            For Each archivo In Directory.GetFiles(Application.StartupPath & "\Language")
                archivo = archivo.Remove(0, archivo.LastIndexOfAny("\/") + 1)
                ComboBox1.Items.Add(archivo.Remove(archivo.LastIndexOfAny("."), 4))
            Next
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner")
            Dim actual As String = rkey.GetValue("CurLang")
            ' The stored name is trimmed the same way, so that it equals one of the items added
            ' above.
            ComboBox1.SelectedItem = actual.Remove(actual.LastIndexOfAny("."), 4)
            TextBox1.Text = rkey.GetValue("ExtractDir")
            TextBox2.Text = rkey.GetValue("Sufix")
            TextBox3.Text = rkey.GetValue("Sound1Media")
            TextBox4.Text = rkey.GetValue("Sound2Media")
            ' Only the exact string "1" ticks a box. "0", any other text or a missing value
            ' (Nothing compares as empty) leaves it clear.
            CheckBox1.Checked = rkey.GetValue("Sorted") = "1"
            CheckBox2.Checked = rkey.GetValue("BalloonTip") = "1"
            CheckBox3.Checked = rkey.GetValue("SentTray") = "1"
            CheckBox4.Checked = rkey.GetValue("ShowSplash") = "1"
            CheckBox5.Checked = rkey.GetValue("Sound1Enabled") = "1"
            CheckBox6.Checked = rkey.GetValue("Sound2Enabled") = "1"
            rkey.Close()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Gives back the "1"/"0" form that the load compares against, so a saved box reads back with
    ''' the same tick.
    ''' </summary>
    Private Function valor(ByVal caja As CheckBox) As String
        If caja.Checked Then Return "1"
        Return "0"
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            ' All eleven values are written from the current controls, so Accept also re-saves the
            ' ones left untouched. CurLang gets back the ".inf" that the list stripped. Each
            ' SetValue takes effect at once, so a failure partway leaves the earlier values
            ' written.
            Dim slave As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            slave.SetValue("CurLang", ComboBox1.SelectedItem & ".inf")
            slave.SetValue("ExtractDir", TextBox1.Text)
            slave.SetValue("Sufix", TextBox2.Text)
            slave.SetValue("Sound1Media", TextBox3.Text)
            slave.SetValue("Sound2Media", TextBox4.Text)
            slave.SetValue("Sorted", valor(CheckBox1))
            slave.SetValue("BalloonTip", valor(CheckBox2))
            slave.SetValue("SentTray", valor(CheckBox3))
            slave.SetValue("ShowSplash", valor(CheckBox4))
            slave.SetValue("Sound1Enabled", valor(CheckBox5))
            slave.SetValue("Sound2Enabled", valor(CheckBox6))
            slave.Close()
            Me.Close()
        Catch ex As Exception
            muestra_error(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancel: nothing has been written since the load, so closing discards every change.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Button2 picks the start sound for TextBox3, Button3 the clean sound for TextBox4.
    ''' </summary>
    Private Sub Sonido_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click
        ' The dialog is shared by both sound buttons, so its name is reset and it does not open on
        ' the other button's pick.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Any sender other than Button2 is taken as Button3.
            If sender Is Button2 Then
                TextBox3.Text = OpenFileDialog1.FileName
            Else
                TextBox4.Text = OpenFileDialog1.FileName
            End If
        End If
    End Sub
End Class
