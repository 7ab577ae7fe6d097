''' <summary>
''' Drives the options, statistics and about windows through the main window's buttons and menu
''' items, then checks what each window shows and what ends up in the stored settings. Each test
''' registers handlers keyed by window name before the click that opens that window, and each
''' handler reads the controls, edits them and presses a button that closes the window. The accept
''' test then adds ROMs and cleans them to show that the main window follows the saved options.
''' </summary>
Public Class OptionTests
    ''' <summary>
    ''' Setting keys compared in this order by both the accept and cancel tests, so adding or
    ''' reordering a key means updating the expected array in the accept test.
    ''' </summary>
    Private Shared ReadOnly Names As String() = {"CurLang", "ExtractDir", "Sufix", "Sorted", "BalloonTip", "SentTray",
        "ShowSplash", "Sound1Enabled", "Sound1Media", "Sound2Enabled", "Sound2Media"}

    <Fact>
    Public Sub AcceptWritesTheOptionsThatTheMainWindowThenFollows()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                Dim mostrado As String = Nothing
                ' Registered before the toolbar click below, because that click opens the window
                ' this handler acts on.
                h.Steps("mainoptions") =
                    Sub(f)
                        Dim opciones As mainoptions = f
                        ' Captures the language list, the selected language, the suffix, two
                        ' checkboxes and the first sound path before any edit, so the assertion
                        ' checks the loaded values rather than the edited ones.
                        mostrado = String.Join("|", opciones.ComboBox1.Items.Cast(Of String)) & "|" & opciones.ComboBox1.SelectedItem & "|" &
                            opciones.TextBox2.Text & "|" & opciones.CheckBox1.Checked & "|" & opciones.CheckBox2.Checked & "|" & opciones.TextBox3.Text
                        opciones.CheckBox1.Checked = True
                        opciones.CheckBox2.Checked = False
                        opciones.CheckBox5.Checked = False
                        opciones.TextBox2.Text = "-MINE-"
                        ' Of the asserted settings, Sufix -MINE-, Sorted 1, BalloonTip 0 and
                        ' Sound1Enabled 0 are the ones these edits are expected to produce once
                        ' this button saves.
                        opciones.Button4.PerformClick()
                    End Sub

                principal.ToolStripButton4.PerformClick()

                Assert.Equal("Default|Default|-CLEANED-|False|True|" & Harness.Setting("Sound1Media"), mostrado)
                ' ExtractDir is expected empty, and the File.Exists checks below expect each
                ' output beside its source.
                Assert.Equal({"Default.inf", "", "-MINE-", "1", "0", "1", "0", "0", Harness.Setting("Sound1Media"), "1", Harness.Setting("Sound2Media")},
                             Names.Select(Function(n) Harness.Setting(n)))
                ' The paths are listed b before a on purpose: with Sorted now 1, the grid is
                ' expected to hold a then b, which is the reverse of the picked array.
                Dim roms As String() = {h.Rom("Roms/b.nds", 8192, 5000), h.Rom("Roms/a.nds", 8192, 5000)}
                ' The open dialog is matched by a localized language entry rather than by a form
                ' name.
                h.Steps(Harness.Lang(32)) = Sub(f) Harness.Pick(principal.ROM_OPEN, roms)
                principal.ANADIR.PerformClick()
                Assert.Equal({roms(1), roms(0)}, principal.dgrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
                principal.Button1.PerformClick()
                ' An output name is the whole source path, extension included, plus the suffix and
                ' .NDS, so Roms/b.nds becomes Roms/b.nds-MINE-.NDS.
                Assert.True(File.Exists(roms(0) & "-MINE-.NDS"))
                Assert.True(File.Exists(roms(1) & "-MINE-.NDS"))
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelWritesNothing()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                ' The snapshot is taken after start, so any values written at startup are part of
                ' the baseline.
                Dim antes As String() = Names.Select(Function(n) Harness.Setting(n)).ToArray()
                h.Steps("mainoptions") =
                    Sub(f)
                        Dim opciones As mainoptions = f
                        opciones.CheckBox1.Checked = True
                        opciones.TextBox1.Text = h.Dir
                        ' Button5 closes the window after two edits, so equality with the snapshot
                        ' shows that neither edit was stored.
                        opciones.Button5.PerformClick()
                    End Sub

                ' Opens the options window from the menu item rather than from the toolbar button
                ' used in the accept test.
                principal.OpcionesDeLaAplicaciónToolStripMenuItem.PerformClick()

                Assert.Equal({"mainoptions"}, h.Shown)
                Assert.Equal(antes, Names.Select(Function(n) Harness.Setting(n)))
            End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsAndAboutShowWhatTheyAreAbout()
        Harness.Run(
            Sub(h)
                ' The counters are seeded before Start, and both label pairs are expected to show
                ' them unchanged.
                Harness.SetSetting("Cleans", "12")
                Harness.SetSetting("Space", "345")
                Dim principal As Form1 = h.Start()
                Dim vistos As New List(Of String)
                h.Steps("estadistikas") =
                    Sub(f)
                        Dim estadis As estadistikas = f
                        vistos.Add(estadis.Label1.Text & " " & estadis.Label2.Text & "|" & estadis.Label3.Text & " " & estadis.Label4.Text)
                        estadis.Button1.PerformClick()
                    End Sub
                h.Steps("about") =
                    Sub(f)
                        Dim acerca As about = f
                        vistos.Add(acerca.Label1.Text & "|" & acerca.Label2.Text & "|" & acerca.Label4.Text)
                        acerca.Button1.PerformClick()
                    End Sub

                ' Two entry points open the statistics window, so vistos is expected to hold the
                ' same totals string twice before the about entry.
                principal.ToolStripButton2.PerformClick()
                principal.EstadísticasDeLaAplicaciónToolStripMenuItem.PerformClick()
                principal.SobreLaAplicaciónToolStripMenuItem1.PerformClick()

                Assert.Empty(h.Messages)
                Dim totales As String = Harness.Lang(66) & " 12|" & Harness.Lang(67) & " 345 " & Harness.Lang(68)
                Assert.Equal({totales, totales, "NDS Rom Cleaner|Version 2.0b|" & Harness.Lang(5) & " DevAutor (Nombre Apellido)"}, vistos)
            End Sub)
    End Sub
End Class
