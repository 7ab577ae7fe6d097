Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.IO
Public Class historial
    ''' <summary>
    ''' Reads the language file named by the CurLang value under HKLM\Software\NDS ROM Cleaner and
    ''' fills captions from fixed line indexes, so the file needs at least 193 lines. A missing key,
    ''' file or line throws, and since this method has no Catch, that exception reaches the Load
    ''' handler's Catch.
    ''' </summary>
    Private Sub primarylang()
        Dim ArchivoLang As String
        Dim RutaLang As String
        Dim LecturadelLang As StreamReader
        Dim OrganizadorLang() As String

        Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
        rkey.Close()

        RutaLang = Application.StartupPath & "\Language\" & CurrentLang
        LecturadelLang = New StreamReader(RutaLang)
        ArchivoLang = LecturadelLang.ReadToEnd
        LecturadelLang.Close()
        ' Split on vbNewLine makes index n the line n+1 of the file; a file saved with bare line
        ' feeds would come back as a single element.
        OrganizadorLang = Split(ArchivoLang, vbNewLine)
        Me.Text = OrganizadorLang(8)
        Label8.Text = OrganizadorLang(8)
        Label9.Text = OrganizadorLang(117)
        GroupBox1.Text = OrganizadorLang(118)
        Button1.Text = OrganizadorLang(119)
        Label1.Text = OrganizadorLang(120)
        Label3.Text = OrganizadorLang(121)
        Label2.Text = OrganizadorLang(122)
        Label4.Text = OrganizadorLang(123)
        Label5.Text = OrganizadorLang(124)
        Label6.Text = OrganizadorLang(125)
        Label7.Text = OrganizadorLang(126)
        romname.Text = OrganizadorLang(127)
        rom_tipo.Text = OrganizadorLang(127)
        peso_orig.Text = OrganizadorLang(127)
        peso_cleaned.Text = OrganizadorLang(127)
        peso_ganado.Text = OrganizadorLang(127)
        rom_num.Text = OrganizadorLang(127)
        peso_fecha.Text = OrganizadorLang(127)
        GroupBox2.Text = OrganizadorLang(190)
        Label10.Text = OrganizadorLang(191)
        Label11.Text = OrganizadorLang(192)
    End Sub
    Private Sub historial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call primarylang()
            Dim PSize As Integer
            ' GetFolderSize returns Long but the sum is stored in an Integer, so a total past
            ' Integer.MaxValue throws OverflowException into the Catch below.
            PSize = GetFolderSize(Application.StartupPath & "\History\NDText") + GetFolderSize(Application.StartupPath & "\History\NDIcons")
            ' The / operator divides as Double, so 1536 bytes shows as "1536 Bytes / 1.5 KBs".
            x.Text = PSize & " Bytes / " & PSize / 1024 & " KBs"
            ' GetFiles gives full paths; the loop below turns each into the bare name that the
            ' other handlers use to rebuild both the .NDB and .PNG paths.
            ListBox1.Items.AddRange(Directory.GetFiles(Application.StartupPath & "\History\NDText"))
            pbar.Maximum = ListBox1.Items.Count
            ' With no records the track bar gets an empty range and the first image of noimg is
            ' shown.
            If ListBox1.Items.Count = 0 Then
                TrackBar1.Maximum = 1
                TrackBar1.Value = 0
                PictureBox2.Image = noimg.Images(0)
            Else
                Dim f As Integer = 0
                For f = 0 To ListBox1.Items.Count - 1
                    Dim DondetaExtension As String
                    DondetaExtension = ListBox1.Items(f)
                    Dim lastbar As Integer
                    ' The string converts to a character array, so this finds the last
                    ' backslash or slash of the full path.
                    lastbar = DondetaExtension.LastIndexOfAny("\/")
                    Dim oknombre As String
                    ' For example "...\NDText\Game.NDB" becomes "Game.NDB".
                    oknombre = DondetaExtension.Remove(0, lastbar + 1)
                    Dim da_ext As Integer
                    da_ext = oknombre.LastIndexOfAny(".")
                    ' Removing four characters from the last dot drops a three-letter extension,
                    ' so "Game.NDB" becomes "Game". A name with no dot gives index -1 and Remove
                    ' throws, and a shorter extension makes the count run past the end and throw
                    ' as well.
                    ListBox1.Items.Item(f) = oknombre.Remove(da_ext, 4)
                    pbar.PerformStep()
                Next
                pbar.Value = pbar.Minimum
                Dim rutatxt As String
                ' The first listed record is shown on load without selecting it in the list, so
                ' SelectedIndexChanged does not run for it.
                rutatxt = Application.StartupPath & "\History\NDText\" & ListBox1.Items.Item(0) & ".NDB"
                Dim lectordetxt As New StreamReader(rutatxt)
                Dim archivoleye As String
                archivoleye = lectordetxt.ReadToEnd
                lectordetxt.Close()
                Dim NDb As String
                Dim infofinal() As String
                NDb = SC(archivoleye)
                infofinal = Split(NDb, vbNewLine)
                romname.Text = infofinal(0)
                rom_tipo.Text = infofinal(1)
                peso_orig.Text = infofinal(2) & " MBs"
                peso_cleaned.Text = infofinal(3) & " MBs"
                peso_ganado.Text = infofinal(4) & " MBs"
                rom_num.Text = infofinal(5)
                peso_fecha.Text = infofinal(6)
                Dim sb As Integer
                Dim sd As Integer
                ' The original and cleaned sizes must convert to Integer for the track bar. Text
                ' that does not convert throws, and a cleaned size above the original makes the
                ' Value assignment throw ArgumentOutOfRangeException.
                sb = infofinal(2)
                sd = infofinal(3)
                TrackBar1.Maximum = sb
                TrackBar1.Value = sd
                ' The icon is optional; without a PNG of the same name the first noimg image is
                ' shown.
                If Not File.Exists(Application.StartupPath & "\History\NDIcons\" & ListBox1.Items.Item(0) & ".PNG") Then
                    PictureBox2.Image = noimg.Images(0)

                Else
                    Dim rutadelaimg As String
                    Dim bitmap As FileStream
                    rutadelaimg = Application.StartupPath & "\History\NDIcons\" & ListBox1.Items.Item(0) & ".PNG"
                    bitmap = New FileStream(rutadelaimg, FileMode.Open)
                    ' A copy is shown: an image read from a stream needs that stream while it lives.
                    PictureBox2.Image = New Bitmap(System.Drawing.Image.FromStream(bitmap))
                    bitmap.Close()
                End If
            End If
        Catch ex As Exception
            Dim LogerrorMessage As String
            Dim RutaLangErr As String
            Dim LecturadelLangErr As StreamReader
            Dim ArchivoLangErr As String
            Dim OrganizadorLangErr() As String
            Dim errorbox As Long
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
            rkey.Close()
            RutaLangErr = Application.StartupPath & "\Language\" & CurrentLang
            ' Without its language file there is no text for the message, so the program only
            ' closes, as Form1_Load does.
            If File.Exists(RutaLangErr) = False Then
                Application.Exit()
                Exit Sub
            End If
            LecturadelLangErr = New StreamReader(RutaLangErr)
            ArchivoLangErr = LecturadelLangErr.ReadToEnd
            LecturadelLangErr.Close()
            OrganizadorLangErr = Split(ArchivoLangErr, vbNewLine)
            LogerrorMessage = "Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & OrganizadorLangErr(52)
            errorbox = MsgBox(LogerrorMessage, MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Shifts each character code by 128: codes below 128 gain 128 and codes above 128 lose 128, so
    ''' 65 becomes 193 and 193 becomes 65 again.
    ''' </summary>
    Function SC(ByVal Text As String) As String
        Dim i As Integer
        Dim Str As String
        Dim L As Integer
        L = Len(Text)
        For i = 1 To L
            If Asc(Mid(Text, i, 1)) < 128 Then
                Str = Asc(Mid(Text, i, 1)) + 128
            ElseIf Asc(Mid(Text, i, 1)) > 128 Then
                Str = Asc(Mid(Text, i, 1)) - 128
            End If
            ' Mid used as a statement replaces the character at 1-based position i in the local
            ' Text, which the function then returns.
            Mid(Text, i, 1) = Chr(Str)
        Next i
        SC = Text
    End Function
    ''' <summary>
    ''' Adds the length of every file that GetFiles returns for DirPath and, unless
    ''' IncludeSubFolders is False, recurses into each subfolder. A folder with files of 100 and 300
    ''' bytes and one subfolder holding a 50-byte file gives 450.
    ''' </summary>
    Public Function GetFolderSize(ByVal DirPath As String, Optional ByVal IncludeSubFolders As Boolean = True) As Long
        Dim Di As New IO.DirectoryInfo(DirPath)
        Dim SubFol As IO.DirectoryInfo
        Dim Fi As IO.FileInfo
        Dim TotalSize As Long

        Try
            For Each Fi In Di.GetFiles
                TotalSize += Fi.Length
            Next Fi

            If IncludeSubFolders Then
                For Each SubFol In Di.GetDirectories
                    TotalSize += GetFolderSize(SubFol.FullName, True)
                Next SubFol
            End If

        Catch ex As Exception
            ' A missing or unreadable folder lands here. After the message, the partial total
            ' gathered so far is still returned, because Application.Exit does not stop this
            ' method.
            Dim LogerrorMessage As String
            Dim RutaLangErr As String
            Dim LecturadelLangErr As StreamReader
            Dim ArchivoLangErr As String
            Dim OrganizadorLangErr() As String
            Dim errorbox As Long
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
            rkey.Close()
            RutaLangErr = Application.StartupPath & "\Language\" & CurrentLang
            If File.Exists(RutaLangErr) = False Then
                Application.Exit()
                Return TotalSize
            End If
            LecturadelLangErr = New StreamReader(RutaLangErr)
            ArchivoLangErr = LecturadelLangErr.ReadToEnd
            LecturadelLangErr.Close()
            OrganizadorLangErr = Split(ArchivoLangErr, vbNewLine)
            LogerrorMessage = "Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & OrganizadorLangErr(52)
            errorbox = MsgBox(LogerrorMessage, MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
        Return TotalSize
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim ArchivoLang As String
            Dim RutaLang As String
            Dim LecturadelLang As StreamReader
            Dim OrganizadorLang() As String

            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
            rkey.Close()

            RutaLang = Application.StartupPath & "\Language\" & CurrentLang
            LecturadelLang = New StreamReader(RutaLang)
            ArchivoLang = LecturadelLang.ReadToEnd
            LecturadelLang.Close()
            OrganizadorLang = Split(ArchivoLang, vbNewLine)
            If ListBox1.Items.Count = 0 Then
                Dim msg1 As String
                Dim msgbox1 As Long
                msg1 = OrganizadorLang(128)
                msgbox1 = MsgBox(msg1, MsgBoxStyle.Information, "NDS Rom Cleaner 2.0b")
            Else
                Dim msg As String
                Dim msgbox2 As Long
                msg = OrganizadorLang(129) & vbNewLine & OrganizadorLang(130)
                msgbox2 = MsgBox(msg, MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "NDS Rom Cleaner 2.0b")
                If msgbox2 = MsgBoxResult.Yes Then
                    ' The progress bar, whose maximum was set to the record count at load, steps
                    ' once per deleted record and is reset afterwards.
                    pbar.Value = pbar.Minimum
                    For i = 0 To ListBox1.Items.Count - 1
                        ' Each path is rebuilt from the listed name plus .NDB, so the list must
                        ' still hold the names stripped at load; the icon is deleted only if it
                        ' exists.
                        File.Delete(Application.StartupPath & "\History\NDText\" & ListBox1.Items.Item(i) & ".NDB")
                        If File.Exists(Application.StartupPath & "\History\NDIcons\" & ListBox1.Items.Item(i) & ".PNG") Then
                            File.Delete(Application.StartupPath & "\History\NDIcons\" & ListBox1.Items.Item(i) & ".PNG")
                        End If
                        pbar.PerformStep()

                    Next
                    pbar.Value = pbar.Minimum
                    ListBox1.Items.Clear()
                    romname.Text = OrganizadorLang(127)
                    rom_tipo.Text = OrganizadorLang(127)
                    peso_orig.Text = OrganizadorLang(127)
                    peso_cleaned.Text = OrganizadorLang(127)
                    peso_ganado.Text = OrganizadorLang(127)
                    rom_num.Text = OrganizadorLang(127)
                    peso_fecha.Text = OrganizadorLang(127)
                    pbar.Value = pbar.Minimum
                    ' After clearing, the shown size counts only the NDText folder, summed once
                    ' for bytes and again for KBs, unlike the load total, which adds NDIcons.
                    x.Text = GetFolderSize(Application.StartupPath & "\History\NDText") & " Bytes / " & GetFolderSize(Application.StartupPath & "\History\NDText") / 1024 & " KBs"
                    TrackBar1.Maximum = 1
                    TrackBar1.Value = 0
                    PictureBox2.Image = noimg.Images(0)
                    Dim msgbox3 As Long
                    Dim msg2 As String
                    msg2 = OrganizadorLang(131)
                    msgbox3 = MsgBox(msg2, MsgBoxStyle.Information, "NDS Rom Cleaner 2.0b")
                Else
                End If
            End If
        Catch ex As Exception
            Dim LogerrorMessage As String
            Dim RutaLangErr As String
            Dim LecturadelLangErr As StreamReader
            Dim ArchivoLangErr As String
            Dim OrganizadorLangErr() As String
            Dim errorbox As Long
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
            rkey.Close()
            RutaLangErr = Application.StartupPath & "\Language\" & CurrentLang
            If File.Exists(RutaLangErr) = False Then
                Application.Exit()
                Exit Sub
            End If
            LecturadelLangErr = New StreamReader(RutaLangErr)
            ArchivoLangErr = LecturadelLangErr.ReadToEnd
            LecturadelLangErr.Close()
            OrganizadorLangErr = Split(ArchivoLangErr, vbNewLine)
            LogerrorMessage = "Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & OrganizadorLangErr(52)
            errorbox = MsgBox(LogerrorMessage, MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub


    ''' <summary>
    ''' Shows the selected record the same way the Load handler shows the first. When nothing is
    ''' selected, SelectedItem is Nothing and concatenates as an empty name, so the path ends in
    ''' "\.NDB" and the check normally ends the handler.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            If Not File.Exists(Application.StartupPath & "\History\NDText\" & ListBox1.SelectedItem & ".NDB") Then
                Exit Sub
            End If
            Dim rutatxt As String = Application.StartupPath & "\History\NDText\" & ListBox1.SelectedItem & ".NDB"
            Dim lectordetxt As New StreamReader(rutatxt)
            Dim archivoleye As String = lectordetxt.ReadToEnd
            lectordetxt.Close()
            Dim NDb As String
            Dim infofinal() As String
            NDb = SC(archivoleye)
            infofinal = Split(NDb, vbNewLine)
            romname.Text = infofinal(0)
            rom_tipo.Text = infofinal(1)
            peso_orig.Text = infofinal(2) & " MBs"
            peso_cleaned.Text = infofinal(3) & " MBs"
            peso_ganado.Text = infofinal(4) & " MBs"
            rom_num.Text = infofinal(5)
            peso_fecha.Text = infofinal(6)
            Dim sb As Integer
            Dim sd As Integer
            sb = infofinal(2)
            sd = infofinal(3)
            TrackBar1.Maximum = sb
            TrackBar1.Value = sd
            ' The previous image is held so it is released only after the new one is in place.
            Dim anterior As Image = PictureBox2.Image
            If Not File.Exists(Application.StartupPath & "\History\NDIcons\" & ListBox1.SelectedItem & ".PNG") Then
                PictureBox2.Image = noimg.Images(0)

            Else
                Dim rutadelaimg As String = Application.StartupPath & "\History\NDIcons\" & ListBox1.SelectedItem & ".PNG"
                Dim bitmap As FileStream
                bitmap = New FileStream(rutadelaimg, FileMode.Open)
                PictureBox2.Image = New Bitmap(System.Drawing.Image.FromStream(bitmap))
                bitmap.Close()
            End If
            ' The record shown before is no longer drawn.
            If anterior IsNot Nothing Then anterior.Dispose()
        Catch ex As Exception
            Dim LogerrorMessage As String
            Dim RutaLangErr As String
            Dim LecturadelLangErr As StreamReader
            Dim ArchivoLangErr As String
            Dim OrganizadorLangErr() As String
            Dim errorbox As Long
            Dim rkey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurrentLang As String = CStr(rkey.GetValue("CurLang"))
            rkey.Close()
            RutaLangErr = Application.StartupPath & "\Language\" & CurrentLang
            If File.Exists(RutaLangErr) = False Then
                Application.Exit()
                Exit Sub
            End If
            LecturadelLangErr = New StreamReader(RutaLangErr)
            ArchivoLangErr = LecturadelLangErr.ReadToEnd
            LecturadelLangErr.Close()
            OrganizadorLangErr = Split(ArchivoLangErr, vbNewLine)
            LogerrorMessage = "Error:" & vbNewLine & ex.Message & vbNewLine & vbNewLine & OrganizadorLangErr(52)
            errorbox = MsgBox(LogerrorMessage, MsgBoxStyle.Critical, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

End Class
