' Main window of a ROM trimming tool. It keeps every setting as a string value in one registry key
' under HKLM\SOFTWARE and reads all user-facing text from a language file of CRLF-separated lines.
' ROM files are added to the grid `dgrid` through an open dialog or by drag and drop. For each
' listed file, Button1_Click runs an external trimmer on a copy in TEMP, writes a history record
' and icon, updates the counters in the registry, and moves the result to its destination.
' Form1_Load must run first, in its fixed order, because every other method opens the key and
' indexes into the language lines without checking either.
Imports System.IO
Imports Microsoft.Win32
Imports System.Diagnostics
Imports System.Text
Imports System.ComponentModel

Public Class Form1
    ''' <summary>
    ''' Holds the bitmap returned by the most recent iconizeme run. ANADIR_Click, dgrid_DragDrop and
    ''' Button1_Click overwrite it, and each grid row gets whatever the field held when Rows.Add was
    ''' called.
    ''' </summary>
    Private mybitmap As Bitmap
    ''' <summary>
    ''' When Version is anything other than "2.0b", including a missing value, it blanks twelve
    ''' settings and then stamps the version. make_claves0, make_claves1 and make_claves2 write a
    ''' default for any value that reads as "", so the blanked settings get their defaults later in
    ''' the same Form1_Load run. For example, a blanked FirstLoad becomes "1" in make_claves2, and
    ''' agra_shower then shows the first-run dialogs. Cleans and Space are not in the blanked list,
    ''' so the counters survive an upgrade.
    ''' </summary>
    Private Sub version_lookup()
        ' The key exists here because initialkey runs just before this in Form1_Load. Registry key
        ' names are case-insensitive, so "Software\NDS Rom Cleaner" and "SOFTWARE\NDS ROM
        ' Cleaner", both used throughout the class, open the same key.
        Dim versionKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        ' A missing value comes back as Nothing, which VB compares equal to "" and unequal to
        ' "2.0b", so a key with no Version is treated as an older install.
        Dim version As String = versionKey.GetValue("Version")
        If version = "2.0b" Then
            Exit Sub
        End If
        Dim slave As RegistryKey
        Dim cleaning = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
        cleaning.SetValue("BalloonTip", "")
        cleaning.SetValue("CurLang", "")
        cleaning.SetValue("ExtractDir", "")
        cleaning.SetValue("FirstLoad", "")
        cleaning.SetValue("SentTray", "")
        cleaning.SetValue("ShowSplash", "")
        cleaning.SetValue("Sorted", "")
        cleaning.SetValue("Sound1Enabled", "")
        cleaning.SetValue("Sound1Media", "")
        cleaning.SetValue("Sound2Enabled", "")
        cleaning.SetValue("Sound2Media", "")
        cleaning.SetValue("Sufix", "")
        cleaning.Close()

        ' Version is written only after every blanking SetValue has succeeded. If one of them
        ' throws, the exception reaches Form1_Load's handler, Version stays old, and the next
        ' start blanks the settings again.
        slave = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
        slave.SetValue("Version", "2.0b")
        slave.Close()
    End Sub

    ''' <summary>
    ''' Runs the first-start sequence only when FirstLoad is "1". make_claves2 sets that value for a
    ''' new or just-upgraded install, and this method writes "0" so the sequence runs once.
    ''' </summary>
    Private Sub agra_shower()
        Dim firstLoadKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim firstLoad As String = firstLoadKey.GetValue("FirstLoad")

        If firstLoad = "1" Then
            Dim slave1 As RegistryKey
            Dim form As New langSELECT
            form.ShowDialog()
            ' The texts are applied again after the language dialog closes, so the main window
            ' shows whatever file CurLang names at that point rather than the one applied earlier
            ' in Form1_Load.
            primarylang()
            Dim form1 As New extractfold
            form1.ShowDialog()
            ' FirstLoad is set to "0" before the thanks dialog opens, so closing the program from
            ' that last dialog still counts the first start as done.
            slave1 = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            slave1.SetValue("FirstLoad", "0")
            slave1.Close()
            Dim agra As New agradecimientos
            agra.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Disables each top-level control of the form. In WinForms a disabled container also disables
    ''' what it holds, so this one pass is enough. Button1_Click calls it before the batch, and
    ''' activa reverses it.
    ''' </summary>
    Private Sub desactiva()
        Dim i As Integer
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Re-enables each top-level control. Button1_Click calls it both when the progress bar reaches
    ''' the row count and again after the loop ends.
    ''' </summary>
    Private Sub activa()
        Dim i As Integer
        For i = 0 To Me.Controls.Count - 1
            Me.Controls(i).Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Loads the current language's lines only to have the error text at hand, then looks for the
    ''' trimmer executable in the Windows system directory. Button1_Click later starts it by its
    ''' bare name without a path. Form1_Load tests IsDisposed right after this call.
    ''' </summary>
    Private Sub detector()
        Dim dirimag As String
        Dim loadstring As String
        Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim current As String = language.GetValue("CurLang")
        dirimag = Application.StartupPath & "\Language\" & current
        Dim sr As StreamReader = New StreamReader(dirimag)
        loadstring = sr.ReadToEnd()
        sr.Close()
        Dim cadenas() As String = Split(loadstring, vbCrLf)
        If File.Exists(Environment.SystemDirectory & "\MultiTrim.exe") = False Then
            MsgBox(cadenas(49) & vbCrLf & vbCrLf & cadenas(50) & vbCrLf & cadenas(51), MsgBoxStyle.Critical, "Error de componentes.")
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Writes Default.inf as the language when CurLang is empty or missing. In Form1_Load,
    ''' langdetect has already done the same, so this call finds a value unless langdetect exited
    ''' early.
    ''' </summary>
    Private Sub make_claves0()
        Dim curLangKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim curLang As String = curLangKey.GetValue("CurLang")

        If curLang = "" Then
            Dim esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("CurLang", "Default.inf")
            esclavo.Close()
        End If
    End Sub

    ''' <summary>
    ''' Writing "" turns a missing ExtractDir into an empty string value. An empty ExtractDir is
    ''' what Button1_Click takes to mean "write the trimmed ROM next to its source file".
    ''' </summary>
    Private Sub make_claves1()
        Dim extractDirKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim extractDir As String = extractDirKey.GetValue("ExtractDir")

        If extractDir = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
            esclavo.SetValue("ExtractDir", "")
            esclavo.Close()
        Else
        End If

        Dim showSplashKey As RegistryKey
        showSplashKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim showSplash As String = showSplashKey.GetValue("ShowSplash")
        ' ShowSplash defaults to "1", so a new or upgraded install shows the splash.
        If showSplash = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
            esclavo.SetValue("ShowSplash", "1")
            esclavo.Close()
        Else
        End If

        ' The value is read again through a key opened anew, so that a default written just above
        ' takes effect on this run.
        showSplash = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True).GetValue("ShowSplash")
        ' The main window is hidden while the modal splash is up and shown again once it closes.
        ' Any other value, including "0", skips the splash.
        If showSplash = "1" Then
            Me.Hide()
            Dim spla As New splash
            spla.ShowDialog()
            Me.Show()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Fills in a default for each remaining setting that reads as "": Sorted "0", BalloonTip "1",
    ''' FirstLoad "1", SentTray "1", Cleans "0", Space "0", Sufix "-CLEANED-", both sound switches
    ''' "1", and two .wav paths under the Media folder. Values that already hold text, including a
    ''' blank-looking space, are left alone.
    ''' </summary>
    Private Sub make_claves2()
        Dim sortedKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim sorted As String = sortedKey.GetValue("Sorted")

        If sorted = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
            esclavo.SetValue("Sorted", "0")
            esclavo.Close()
        Else
        End If

        Dim balloonTipKey As RegistryKey
        balloonTipKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim balloonTip As String = balloonTipKey.GetValue("BalloonTip")
        If balloonTip = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
            esclavo.SetValue("BalloonTip", "1")
            esclavo.Close()
        Else
        End If

        Dim firstLoadKey As RegistryKey
        firstLoadKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim firstLoad As String = firstLoadKey.GetValue("FirstLoad")
        If firstLoad = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("FirstLoad", "1")
            esclavo.Close()
        Else
        End If

        Dim sentTrayKey As RegistryKey
        sentTrayKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim sentTray As String = sentTrayKey.GetValue("SentTray")
        If sentTray = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
            esclavo.SetValue("SentTray", "1")
            esclavo.Close()
        End If

        Dim cleansKey As RegistryKey
        cleansKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        ' Cleans and Space are both read before either default is written, so each test below sees
        ' the value as it was on entry.
        Dim cleans As String = cleansKey.GetValue("Cleans")
        Dim spaceKey As RegistryKey
        spaceKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim space As String = spaceKey.GetValue("Space")

        ' ROMSN shows the stored count only when one already exists. When "0" has just been
        ' written, the label keeps the text it already had.
        If cleans = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("Cleans", "0")
            esclavo.Close()
        Else
            ROMSN.Text = cleans
        End If

        If space = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("Space", "0")
            esclavo.Close()
        Else
        End If

        Dim sufixKey As RegistryKey
        sufixKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim sufix As String = sufixKey.GetValue("Sufix")
        If sufix = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            ' Button1_Click appends this suffix to the source path only when ExtractDir is empty.
            ' A value of "-CLEANED-" turns "C:\a\Game.nds" into "C:\a\Game.nds-CLEANED-.NDS".
            esclavo.SetValue("Sufix", "-CLEANED-")
            esclavo.Close()
        Else
        End If

        Dim sound1EnabledKey As RegistryKey
        sound1EnabledKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim sound1Enabled As String = sound1EnabledKey.GetValue("Sound1Enabled")
        If sound1Enabled = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("Sound1Enabled", "1")
            esclavo.Close()
        Else
        End If

        Dim sound2EnabledKey As RegistryKey
        sound2EnabledKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim sound2Enabled As String = sound2EnabledKey.GetValue("Sound2Enabled")
        If sound2Enabled = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("Sound2Enabled", "1")
            esclavo.Close()
        Else
        End If

        Dim sound1MediaKey As RegistryKey
        sound1MediaKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim sound1Media As String = sound1MediaKey.GetValue("Sound1Media")
        If sound1Media = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            ' The media path is stored as an absolute path built from the startup folder at the
            ' time the default is written. After the program is moved, the stored path can point
            ' at a file that no longer exists, and startupsound then plays nothing without showing
            ' an error.
            esclavo.SetValue("Sound1Media", Application.StartupPath & "\Media\EnterApp.wav")
            esclavo.Close()
        Else
        End If

        Dim sound2MediaKey As RegistryKey
        sound2MediaKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim sound2Media As String = sound2MediaKey.GetValue("Sound2Media")
        If sound2Media = "" Then
            Dim esclavo As RegistryKey
            esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            esclavo.SetValue("Sound2Media", Application.StartupPath & "\Media\CleanSound.wav")
            esclavo.Close()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Creates the folders the rest of the class writes to. Directory.CreateDirectory also creates
    ''' missing parents, so the first call creates History as well. In Form1_Load this runs after
    ''' delinit, which is why delinit checks that TEMP exists before listing it.
    ''' </summary>
    Private Sub mkdir()
        If Directory.Exists(Application.StartupPath & "\History\NDText") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\History\NDText")
        End If

        If Directory.Exists(Application.StartupPath & "\Media") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Media")
        End If

        If Directory.Exists(Application.StartupPath & "\TEMP") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\TEMP")
        End If

        If Directory.Exists(Application.StartupPath & "\Language") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\Language")
        End If

        If Directory.Exists(Application.StartupPath & "\History\NDIcons") = False Then
            Directory.CreateDirectory(Application.StartupPath & "\History\NDIcons")
        End If
    End Sub

    ''' <summary>
    ''' The Language folder must hold at least one file. An empty CurLang gets Default.inf. A
    ''' CurLang naming a file that is not in the folder gets an English message, since no language
    ''' text can be loaded in that case.
    ''' </summary>
    Private Sub langdetect()
        ' Directory.GetFiles throws when the Language folder does not exist. mkdir only runs later
        ' in Form1_Load, so on such a start the exception reaches Form1_Load's handler. That
        ' handler finds no language file and closes the program without a message.
        Dim idiomas() As String = Directory.GetFiles(Application.StartupPath & "\Language")
        If idiomas.Length < 1 Then
            Application.Exit()
        End If
        Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        Dim current As String = language.GetValue("CurLang")
        If current = "" Then
            Dim slave As RegistryKey
            slave = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
            slave.SetValue("CurLang", "Default.inf")
            slave.Close()
        Else
            ' The check runs only for a stored name, because an empty one has just been replaced
            ' with Default.inf, and that file's presence is not tested here.
            If File.Exists(Application.StartupPath & "\Language\" & current) = False Then
                MsgBox("The language file selected is " & current & " but this not exists" & vbCrLf & "in the Language folder of the application, run again the install application, and try again.", MsgBoxStyle.Critical, Nothing)
                Application.Exit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' CreateSubKey opens the key when it exists and creates it when it does not. Every other
    ''' method uses the result of OpenSubKey without checking for Nothing, and OpenSubKey returns
    ''' Nothing for a missing key, so this call has to come first.
    ''' </summary>
    Private Sub initialkey()
        Dim restauracion As RegistryKey
        restauracion = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        restauracion.CreateSubKey("NDS ROM Cleaner")
        restauracion.Close()
    End Sub

    ''' <summary>
    ''' Plays the startup sound only when Sound1Enabled is "1" and the stored path exists as a file.
    ''' A missing or moved .wav file is skipped silently.
    ''' </summary>
    Private Sub startupsound()
        Dim soundchecker As RegistryKey
        Dim sound1 As String
        soundchecker = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
        sound1 = soundchecker.GetValue("Sound1Enabled")
        If sound1 = "1" Then
            Dim sound1MediaKey As RegistryKey
            Dim sound1Media As String
            sound1MediaKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
            sound1Media = sound1MediaKey.GetValue("Sound1Media")
            If File.Exists(sound1Media) = False Then
            Else
                Sound.PlayWaveSystem(sound1Media)
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Counts the running processes whose name is "Cleaner". With more than one, the form disposes
    ''' itself, and Form1_Load stops at its IsDisposed check. The count includes this process only
    ''' when its own process name is "Cleaner".
    ''' </summary>
    Private Sub onlyone()
        Dim nombre_proceso As String = "Cleaner"
        Dim procesos() As Process = Diagnostics.Process.GetProcessesByName(nombre_proceso)
        If procesos.Length > 1 Then
            Me.Dispose()
        End If
    End Sub

    Public Sub primarylang()
        Dim dirimag As String
        Dim loadstring As String
        Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
        Dim current As String = language.GetValue("CurLang")
        dirimag = Application.StartupPath & "\Language\" & current
        Dim sr As StreamReader = New StreamReader(dirimag)
        loadstring = sr.ReadToEnd()
        sr.Close()
        Dim cadenas() As String = Split(loadstring, vbCrLf)
        AplicaciónToolStripMenuItem.Text = cadenas(7)
        HistorialDeLaAplicaciónToolStripMenuItem.Text = cadenas(8)
        EstadísticasDeLaAplicaciónToolStripMenuItem.Text = cadenas(9)
        OpcionesDeLaAplicaciónToolStripMenuItem.Text = cadenas(10)
        SalirToolStripMenuItem.Text = cadenas(11)
        SobreLaAplicaciónToolStripMenuItem.Text = cadenas(12)
        SobreLaAplicaciónToolStripMenuItem1.Text = cadenas(13)
        AgradecimientosToolStripMenuItem.Text = cadenas(14)
        AyudaToolStripMenuItem.Text = cadenas(15)
        Label1.Text = cadenas(16)
        ANADIR.Text = cadenas(17)
        LIMPIAR.Text = cadenas(18)
        restore.Text = cadenas(19)
        ToolStripButton1.Text = cadenas(20)
        HIST.Text = cadenas(21)
        ToolStripButton4.Text = cadenas(22)
        Button1.Text = cadenas(23)
        Label2.Text = cadenas(24)
        ANADIR.ToolTipText = cadenas(25)
        LIMPIAR.ToolTipText = cadenas(26)
        restore.ToolTipText = cadenas(27)
        ToolStripButton1.ToolTipText = cadenas(28)
        HIST.ToolTipText = cadenas(29)
        ToolStripButton4.ToolTipText = cadenas(30)
        ToolStripButton2.Text = cadenas(173)
        ToolStripButton2.ToolTipText = cadenas(174)
        ' Column 1 holds the full path of each ROM. Column 0 holds the icon and column 2 the size
        ' text, and Button1_Click reads its paths from column 1.
        dgrid.Columns(1).HeaderText = cadenas(120)
    End Sub

    ''' <summary>
    ''' Opens the help dialog when help is requested on the form, as with the F1 key, just as the
    ''' Ayuda menu item does.
    ''' </summary>
    Private Sub Form1_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Try
            Dim ayuda1 As New ayuda
            ayuda1.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            ' Without its language file there is no text for the message, so the program only
            ' closes, as Form1_Load does.
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' The order of the calls below matters. The key must exist before any read, the version check
    ''' must blank settings before the defaults are filled in, and the language must be valid before
    ''' primarylang indexes into it. The two IsDisposed checks stop the rest of the start after
    ''' onlyone or detector has disposed the form.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call initialkey()
            Call version_lookup()
            Call onlyone()
            ' onlyone disposes the form when another instance is running. Without this return the
            ' remaining steps would touch a disposed form.
            If Me.IsDisposed Then Exit Sub
            Call langdetect()
            Call make_claves0()
            ' The texts are applied before anything else can show a window, so the splash and
            ' first-start dialogs appear over a translated main window.
            Call primarylang()
            ' The minimum size is 800 by 600 pixels.
            Me.MinimumSize = New Size(800, 600)
            ' Leftover copies from an earlier run are removed from TEMP before a new batch can
            ' start.
            Call delinit()
            ' Drops are accepted on both the form and the grid, but only dgrid has DragEnter and
            ' DragDrop handlers here.
            Me.AllowDrop = True
            Me.dgrid.AllowDrop = True
            Call detector()
            If Me.IsDisposed Then Exit Sub
            Call mkdir()
            ' make_claves1 may show the splash, and make_claves2 must run before agra_shower,
            ' because agra_shower depends on FirstLoad having been given a default.
            Call make_claves1()
            Call make_claves2()
            Call agra_shower()
            Call startupsound()
        Catch ex As Exception
            ' If the language file itself is missing, the program closes without a message,
            ' because every message text lives in that file.
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(Application.StartupPath & "\Language\" & current) = False Then
                Application.Exit()
            Else
                Dim sr As StreamReader = New StreamReader(dirimag)
                loadstring = sr.ReadToEnd()
                sr.Close()
                Dim cadenas() As String = Split(loadstring, vbCrLf)
                Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
                Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
                Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
                Application.Exit()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Maps each character by its code: below 128 it adds 128, above 128 it subtracts 128, so "A"
    ''' (65) becomes Chr(193), and 193 maps back to 65. Applying SC twice therefore returns the
    ''' original text for such characters. Button1_Click passes each history field through this map
    ''' before writing it.
    ''' </summary>
    Public Function SC(ByVal Text As String) As String
        Try
            Dim Ch As String
            Dim Z As Integer
            For Z = 1 To Len(Text)
                ' The Integer sum is stored in the String Ch and converted back to a number by Chr
                ' on the next line. Asc and Chr work through the current ANSI code page.
                If Asc(Mid$(Text, Z, 1)) < 128 Then Ch = Asc(Mid$(Text, Z, 1)) + 128
                If Asc(Mid$(Text, Z, 1)) > 128 Then Ch = Asc(Mid$(Text, Z, 1)) - 128
                ' The Mid$ statement replaces the character in place in the local copy. Text is
                ' passed ByVal, so the caller's string is not changed.
                Mid$(Text, Z, 1) = Chr(Ch)
            Next Z
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            ' Without the language file, no message can be built, so the program closes and the
            ' text is returned unchanged.
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Return Text
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
        Return Text
    End Function
   
    ''' <summary>
    ''' Empties the TEMP folder but keeps the folder. Button1_Click calls this before every ROM, so
    ''' any file left there from the previous row, such as an untrimmed copy after a failed trim, is
    ''' removed.
    ''' </summary>
    Private Sub delinit()
        Dim tempdel() As String

        Try
            If Directory.Exists(Application.StartupPath & "\TEMP") Then
                tempdel = Directory.GetFiles(Application.StartupPath & "\TEMP")
                Dim i As Integer
                For i = 0 To tempdel.Length - 1
                    ' A file that another process still holds open makes File.Delete throw. The
                    ' handler below then shows the error and ends the program.
                    File.Delete(tempdel(i))
                Next
            End If
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the history window as a modal dialog.
    ''' </summary>
    Private Sub HistorialDeLaAplicaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistorialDeLaAplicaciónToolStripMenuItem.Click
        Try
            Dim historial1 As New historial
            historial1.ShowDialog()
            ' Disposed at once: under Mono, finalizing a closed window that showed message boxes
            ' ends the program.
            historial1.Dispose()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the statistics window modally. ToolStripButton2 opens the same dialog.
    ''' </summary>
    Private Sub EstadísticasDeLaAplicaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstadísticasDeLaAplicaciónToolStripMenuItem.Click
        Try
            Dim estadis As New estadistikas
            estadis.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the options window modally. Button1_Click reads each setting from the registry for
    ''' every row, so changes saved there take effect on the next batch without a restart.
    ''' </summary>
    Private Sub OpcionesDeLaAplicaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcionesDeLaAplicaciónToolStripMenuItem.Click
        Try
            Dim opciones As New mainoptions
            opciones.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the program. ToolStripButton1 does the same.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Try
            Application.Exit()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the about window modally.
    ''' </summary>
    Private Sub SobreLaAplicaciónToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreLaAplicaciónToolStripMenuItem1.Click
        Try
            Dim about1 As New about
            about1.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the thanks window modally. This is the same dialog agra_shower shows on the first
    ''' start.
    ''' </summary>
    Private Sub AgradecimientosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgradecimientosToolStripMenuItem.Click
        Try
            Dim agradecimientos1 As New agradecimientos
            agradecimientos1.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the help window modally. This is the same dialog Form1_HelpRequested opens.
    ''' </summary>
    Private Sub AyudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AyudaToolStripMenuItem.Click
        Try
            Dim ayuda1 As New ayuda
            ayuda1.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim language As RegistryKey
            Dim dirimag As String
            Dim loadstring As String
            language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)

            If dgrid.Rows.Count = 0 Then
                Dim errores As String = cadenas(56)
                Dim tipo As MsgBoxStyle = MsgBoxStyle.Information
                Dim ventana As MsgBoxResult = MsgBox(errores, tipo, "NDS Rom Cleaner 2.0b")
            Else
                If dgrid.Rows.Count = 1 Then
                    dgrid.Rows.Clear()
                Else
                    Dim i As Integer
                    ' The selected rows are taken once, before any is removed: under Mono a
                    ' removal moves the selection onto the rows that shift up.
                    Dim seleccion As DataGridViewSelectedRowCollection = dgrid.SelectedRows
                    ' Rows are removed from the last selected one to the first, so earlier indexes
                    ' in the collection stay valid while later entries are removed.
                    For i = seleccion.Count - 1 To 0 Step -1
                        dgrid.Rows.Remove(seleccion(i))
                    Next
                End If
                If dgrid.Rows.Count = 0 Then
                    Label2.Text = cadenas(24)
                Else
                    Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                End If
                ' The progress bar's Maximum must equal the row count, because Button1_Click
                ' detects the end of the batch when the bar's Value reaches the row count.
                pbar.Maximum = dgrid.Rows.Count
            End If
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Trims every listed ROM in turn after the user confirms. For each row it copies the file to
    ''' TEMP, runs the external trimmer on the copy and waits for it, and treats the presence of a
    ''' ".trimmed" file as success. On success it updates the Cleans and Space counters, writes a
    ''' history record, saves an icon for NDS files, and moves the result to its destination. The
    ''' window can be hidden to the tray for the whole run.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim language As RegistryKey
            Dim dirimag As String
            Dim loadstring As String
            language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            If dgrid.Rows.Count = 0 Then
                Dim errores As String = cadenas(57) & vbCrLf & cadenas(58)
                Dim tipo As MsgBoxStyle = MsgBoxStyle.Information
                Dim ventana As MsgBoxResult = MsgBox(errores, tipo, "NDS Rom Cleaner 2.0b")
            Else

                Dim pregunta As String = cadenas(59) & " " & dgrid.Rows.Count & " ROMs." & vbCrLf & cadenas(60)
                Dim tipo As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Information
                Dim ventana As MsgBoxResult = MsgBox(pregunta, tipo, "NDS Rom Cleaner 2.0b")

                If ventana = MsgBoxResult.Yes Then
                    Dim i As Integer
                    Dim sentTrayKey As RegistryKey
                    sentTrayKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                    Dim sentTray As String = sentTrayKey.GetValue("SentTray")
                    ' Only a SentTray value of exactly "0" asks whether to hide to the tray. Any
                    ' other value, including the default "1", hides the window without asking.
                    ' Answering No keeps the window visible and the tray icon hidden.
                    If sentTray = "0" Then
                        Dim esco As String = cadenas(61)
                        Dim tipo1 As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Information
                        Dim lastly1 As MsgBoxResult = MsgBox(esco, tipo1, "NDS Rom Cleaner 2.0b")
                        If lastly1 = MsgBoxResult.Yes Then
                            Me.Hide()
                            NotifyIcon1.Visible = True
                        Else
                        End If
                    Else
                        Me.Hide()
                        NotifyIcon1.Visible = True
                    End If
                    Call desactiva()
                    ' The upper bound is taken from the row count once, when the loop starts.
                    For i = 0 To dgrid.Rows.Count - 1
                        ' The division produces a Double, and assigning it to the Integer rounds
                        ' it. With 3 rows, the first ROM gives 100/3 = 33.33, which becomes 33,
                        ' and the third gives 100.
                        Dim porcien As Integer = ((i + 1) * 100) / dgrid.Rows.Count
                        ' The first two toolbar items are disabled again for every row, in
                        ' addition to the general disabling done by desactiva.
                        ToolBar1.Items(0).Enabled = False
                        ToolBar1.Items(1).Enabled = False
                        NotifyIcon1.Text = cadenas(39)
                        ' TEMP is emptied before each copy because File.Copy without overwrite
                        ' throws when ROMN{i}.nds already exists. CreateDirectory is repeated in
                        ' case TEMP is missing, and it does nothing when TEMP exists.
                        Call delinit()
                        Directory.CreateDirectory(Application.StartupPath & "\TEMP")
                        NotifyIcon1.Text = cadenas(40)
                        ' MultiTrim works on a copy under TEMP named by the row index, so the
                        ' source ROM is never handed to it. Row 0 becomes TEMP\ROMN0.nds.
                        File.Copy(dgrid.Item(1, i).Value, Application.StartupPath & "\TEMP\ROMN" & i & ".nds")
                        Dim multitrim As Process = New Process
                        NotifyIcon1.Text = cadenas(41) & " " & i + 1 & " " & cadenas(42) & " " & dgrid.Rows.Count
                        multitrim.StartInfo.FileName = "MultiTrim"
                        ' The path is wrapped in double quotes so that a startup folder containing
                        ' spaces reaches the trimmer as one argument.
                        multitrim.StartInfo.Arguments = """" & Application.StartupPath & "\TEMP\ROMN" & i & ".nds" & """"
                        ' ProcessWindowStyle.Hidden keeps the trimmer's own window from appearing
                        ' during the batch.
                        multitrim.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                        multitrim.Start()
                        ' The UI thread waits here until the trimmer exits, so the tray text and
                        ' balloons change only between ROMs.
                        multitrim.WaitForExit()
                        multitrim.Close()
                        ' Success is judged only by the file ROMN{i}.nds.trimmed sitting beside
                        ' the copy.
                        If File.Exists(Application.StartupPath & "\TEMP\ROMN" & i & ".nds.trimmed") Then
                            Dim extractDirKey As RegistryKey
                            Dim extractDir As String
                            extractDirKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                            ' ExtractDir is read again for each row rather than once per batch.
                            extractDir = extractDirKey.GetValue("ExtractDir")
                            extractDirKey.Close()
                            Dim Cadena, Caden As String
                            Dim Han, Hen As Integer
                            Caden = dgrid.Item(1, i).Value
                            ' "\/" is converted to the two characters backslash and slash, so the
                            ' file name is found after either kind of separator. For
                            ' "C:\a\Game.nds", Han is 4, Cadena is "Game.nds", and Hen is 4, the
                            ' position of its last dot.
                            Han = Caden.LastIndexOfAny("\/")
                            Cadena = Caden.Remove(0, Han + 1)
                            Hen = Cadena.LastIndexOfAny(".")
                            Dim cleansKey As RegistryKey
                            cleansKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                            Dim cleans As String
                            cleans = cleansKey.GetValue("Cleans")
                            cleansKey.Close()
                            If cleans = "" And cleans = 0 Then
                                Dim esclavo As RegistryKey
                                esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
                                esclavo.SetValue("Cleans", "1")
                                esclavo.Close()
                            Else
                                Dim esclavo As RegistryKey
                                esclavo = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS ROM Cleaner", True)
                                ' Adding an Integer to a numeric string adds the two numbers, so a
                                ' stored Cleans of "5" is written back as 6. Cleans counts
                                ' successful trims across all runs.
                                esclavo.SetValue("Cleans", cleans + 1)
                                esclavo.Close()
                            End If
                            Dim updatedCleansKey As RegistryKey
                            Dim updatedCleans As String
                            updatedCleansKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                            updatedCleans = updatedCleansKey.GetValue("Cleans")
                            updatedCleansKey.Close()
                            ' The count is read back from the registry and shown, so ROMSN always
                            ' displays the stored value.
                            ROMSN.Text = updatedCleans
                            Dim original = New System.IO.FileInfo(dgrid.Item(1, i).Value)
                            Dim trimmed = New System.IO.FileInfo(Application.StartupPath & "\TEMP\ROMN" & i & ".nds.trimmed")
                            ' Sizes are counted in units of 1,024,000 bytes. An 8,388,608-byte
                            ' original trimmed to 5,242,880 bytes gives 8.192 minus 5.12, which is
                            ' 3.072, and assigning that to the Integer rounds it to 3.
                            Dim spacerlong As Integer = (original.length / 1024 / 1000 - trimmed.length / 1024 / 1000)
                            Dim speso1 As RegistryKey
                            speso1 = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                            ' Space holds a whole number. The string read back is converted to
                            ' Integer, and the saving for this row is added to it.
                            Dim espaisead As Integer = speso1.GetValue("Space")
                            speso1.Close()
                            Dim spacerpost As String = (spacerlong + espaisead)
                            Dim speso As RegistryKey
                            speso = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
                            speso.SetValue("Space", spacerpost)
                            speso.Close()

                            Dim romspace1 As String = dgrid.Item(1, i).Value
                            Dim hole1 As Integer = romspace1.LastIndexOfAny("\/")
                            Dim rom As String = romspace1.Remove(0, hole1 + 1)
                            ' The position of the last dot is taken in the bare file name, not the
                            ' full path, so a dot in a folder name does not shift it.
                            Dim hole As Integer = rom.LastIndexOfAny(".")
                            Dim recordCleansKey As RegistryKey
                            recordCleansKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                            Dim recordCleans As String = recordCleansKey.GetValue("Cleans")
                            recordCleansKey.Close()
                            Dim occurencer As String = dgrid.Item(1, i).Value.ToString
                            Dim occurence As Integer = occurencer.LastIndexOfAny(".")
                            ' The extension is taken from the full path and upper-cased, so
                            ' "Game.nds" yields "NDS" and "x.nds.dsq" yields "DSQ".
                            Dim extension As String = occurencer.Remove(0, occurence + 1).ToUpper
                            ' Remove(hole, 4) drops the dot and three characters, so "Game.nds"
                            ' becomes "Game" and the record file is History\NDText\Game.NDB. For
                            ' "x.nds.dsq" the name becomes "x.nds.NDB".
                            Dim b = Application.StartupPath & "\History\NDText\" & rom.Remove(hole, 4) & ".NDB"
                            ' Create empties a record left by an earlier clean of the same ROM.
                            Dim newfile As FileStream = File.Create(b)
                            ' Each record holds seven fields, each passed through SC and followed
                            ' by the two characters ChrW(141) and ChrW(352). In order, the fields
                            ' are the name with its upper-case extension, the extension, the
                            ' original size, the trimmed size, the saving in the same units, the
                            ' Cleans count after this trim, and the current UTC time converted to
                            ' text in the current culture.
                            Dim record As New StreamWriter(newfile, System.Text.Encoding.UTF8)
                            record.Write(SC(rom.Remove(hole, 4) & "." & extension) & ChrW(141) & ChrW(352))
                            record.Write(SC(extension) & ChrW(141) & ChrW(352))
                            ' Unlike the Space counter, the record stores the sizes unrounded, for
                            ' example "8.192" and "5.12".
                            record.Write(SC(original.length / 1024 / 1000) & ChrW(141) & ChrW(352))
                            record.Write(SC(trimmed.length / 1024 / 1000) & ChrW(141) & ChrW(352))
                            record.Write(SC(original.length / 1024 / 1000 - trimmed.length / 1024 / 1000) & ChrW(141) & ChrW(352))
                            record.Write(SC(recordCleans) & ChrW(141) & ChrW(352))
                            record.Write(SC(Date.UtcNow) & ChrW(141) & ChrW(352))
                            ' Closing the StreamWriter also closes the FileStream it wraps, so the
                            ' record file is released here.
                            record.Close()


                            Dim deter As String = dgrid.Item(1, i).Value.ToString
                            Dim deter1 As Integer = deter.LastIndexOfAny(".")
                            Dim deter2 As String = deter.Remove(0, deter1 + 1).ToUpper
                            ' Only ROMs with an NDS extension get an icon. The other three types
                            ' keep the placeholder image in the grid and have no PNG in the
                            ' history.
                            If deter2 = "NDS" Then
                                Dim b1 As String = Application.StartupPath & "\History\NDIcons\" & Cadena.Remove(Hen, 4) & ".PNG"
                                Dim iconomatic As New iconizeme
                                ' The icon is read from the trimmed copy while it is still in
                                ' TEMP. The calls to limits, paleta_colores and devuelve_tiles are
                                ' made in that order before devuelveme is read, as everywhere else
                                ' in this class.
                                iconomatic.archivo = Application.StartupPath & "\TEMP\ROMN" & i & ".nds.trimmed"
                                iconomatic.limits()
                                iconomatic.paleta_colores()
                                iconomatic.devuelve_tiles()
                                mybitmap = iconomatic.devuelveme
                                Dim icono As New FileStream(b1, FileMode.Create)
                                ' FileMode.Create replaces the PNG of an earlier clean of a ROM
                                ' with the same name.
                                mybitmap.Save(icono, System.Drawing.Imaging.ImageFormat.Png)
                                icono.Close()
                            End If
                            ' Only the untrimmed copy is deleted here. The trimmed file stays in
                            ' TEMP until the move below.
                            File.Delete(Application.StartupPath & "\TEMP\ROMN" & i & ".nds")
                            ' An empty ExtractDir puts the output next to the source: the full
                            ' source path, then Sufix, then a dot and the upper-case extension. A
                            ' set ExtractDir puts the output in that folder under the bare name
                            ' with an upper-case extension. File.Move throws if the destination
                            ' already exists, and that ends the program through the handler below.
                            If extractDir = "" Then
                                Dim romextension As String = dgrid.Item(1, i).Value.ToString
                                Dim devexpo As Integer = romextension.LastIndexOfAny(".")
                                Dim prodextension As String = romextension.Remove(0, devexpo + 1).ToUpper
                                Dim cons As RegistryKey
                                cons = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                                Dim final As String = cons.GetValue("Sufix")
                                cons.Close()
                                File.Move(Application.StartupPath & "\TEMP\ROMN" & i & ".nds.trimmed", dgrid.Item(1, i).Value & final & "." & prodextension)
                            Else
                                Dim develextension As String = dgrid.Item(1, i).Value.ToString
                                Dim devel As Integer = develextension.LastIndexOfAny(".")
                                Dim prodevute As String = develextension.Remove(0, devel + 1).ToUpper
                                Dim cons1 As RegistryKey
                                cons1 = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                                Dim final1 As String = cons1.GetValue("Sufix")
                                cons1.Close()
                                If Directory.Exists(extractDir) = False Then
                                    Directory.CreateDirectory(extractDir)
                                End If
                                ' "C:\a\Game.nds" with ExtractDir "D:\out" is moved to
                                ' "D:\out\Game.NDS". Sufix is not part of this name. The folder is
                                ' created first if it is missing.
                                File.Move(Application.StartupPath & "\TEMP\ROMN" & i & ".nds.trimmed", extractDir & "\" & Cadena.Remove(Hen, 4) & "." & prodevute)
                            End If
                            Dim sound2EnabledKey As RegistryKey
                            Dim sound2Enabled As String
                            sound2EnabledKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                            sound2Enabled = sound2EnabledKey.GetValue("Sound2Enabled")
                            sound2EnabledKey.Close()
                            ' The completion sound follows the same rule as startupsound. It plays
                            ' only when enabled, and a missing file is skipped without an error.
                            If sound2Enabled = "1" Then
                                Dim sound2MediaKey As RegistryKey
                                Dim sound2Media As String
                                sound2MediaKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                                sound2Media = sound2MediaKey.GetValue("Sound2Media")
                                sound2MediaKey.Close()
                                If File.Exists(sound2Media) = False Then
                                Else
                                    Sound.PlayWaveSystem(sound2Media)
                                End If
                            Else
                            End If
                            ' Picks one of sixteen tray images in bands 6.25 points wide. The
                            ' rounded percentage 33 falls between 31.25 and 37.5 and gives
                            ' Images(5), and 100 gives Images(15). The icon only changes on rows
                            ' that succeed.
                            If porcien > 0 And porcien < 6.25 Or porcien = 6.25 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(0), Bitmap).GetHicon)
                            End If
                            If porcien > 6.25 And porcien < 12.5 Or porcien = 12.5 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(1), Bitmap).GetHicon)
                            End If
                            If porcien > 12.5 And porcien < 18.75 Or porcien = 18.75 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(2), Bitmap).GetHicon)
                            End If
                            If porcien > 18.75 And porcien < 25 Or porcien = 25 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(3), Bitmap).GetHicon)
                            End If
                            If porcien > 25 And porcien < 31.25 Or porcien = 31.25 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(4), Bitmap).GetHicon)
                            End If
                            If porcien > 31.25 And porcien < 37.5 Or porcien = 37.5 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(5), Bitmap).GetHicon)
                            End If
                            If porcien > 37.5 And porcien < 43.75 Or porcien = 43.75 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(6), Bitmap).GetHicon)
                            End If
                            If porcien > 43.75 And porcien < 50 Or porcien = 50 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(7), Bitmap).GetHicon)
                            End If
                            If porcien > 50 And porcien < 56.25 Or porcien = 56.25 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(8), Bitmap).GetHicon)
                            End If
                            If porcien > 56.25 And porcien < 62.5 Or porcien = 62.5 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(9), Bitmap).GetHicon)
                            End If
                            If porcien > 62.5 And porcien < 68.75 Or porcien = 68.75 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(10), Bitmap).GetHicon)
                            End If
                            If porcien > 68.75 And porcien < 75 Or porcien = 75 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(11), Bitmap).GetHicon)
                            End If
                            If porcien > 75 And porcien < 81.25 Or porcien = 81.25 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(12), Bitmap).GetHicon)
                            End If
                            If porcien > 81.25 And porcien < 87.5 Or porcien = 87.5 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(13), Bitmap).GetHicon)
                            End If
                            If porcien > 87.5 And porcien < 93.75 Or porcien = 93.75 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(14), Bitmap).GetHicon)
                            End If
                            If porcien > 93.75 And porcien < 100 Or porcien = 100 Then
                                NotifyIcon1.Icon = System.Drawing.Icon.FromHandle(DirectCast(porcientos.Images(15), Bitmap).GetHicon)
                            End If

                            Dim balloonTipKey As RegistryKey
                            Dim balloonTip As String
                            balloonTipKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                            balloonTip = balloonTipKey.GetValue("BalloonTip")
                            balloonTipKey.Close()
                            If balloonTip = "1" Then
                                Dim dirb As String = dgrid.Item(1, i).Value
                                Dim devb As Integer = dirb.LastIndexOfAny("\/")
                                Dim debb As String = dirb.Remove(0, devb + 1)
                                NotifyIcon1.ShowBalloonTip(500, "NDS Rom Cleaner 2.0b", cadenas(43) & vbCrLf & debb & vbCrLf & vbCrLf & cadenas(44) & " " & porcien & "% (ROM " & i + 1 & " " & cadenas(42) & " " & dgrid.Rows.Count & ")", ToolTipIcon.Info)
                            Else
                            End If
                        Else
                            ' No ".trimmed" file means this ROM failed. Its copy stays in TEMP
                            ' until delinit runs for the next row or at the next start. No
                            ' counter, record or icon is written for it.
                            Dim balloonTipKey As RegistryKey
                            Dim balloonTip As String
                            balloonTipKey = Registry.LocalMachine.OpenSubKey("Software\NDS Rom Cleaner", True)
                            balloonTip = balloonTipKey.GetValue("BalloonTip")
                            balloonTipKey.Close()
                            If balloonTip = "1" Then
                                Dim dirc As String = dgrid.Item(1, i).Value
                                Dim devc As Integer = dirc.LastIndexOfAny("\/")
                                Dim debc As String = dirc.Remove(0, devc + 1)
                                NotifyIcon1.ShowBalloonTip(500, "NDS Rom Cleaner 2.0b", cadenas(45) & vbCrLf & debc, ToolTipIcon.Error)
                            Else
                            End If
                        End If
                        ' The step is taken for failed ROMs too, so the bar still reaches its end
                        ' when some trims fail.
                        Call pbar.PerformStep()
                        If pbar.Value = dgrid.Rows.Count Then
                            Call activa()
                            Me.Show()
                            ToolBar1.Items(0).Enabled = True
                            ToolBar1.Items(1).Enabled = True
                            pbar.Value = pbar.Minimum
                            dgrid.Rows.Clear()
                            Label2.Text = cadenas(24)
                            NotifyIcon1.Visible = False
                            Dim errores21 As String = cadenas(62) & vbCrLf & cadenas(63)
                            Dim tipo21 As MsgBoxStyle = MsgBoxStyle.Information
                            Dim ventana21 As MsgBoxResult = MsgBox(errores21, tipo21, "NDS Rom Cleaner 2.0b")
                        End If
                    Next
                    ' Controls are re-enabled here as well, for the case where the loop ends
                    ' without the bar's Value having matched the row count.
                    Call activa()
                End If
            End If

        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    Private Sub dgrid_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgrid.DragDrop
        Try
            Dim language As RegistryKey
            Dim dirimag As String
            Dim loadstring As String
            language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)

            Dim rutas() As String
            ' GetData returns an Object, and the assignment to String() relies on late-bound
            ' conversion. DragEnter has already limited the drop to file lists.
            rutas = e.Data.GetData(DataFormats.FileDrop)
            Dim i As Integer
            For i = 0 To rutas.GetUpperBound(0)
                If File.Exists(rutas(i)) = False Then
                    Dim Rom_st As String = cadenas(64)
                    Dim tipo As MsgBoxStyle = MsgBoxStyle.Exclamation
                    Dim ventana As MsgBoxResult = MsgBox(Rom_st, tipo, "NDS Rom Cleaner 2.0b")
                Else
                    Dim cadena, caden As String
                    Dim han, rahen As Integer
                    caden = rutas(i)
                    han = caden.LastIndexOfAny(".")
                    cadena = caden.Remove(0, han + 1).ToUpper
                    rahen = rutas(i).LastIndexOfAny(".")
                    ' For the four ROM types, removes the dot and three characters; each branch
                    ' below then adds the extension back in lower case. "C:\a\Game.NDS" becomes
                    ' "C:\a\Game" and is listed as "C:\a\Game.nds". For "x.nds.dsq" only ".dsq" is
                    ' removed. Other names, with or without a dot, stay as they are.
                    If cadena = "NDS" Or cadena = "IDS" Or cadena = "GBA" Or cadena = "DSQ" Then rutas(i) = rutas(i).Remove(rahen, 4)

                    If cadena = "NDS" Then
                        Dim iconomatic2 As New iconizeme
                        ' The lower-case extension is put back onto the path, so the listed path
                        ' for "Game.NDS" is "Game.nds". On a case-insensitive file system this
                        ' still names the same file.
                        iconomatic2.archivo = rutas(i) & ".nds"
                        iconomatic2.limits()
                        iconomatic2.paleta_colores()
                        iconomatic2.devuelve_tiles()
                        mybitmap = iconomatic2.devuelveme
                        Dim original = New System.IO.FileInfo(rutas(i) & ".nds")
                        ' FileInfo.Length is a Long. Assigning it to an Integer throws for files
                        ' of 2 GiB or more, which ends the program through the handler below.
                        Dim original_len As Integer = original.length
                        ' The size is shown in units of 1,024,000 bytes. A length of 8,388,608 is
                        ' listed as "8.192 MBs".
                        dgrid.Rows.Add(mybitmap, rutas(i) & ".nds", (original_len / 1024 / 1000) & " MBs")
                        Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                        pbar.Maximum = dgrid.Rows.Count
                    End If
                    If cadena = "IDS" Then
                        Dim original1 = New System.IO.FileInfo(rutas(i) & ".ids")
                        Dim original1_len As Integer = original1.length
                        dgrid.Rows.Add(noimg.Images(0), rutas(i) & ".ids", (original1_len / 1024 / 1000) & " MBs")
                        Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                        pbar.Maximum = dgrid.Rows.Count
                    End If

                    If cadena = "GBA" Then
                        Dim original2 = New System.IO.FileInfo(rutas(i) & ".gba")
                        Dim original2_len As Integer = original2.length
                        dgrid.Rows.Add(noimg.Images(0), rutas(i) & ".gba", (original2_len / 1024 / 1000) & " MBs")
                        Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                        pbar.Maximum = dgrid.Rows.Count
                    End If

                    If cadena = "DSQ" Then
                        Dim original4 = New System.IO.FileInfo(rutas(i) & ".dsq")
                        Dim original4_len As Integer = original4.length
                        dgrid.Rows.Add(noimg.Images(0), rutas(i) & ".dsq", (original4_len / 1024 / 1000) & " MBs")
                        Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                        pbar.Maximum = dgrid.Rows.Count
                    End If

                    Dim sortedKey As RegistryKey
                    Dim sorted As String
                    sortedKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                    sorted = sortedKey.GetValue("Sorted")
                    ' With Sorted "1", the list is sorted by path after each dropped file.
                    ' ANADIR_Click sorts once after all files are added.
                    If sorted = "1" Then
                        Call dgrid.Sort(dgrid.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                    Else
                    End If
                End If
            Next

        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try

    End Sub


    Private Sub dgrid_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgrid.DragEnter
        Try
            ' Only files are taken; other data, such as dragged text, is refused.
            If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick one or more ROM files and adds each one with its icon or placeholder,
    ''' full path and size, using the same size units as dgrid_DragDrop. The file name filter offers
    ''' the four supported types. A file whose last extension is none of NDS, IDS, GBA or DSQ is
    ''' skipped.
    ''' </summary>
    Private Sub ANADIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ANADIR.Click
        Try
            Dim language As RegistryKey
            Dim dirimag As String
            Dim loadstring As String
            language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)

            ' FileName is cleared before the dialog opens, so an empty value afterwards means the
            ' dialog was cancelled rather than left over from an earlier pick.
            ROM_OPEN.FileName = ""
            ROM_OPEN.CheckFileExists = True
            ROM_OPEN.CheckPathExists = True
            ROM_OPEN.Filter = "NDS Rom Files (*.nds)|*.nds|iQue Rom Files (*.ids)|*.ids|GBA Rom Files (*.gba)|*.gba|SuperCard NDS Patched Rom Files (*.nds.dsq)|*.nds.dsq"
            ROM_OPEN.Title = cadenas(32)
            ROM_OPEN.Multiselect = True
            Call ROM_OPEN.ShowDialog()
            Dim filein As String = ROM_OPEN.FileName
            If filein = "" Then
            Else
                Dim i As Integer
                For i = 0 To ROM_OPEN.FileNames.Length - 1
                    Dim Cadena, Caden As String
                    Dim Han As Integer
                    Caden = ROM_OPEN.FileNames(i)
                    Han = Caden.LastIndexOfAny(".")
                    ' The type comes from the last extension only, so a "Game.nds.dsq" picked
                    ' through the fourth filter counts as DSQ and gets the placeholder image.
                    Cadena = Caden.Remove(0, Han + 1).ToUpper
                    If Cadena = "NDS" Then
                        Dim iconomatic2 As New iconizeme
                        iconomatic2.archivo = ROM_OPEN.FileNames(i)
                        iconomatic2.limits()
                        iconomatic2.paleta_colores()
                        iconomatic2.devuelve_tiles()
                        mybitmap = iconomatic2.devuelveme
                        Dim original = New System.IO.FileInfo(ROM_OPEN.FileNames(i))
                        ' FileInfo.Length is a Long, and assigning it to an Integer throws for
                        ' files of 2 GiB or more.
                        Dim original_len As Integer = original.length
                        dgrid.Rows.Add(mybitmap, ROM_OPEN.FileNames(i), (original_len / 1024 / 1000) & " MBs")
                    End If
                    If Cadena = "IDS" Then
                        Dim original1 = New System.IO.FileInfo(ROM_OPEN.FileNames(i))
                        Dim original1_len As Integer = original1.length
                        dgrid.Rows.Add(noimg.Images(0), ROM_OPEN.FileNames(i), (original1_len / 1024 / 1000) & " MBs")
                    End If
                    If Cadena = "GBA" Then
                        Dim original2 = New System.IO.FileInfo(ROM_OPEN.FileNames(i))
                        Dim original2_len As Integer = original2.length
                        dgrid.Rows.Add(noimg.Images(0), ROM_OPEN.FileNames(i), (original2_len / 1024 / 1000) & " MBs")
                    End If
                    If Cadena = "DSQ" Then
                        Dim original4 = New System.IO.FileInfo(ROM_OPEN.FileNames(i))
                        Dim original4_len As Integer = original4.length
                        dgrid.Rows.Add(noimg.Images(0), ROM_OPEN.FileNames(i), (original4_len / 1024 / 1000) & " MBs")
                    End If
                Next i
                ' The label and the progress bar's Maximum are updated once after the loop, from
                ' the total row count, which includes rows already in the list.
                Label2.Text = dgrid.Rows.Count & " " & cadenas(33)
                pbar.Maximum = dgrid.Rows.Count

                Dim sortedKey As RegistryKey
                Dim sorted As String
                sortedKey = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
                sorted = sortedKey.GetValue("Sorted")
                If sorted = "1" Then
                    Call dgrid.Sort(dgrid.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                Else
                End If
            End If
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    Private Sub LIMPIAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LIMPIAR.Click
        Try
            Dim language As RegistryKey
            Dim dirimag As String
            Dim loadstring As String
            language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            dgrid.Rows.Clear()
            Label2.Text = cadenas(24)
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the restore window modally and disposes it as soon as it closes.
    ''' </summary>
    Private Sub restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles restore.Click
        Try
            Dim rellen1 As New rellen
            rellen1.ShowDialog()
            ' Disposed at once: under Mono, finalizing a closed window that showed message boxes
            ' ends the program.
            rellen1.Dispose()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar's exit button closes the program, like the menu's exit item.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Application.Exit()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar's history button opens the same dialog as the history menu item and disposes it
    ''' after it closes.
    ''' </summary>
    Private Sub HIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HIST.Click
        Try
            Dim historial1 As New historial
            historial1.ShowDialog()
            ' Disposed at once: under Mono, finalizing a closed window that showed message boxes
            ' ends the program.
            historial1.Dispose()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar's options button opens the same dialog as the options menu item.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            Dim opciones As New mainoptions
            opciones.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar's statistics button opens the same dialog as the statistics menu item.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            Dim estadis As New estadistikas
            estadis.ShowDialog()
        Catch ex As Exception
            Dim dirimag As String
            Dim loadstring As String
            Dim language = Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner", True)
            Dim current As String = language.GetValue("CurLang")
            dirimag = Application.StartupPath & "\Language\" & current
            If File.Exists(dirimag) = False Then
                Application.Exit()
                Exit Sub
            End If
            Dim sr As StreamReader = New StreamReader(dirimag)
            loadstring = sr.ReadToEnd()
            sr.Close()
            Dim cadenas() As String = Split(loadstring, vbCrLf)
            Dim tostring As String = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & cadenas(52)
            Dim tipo1 As MsgBoxStyle = MsgBoxStyle.Critical
            Dim lastly1 As MsgBoxResult = MsgBox(tostring, tipo1, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

End Class
