''' <summary>
''' Covers program start: the first-run chain of windows and the defaults it stores, a normal later
''' start, and three ways start ends early (a missing language file, another instance running, a
''' missing MultiTrim executable). Each test seeds settings or files before calling Start. It then
''' checks the windows shown, the messages raised and whether any undisposed form remains. Handlers
''' for startup windows must be registered before Start, since those windows appear during it.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub AFirstRunWritesTheDefaultsAndAsksForLanguageAndExtractFolder()
        Harness.Run(
            Sub(h)
                Dim firstLoad As String = Nothing
                Dim languages As String() = Nothing
                Dim salida As String = Path.Combine(h.Dir, "Out")
                ' The splash needs no interaction, so its handler returns at once.
                h.Steps("splash") = Sub(f) Return
                h.Steps("langSELECT") =
                    Sub(f)
                        Dim lang As langSELECT = f
                        ' Read while the language window is open, which shows FirstLoad is 1 at
                        ' this point; the final loop expects it to be 0 afterwards.
                        firstLoad = Harness.Setting("FirstLoad")
                        languages = lang.ListBox1.Items.Cast(Of String).ToArray()
                        ' Default is expected to be the only language listed, as asserted below.
                        lang.ListBox1.SelectedItem = "Default"
                        lang.Button1.PerformClick()
                    End Sub
                h.Steps("extractfold") =
                    Sub(f)
                        ' The folder typed here is expected back verbatim as the ExtractDir
                        ' setting.
                        CType(f, extractfold).TextBox1.Text = salida
                        CType(f, extractfold).Button2.PerformClick()
                    End Sub
                h.Steps("agradecimientos") = Sub(f) f.Close()

                Dim principal As Form1 = h.Start()

                ' The order is checked as well as the set: splash, language, extract folder, then
                ' thanks.
                Assert.Equal({"splash", "langSELECT", "extractfold", "agradecimientos"}, h.Shown)
                Assert.Equal({Harness.Lang(196)}, h.Messages)
                Assert.Equal("1", firstLoad)
                Assert.Equal({"Default"}, languages)
                Assert.True(principal.Visible)
                Assert.True(principal.Enabled)
                Assert.Equal(Harness.Lang(23), principal.Button1.Text)
                ' Full set of first-run defaults. The sound paths are built with backslashes after
                ' the application folder, so they compare as plain strings, not as normalized
                ' paths.
                Dim esperado As New Dictionary(Of String, String) From {
                        {"FirstLoad", "0"}, {"Version", "2.0b"}, {"CurLang", "Default.inf"}, {"ExtractDir", salida},
                        {"ShowSplash", "1"}, {"Sorted", "0"}, {"BalloonTip", "1"}, {"SentTray", "1"}, {"Sufix", "-CLEANED-"},
                        {"Cleans", "0"}, {"Space", "0"}, {"Sound1Enabled", "1"}, {"Sound2Enabled", "1"},
                        {"Sound1Media", Harness.Folder & "\Media\EnterApp.wav"}, {"Sound2Media", Harness.Folder & "\Media\CleanSound.wav"}}
                For Each valor As KeyValuePair(Of String, String) In esperado
                    Assert.Equal(valor.Value, Harness.Setting(valor.Key))
                Next
            End Sub, firstRun:=True)
    End Sub

    <Fact>
    Public Sub ALaterRunOpensTheMainWindowWithItsTextsAndStartSound()
        Harness.Run(
            Sub(h)
                ' Cleans is seeded to 7 so the ROMSN label is checked against a value that is not
                ' the default.
                Harness.SetSetting("Cleans", "7")
                Dim principal As Form1 = h.Start()
                Assert.Empty(h.Messages)
                ' A later run is expected to show no extra window, so any splash or setup window
                ' appearing fails here.
                Assert.Empty(h.Shown)
                Assert.True(principal.Visible)
                Assert.Equal(Harness.Lang(23), principal.Button1.Text)
                Assert.Equal(Harness.Lang(7), principal.AplicaciónToolStripMenuItem.Text)
                Assert.Equal(Harness.Lang(174), principal.ToolStripButton2.ToolTipText)
                Assert.Equal(Harness.Lang(120), principal.dgrid.Columns(1).HeaderText)
                Assert.Equal("7", principal.ROMSN.Text)
                Assert.Equal("1", Harness.Setting("Sound1Enabled"))
            End Sub)
    End Sub

    <Fact>
    Public Sub AMissingLanguageFileIsReportedAndTheProgramEnds()
        Harness.Run(
            Sub(h)
                ' The expected message is literal English rather than a language entry, and it
                ' must match exactly, line break included.
                Harness.SetSetting("CurLang", "Missing.inf")
                h.Start()
                Assert.Equal({"The language file selected is Missing.inf but this not exists" & vbCrLf &
                              "in the Language folder of the application, run again the install application, and try again."}, h.Messages)
                ' No live form may remain, which is how the test checks that the program ended.
                Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed))
            End Sub)
    End Sub

    <Fact>
    Public Sub ASecondInstanceEndsAndLeavesTheFirstOnesFilesAlone()
        Harness.Run(
            Sub(h)
                ' Two processes named Cleaner: on Windows the count includes the program itself.
                Dim programa As String = Path.Combine(h.Dir, "Cleaner")
                Directory.CreateDirectory(h.Dir)
                ' Copying the sleep binary gives two live processes carrying the program's name,
                ' and the argument of 60 seconds keeps them running through the test.
                File.Copy("/bin/sleep", programa)
                Dim otros As Process() = {Process.Start(programa, "60"), Process.Start(programa, "60")}
                ' A working file under TEMP is created so the test can show that start leaves it
                ' in place when it ends early.
                Dim enUso As String = Path.Combine(Harness.Folder, "TEMP", "ROMN0.nds")
                Directory.CreateDirectory(Path.GetDirectoryName(enUso))
                File.WriteAllText(enUso, "ROM being cleaned")
                Try
                    Dim principal As Form1 = h.Start()
                    ' The main window is expected to be disposed straight away, with no message
                    ' shown.
                    Assert.True(principal.IsDisposed)
                    Assert.True(File.Exists(enUso))
                    Assert.Empty(h.Messages)
                Finally
                    ' Killing and waiting in Finally keeps the sleep processes from outliving a
                    ' failing test.
                    For Each otro As Process In otros
                        otro.Kill()
                        otro.WaitForExit()
                    Next
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub WithoutMultiTrimItSaysSoAndEnds()
        ' Moves the executable away so start finds it missing, and the Finally block puts it back
        ' so later tests are unaffected.
        File.Move("/MultiTrim.exe", "/MultiTrim.exe.away")
        Try
            Harness.Run(
                Sub(h)
                    ' Even with ShowSplash on, the expected result is a single three-part message
                    ' and no live form.
                    Harness.SetSetting("ShowSplash", "1")
                    h.Start()
                    Assert.Equal({Harness.Lang(49) & vbCrLf & vbCrLf & Harness.Lang(50) & vbCrLf & Harness.Lang(51)}, h.Messages)
                    Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed))
                End Sub)
        Finally
            File.Move("/MultiTrim.exe.away", "/MultiTrim.exe")
        End Try
    End Sub
End Class
