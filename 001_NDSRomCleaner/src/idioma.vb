Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Reads the language file named by CurLang for splash, extractfold, mainoptions, estadistikas,
''' about and navega, one string a line split on CRLF, and shows their errors as the other windows
''' do.
''' </summary>
Module idioma
    Function lineas() As String()
        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim current As String = rkey.GetValue("CurLang")
        Dim lector As New StreamReader(Application.StartupPath & "\Language\" & current)
        Dim contenido As String = lector.ReadToEnd
        lector.Close()
        Return Split(contenido, vbCrLf)
    End Function

    ''' <summary>
    ''' Shows the error with line 52 under it, then exits the whole application.
    ''' </summary>
    Sub muestra_error(ByVal ex As Exception)
        MsgBox("Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & lineas()(52), MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
        Application.Exit()
    End Sub
End Module
