Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Reads the language file named by CurLang for splash, extractfold, mainoptions, estadistikas,
''' about and navega, one string a line split on CRLF, and shows their errors as the other windows
''' do.
''' </summary>
Module idioma
    Function lineas() As String()
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim current As String = rkey.GetValue("CurLang")
        rkey.Close()
        Dim lector As New StreamReader(Application.StartupPath & "\Language\" & current)
        Dim contenido As String = lector.ReadToEnd
        lector.Close()
        Return Split(contenido, vbCrLf)
    End Function

    ''' <summary>
    ''' Shows the error with line 52 under it, then exits the whole application. Without the language
    ''' file there is no text for the message, so it only exits, as Form1_Load does.
    ''' </summary>
    Sub muestra_error(ByVal ex As Exception)
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim current As String = rkey.GetValue("CurLang")
        rkey.Close()
        If File.Exists(Application.StartupPath & "\Language\" & current) Then
            MsgBox("Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & lineas()(52), MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
        End If
        Application.Exit()
    End Sub
End Module
