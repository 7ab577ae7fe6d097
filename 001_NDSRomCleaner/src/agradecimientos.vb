' Fills a window's captions and credit labels with text from a language file, and opens the navega
' dialog from a link or a picture. The file path is the CurLang value under
' HKEY_LOCAL_MACHINE\Software\NDS ROM Cleaner, appended to the Language folder beside the
' executable. Each method reads the registry and the file again, so no text is kept between calls.
' If opening the dialog throws, the handler shows the error with a localized line and closes the
' whole program.
Imports System.IO
Imports Microsoft.Win32
Public Class agradecimientos
    ''' <summary>
    ''' Runs from the Load handler, so the captions are set before the form first appears. The file
    ''' must exist and hold at least 85 lines, since index 84 is the highest one read.
    ''' </summary>
    Private Sub primarylang()

        '/////////////////////////////////////////////////////////////////
        '/////////////////////Cargar Lenguajes////////////////////////////
        '/////////////////////////////////////////////////////////////////
        Dim regkey As RegistryKey
        Dim CurrentLang As String
        Dim ArchiveLanguaje As String
        regkey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        CurrentLang = regkey.GetValue("CurLang") 'Lee el registry del Cleaner
        regkey.Close()

        ArchiveLanguaje = Application.StartupPath & "\Language\" & CurrentLang

        Dim sFichero As String = ArchiveLanguaje
        Dim Reader As IO.StreamReader
        Reader = New IO.StreamReader(sFichero)
        Dim contenido As String = Reader.ReadToEnd
        Reader.Close()
        ' Split on CRLF gives zero-based indexes, so lineas(14) is the file's 15th line. A file
        ' with bare LF endings splits into a single element.
        Dim lineas() As String = Split(contenido, vbCrLf)

        '//////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////

        Me.Text = lineas(14)
        GroupBox1.Text = lineas(14)
        Me.Label1.Text = lineas(80)
        Me.Label3.Text = lineas(82)
        Me.sized.Text = lineas(14) & ":"
        Me.agsx1.Text = "Tester01, Tester02, Tester03, Tester04, Tester05, Tester06, Tester07, Tester08, Tester09, Tester10, Tester11, Tester12, Tester13,"
        Me.agsx2.Text = "Tester14, Tester15, Tester16, ..."
        ' Line index 84 is a prefix placed before the developer credit.
        Me.Label5.Text = lineas(84) & " DevAutor (Nombre Apellido)"
    End Sub
    Private Sub agradecimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        primarylang()
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' ShowDialog is modal, so this handler waits until the navega dialog closes. Any
            ' exception from creating or showing it goes to the Catch block.
            Dim navegador As New navega
            navegador.ShowDialog()
        Catch ex As Exception
            '/////////////////////////////////////////////////////////////////
            '/////////////////////Cargar Lenguajes////////////////////////////
            '/////////////////////////////////////////////////////////////////
            Dim regkey As RegistryKey
            Dim CurrentLang As String
            Dim ArchiveLanguaje As String
            regkey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            CurrentLang = regkey.GetValue("CurLang") 'Lee el registry del Cleaner
            regkey.Close()

            ArchiveLanguaje = Application.StartupPath & "\Language\" & CurrentLang
            ' Without its language file there is no text for the message, so the program only
            ' closes, as Form1_Load does.
            If File.Exists(ArchiveLanguaje) = False Then
                Application.Exit()
                ' Application.Exit only asks the message loops to end and then returns, so Exit
                ' Sub is what keeps the code below from opening a file that is absent.
                Exit Sub
            End If

            Dim sFichero As String = ArchiveLanguaje
            Dim Reader As IO.StreamReader
            Reader = New IO.StreamReader(sFichero)
            Dim contenido As String = Reader.ReadToEnd
            Reader.Close()
            Dim lineas() As String = Split(contenido, vbCrLf)

            '//////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            MsgBox("Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & lineas(52), MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Works the same way as the link handler, so clicking the picture opens the same dialog and
    ''' fails the same way.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            Dim navegador As New navega
            navegador.ShowDialog()
        Catch ex As Exception

            '/////////////////////////////////////////////////////////////////
            '/////////////////////Cargar Lenguajes////////////////////////////
            '/////////////////////////////////////////////////////////////////
            Dim regkey As RegistryKey
            Dim CurrentLang As String
            Dim ArchiveLanguaje As String
            regkey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            CurrentLang = regkey.GetValue("CurLang") 'Lee el registry del Cleaner
            regkey.Close()

            ArchiveLanguaje = Application.StartupPath & "\Language\" & CurrentLang
            If File.Exists(ArchiveLanguaje) = False Then
                Application.Exit()
                Exit Sub
            End If

            Dim sFichero As String = ArchiveLanguaje
            Dim Reader As IO.StreamReader
            Reader = New IO.StreamReader(sFichero)
            Dim contenido As String = Reader.ReadToEnd
            Reader.Close()
            Dim lineas() As String = Split(contenido, vbCrLf)

            '//////////////////////////////////////////////////////////////////
            '//////////////////////////////////////////////////////////////////
            MsgBox("Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & lineas(52), MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub
End Class
