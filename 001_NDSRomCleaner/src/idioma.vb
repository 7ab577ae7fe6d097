Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Reads the language file named by CurLang for splash, extractfold, mainoptions, estadistikas,
''' about and navega, one string a line split on CRLF, and shows their errors as the other windows
''' do.
''' </summary>
Module idioma
    ''' <summary>The language file that CurLang names.</summary>
    Function archivo() As String
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim current As String = rkey.GetValue("CurLang")
        rkey.Close()
        Return Application.StartupPath & "\Language\" & current
    End Function

    Function lineas() As String()
        Dim lector As New StreamReader(archivo())
        Dim contenido As String = lector.ReadToEnd
        lector.Close()
        Return Split(contenido, vbCrLf)
    End Function

    ''' <summary>
    ''' Shows the error with line 52 under it, then exits the whole application. Without the language
    ''' file there is no text for the message, so it only exits, as Form1_Load does.
    ''' </summary>
    Sub muestra_error(ByVal ex As Exception)
        If File.Exists(archivo()) Then
            MsgBox("Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & lineas()(52), MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
        End If
        Application.Exit()
    End Sub
End Module
