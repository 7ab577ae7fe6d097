Imports Microsoft.Win32
Imports System.IO


Public Class ayuda

    Private Sub primarylang()

        Dim filetoread As String        'Path
        Dim textofichero As String 'Texto total del fichero
        Dim lineas() As String 'Array con cada translated

        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim lang As String
        lang = rkey.GetValue("CurLang")
        rkey.Close()

        ' CurLang is appended as is, so it must hold the file name with any extension. For
        ' example, a value of "English.txt" gives StartupPath\Language\English.txt.
        filetoread = Application.StartupPath & "\Language\" & lang

        ' Creamos un objeto StreamReader

        Dim Obj_Stream As StreamReader

        ' Without an explicit encoding, StreamReader decodes as UTF-8 and honors a byte order
        ' mark, so the language files must be UTF-8 or carry a BOM.
        Obj_Stream = New StreamReader(filetoread)

        ' Cargamos todo el fichero en una variable string
        textofichero = Obj_Stream.ReadToEnd

        ' Cerramos el objeto
        Obj_Stream.Close()


        ' Pasamos el texto a un array
        lineas = Split(textofichero, vbNewLine)

        'traducir form
        Me.Text = lineas(85)
        Label8.Text = lineas(85)
        GroupBox1.Text = lineas(86)
        Label1.Text = lineas(87)
        Label2.Text = lineas(88)
        Label3.Text = lineas(89)
        Label4.Text = lineas(90)
        Label5.Text = lineas(91)
        Label6.Text = lineas(92)
        Label7.Text = lineas(93)
        texto.Text = lineas(94)
    End Sub
    ''' <summary>
    ''' Each topic click reads the file again, so a changed CurLang or an edited language file takes
    ''' effect on the next click without reopening the window. Split breaks only on CR+LF. A file
    ''' with LF-only endings or fewer than 96 lines yields too few elements, and the index raises an
    ''' exception that the Catch below handles.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            ' The explanation for Label1.
            texto.Text = lineas(95)

        Catch ex As Exception
            ' The Catch reads the language file again to get the error text.
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            ' Without its language file there is no text for the message, so the program only
            ' closes, as Form1_Load does.
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            ' OkOnly is 0, so the sum is Critical alone: 0 + 16 = 16, one OK button with the stop
            ' icon.
            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            ' Closes every form of the application, not only this window, once the message is
            ' dismissed.
            Application.Exit()
        End Try


    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(96)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(97)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(98)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(99)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(100)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label7.Click
        Try
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            texto.Text = lineas(101)

        Catch ex As Exception
            Dim filetoread As String        'Path
            Dim textofichero As String 'Texto total del fichero
            Dim lineas() As String 'Array con cada translated

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim lang As String
            lang = rkey.GetValue("CurLang")
            rkey.Close()

            filetoread = Application.StartupPath & "\Language\" & lang
            If File.Exists(filetoread) = False Then
                Application.Exit()
                Exit Sub
            End If

            ' Creamos un objeto StreamReader

            Dim Obj_Stream As StreamReader

            Obj_Stream = New StreamReader(filetoread)

            ' Cargamos todo el fichero en una variable string
            textofichero = Obj_Stream.ReadToEnd

            ' Cerramos el objeto
            Obj_Stream.Close()


            ' Pasamos el texto a un array
            lineas = Split(textofichero, vbNewLine)

            Dim Button As MsgBoxStyle
            Dim MsgResult As MsgBoxResult

            Button = MsgBoxStyle.OkOnly + MsgBoxStyle.Critical ' Define buttons.

            MsgResult = MsgBox("Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & lineas(52), Button, "NDS Rom Cleaner 2.0b") ' Display message.

            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The texts are loaded on Load rather than in the constructor, so the designer's placeholder
    ''' "VBlank" texts are replaced before the window is first shown.
    ''' </summary>
    Private Sub ayuda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        primarylang()
    End Sub
End Class
