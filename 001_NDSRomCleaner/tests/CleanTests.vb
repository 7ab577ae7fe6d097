''' <summary>
''' Drives Form1's clean button end to end through Harness. Each test makes synthetic ROMs, queues
''' them through the ANADIR file dialog and clicks Button1. It then checks the message boxes, the
''' files written, the registry totals and the main window. The first test also opens the history
''' while it checks; the others cover an ExtractDir destination and a ROM that cannot be cleaned.
''' </summary>
Public Class CleanTests
    Private Shared Function Grid(ByVal principal As Form1) As List(Of Object)
        Return principal.dgrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value).ToList()
    End Function

    Private Shared Sub Add(ByVal h As Harness, ByVal principal As Form1, ByVal ParamArray paths() As String)
        h.Steps(Harness.Lang(32)) = Sub(f) Harness.Pick(principal.ROM_OPEN, paths)
        principal.ANADIR.PerformClick()
    End Sub

    <Fact>
    Public Sub CleaningPutsTheTrimmedRomBesideItsSourceAndTheHistoryShowsItsRecord()
        Harness.Run(
            Sub(h)
                ' 3145728 bytes with the last data byte at 999999 and 0xFF filler after it. The
                ' cleaned copy is expected to keep exactly the first 1000000 bytes.
                Dim rom As String = h.Rom("Roms/Game.nds", 3145728, 999999)
                Dim principal As Form1 = h.Start()
                Add(h, principal, rom)
                Dim ficha As New Dictionary(Of String, Object)
                ' The history closes before the asserts run, so its fields are copied into ficha
                ' while it is open.
                h.Steps("historial") =
                    Sub(f)
                        Dim hist As historial = f
                        ficha("list") = hist.ListBox1.Items.Cast(Of String).ToArray()
                        For Each campo As Label In {hist.romname, hist.rom_tipo, hist.peso_orig, hist.peso_cleaned, hist.peso_ganado, hist.rom_num}
                            ficha(campo.Name) = campo.Text
                        Next
                        ficha("track") = hist.TrackBar1.Maximum & "/" & hist.TrackBar1.Value
                        ficha("icon") = CType(hist.PictureBox2.Image, Bitmap).GetPixel(0, 0).ToArgb()
                        f.Close()
                    End Sub

                principal.Button1.PerformClick()

                Assert.Equal({Harness.Lang(59) & " 1 ROMs." & vbCrLf & Harness.Lang(60), Harness.Lang(62) & vbCrLf & Harness.Lang(63)}, h.Messages)
                ' The copy sits beside the source, with -CLEANED-.NDS appended to the whole file
                ' name, extension included.
                Assert.Equal(File.ReadAllBytes(rom).Take(1000000), File.ReadAllBytes(rom & "-CLEANED-.NDS"))
                Assert.True(File.Exists(Path.Combine(Harness.Folder, "History/NDIcons/Game.PNG")))
                Assert.Equal("1", Harness.Setting("Cleans"))
                ' One clean raises Space to "2". The original is 3145728/1024/1000 = 3.072,
                ' against 1000000/1024/1000 ≈ 0.977 kept, so about 2.095 is saved.
                Assert.Equal("2", Harness.Setting("Space"))
                Assert.Equal("1", principal.ROMSN.Text)
                Assert.Empty(Grid(principal))
                Assert.True(principal.Visible)

                principal.HIST.PerformClick()

                Assert.Equal({"Game"}, ficha("list"))
                Assert.Equal("Game.NDS", ficha("romname"))
                Assert.Equal("NDS", ficha("rom_tipo"))
                Assert.Equal("3.072 MBs", ficha("peso_orig"))
                Assert.Equal(CStr(1000000 / 1024 / 1000) & " MBs", ficha("peso_cleaned"))
                Assert.Equal(CStr(3145728 / 1024 / 1000 - 1000000 / 1024 / 1000) & " MBs", ficha("peso_ganado"))
                Assert.Equal("1", ficha("rom_num"))
                Assert.Equal("3/1", ficha("track"))
                Assert.Equal(Color.Red.ToArgb(), ficha("icon"))
            End Sub)
    End Sub

    <Fact>
    Public Sub WithAnExtractDirTheCleanedRomIsMovedThereUnderItsOwnName()
        Harness.Run(
            Sub(h)
                Dim salida As String = Path.Combine(h.Dir, "Out")
                Harness.SetSetting("ExtractDir", salida)
                ' 65536 bytes with data up to byte 40000. The expected output is 40016 bytes, 16
                ' past that byte, where the first test expects exactly lastData+1.
                Dim rom As String = h.Rom("Roms/Game.NDS", 65536, 40000)
                Dim principal As Form1 = h.Start()
                Add(h, principal, rom)

                principal.Button1.PerformClick()

                Assert.Equal(2, h.Messages.Count)
                Assert.Equal(File.ReadAllBytes(rom).Take(40016), File.ReadAllBytes(Path.Combine(salida, "Game.NDS")))
                ' The source keeps its full size, so cleaning writes a copy rather than trimming
                ' in place.
                Assert.Equal(65536, New FileInfo(rom).Length)
                Assert.True(File.Exists(Path.Combine(Harness.Folder, "History/NDText/Game.NDB")))
                Assert.Equal("1", Harness.Setting("Cleans"))
            End Sub)
    End Sub

    <Fact>
    Public Sub TheTrayIconShowsTheBandOfTheLastCleanedRomAndAFailedRomIsSkipped()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                ' porcientos is refilled with 16 solid bitmaps of distinct colours, so the band on
                ' the tray icon can be read back from one pixel.
                principal.porcientos.Images.Clear()
                For k As Integer = 0 To 15
                    Dim banda As New Bitmap(16, 16)
                    Graphics.FromImage(banda).Clear(Color.FromArgb(255, k * 16, 255 - k * 16, k * 8))
                    principal.porcientos.Images.Add(banda)
                Next
                Dim buena As String = h.Rom("Good.nds", 8192, 5000)
                Dim mala As String = Path.Combine(h.Dir, "Bad.gba")
                File.WriteAllBytes(mala, {1})
                Add(h, principal, buena, mala)

                principal.Button1.PerformClick()

                ' The count is two, as with a single ROM, so the failed Bad.gba adds no message
                ' and raises no unhandled exception, which Harness would also record.
                Assert.Equal(2, h.Messages.Count)
                Dim bandaVista As Integer = principal.NotifyIcon1.Icon.ToBitmap().GetPixel(8, 8).ToArgb()
                Assert.Equal(CType(principal.porcientos.Images(7), Bitmap).GetPixel(8, 8).ToArgb(), bandaVista)
                Assert.NotEqual(CType(principal.porcientos.Images(8), Bitmap).GetPixel(8, 8).ToArgb(), bandaVista)
                Assert.True(File.Exists(buena & "-CLEANED-.NDS"))
                Assert.False(File.Exists(mala & "-CLEANED-.GBA"))
                Assert.Equal("1", Harness.Setting("Cleans"))
            End Sub)
    End Sub
End Class
