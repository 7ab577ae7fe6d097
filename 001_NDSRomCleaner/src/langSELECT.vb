' Lets the user pick one of the .inf files in the Language folder beside the program and stores
' the choice in the registry as CurLang. Load fills the list with bare names, and Button1 saves
' the name, rereads it and shows a confirmation line from that file.
Imports Microsoft.Win32
Imports System.IO

Public Class langSELECT

    Private Sub langSELECT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListBox1.Items.AddRange(Directory.GetFiles(Application.StartupPath & "\Language"))
        Dim x As Integer = 0
        Dim barras As Integer
        Dim langstr As String
        Dim puntos As Integer
        For x = 0 To ListBox1.Items.Count - 1
            Dim temp As String = ListBox1.Items(x)
            ' Strips the folder and the last dot plus three characters, so
            ' ...\Language\English.inf lists as English; each name must end in such an extension.
            barras = temp.LastIndexOfAny("\/")
            temp = temp.Remove(0, barras + 1)
            puntos = temp.LastIndexOfAny(".")
            langstr = temp.Remove(puntos, 4)
            ListBox1.Items.Item(x) = langstr
        Next
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With nothing selected, SelectedItem is Nothing, which VB compares equal to an empty
        ' string.
        If ListBox1.SelectedItem = "" Then
            MsgBox("Please, first select a language.", MsgBoxStyle.Exclamation, "NDS Rom Cleaner 2.0b")
        Else
            Dim reginic As RegistryKey
            reginic = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            reginic.SetValue("CurLang", ListBox1.SelectedItem & ".inf")
            reginic.Close()
            Dim regcur As RegistryKey
            regcur = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim cur1 As String
            ' Reads back the value just written; registry key names ignore case, so both paths
            ' reach the same key.
            cur1 = regcur.GetValue("CurLang")
            regcur.Close()
            Dim cur2 As String
            cur2 = Application.StartupPath & "\Language\" & cur1
            Dim entrada As StreamReader
            entrada = New StreamReader(cur2)
            Dim final As String
            final = entrada.ReadToEnd
            entrada.Close()
            Dim lineas() As String
            lineas = Split(final, vbCrLf)
            ' Line index 196 of the chosen file, its 197th line, serves as the confirmation text
            ' in the new language.
            MsgBox(lineas(196), MsgBoxStyle.Information, "NDS Rom Cleaner 2.0b")
            ' Closing before disposing ends ShowDialog so that Mono enables the main window again.
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
