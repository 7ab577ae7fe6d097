''' <summary>
''' Covers the history window and the fill window. The history tests write .NDB records and one PNG
''' icon straight into the History folders. They then drive historial through a Harness step that
''' gathers what it shows, for assertion after it closes. The fill tests use the Fill helper, which
''' opens rellen from the restore item, while further steps answer the open and save dialogs its
''' buttons show.
''' </summary>
Public Class HistoryAndFillTests
    <Fact>
    Public Sub TheHistoryShowsTheSelectedRecordAndDeletesEveryListedOne()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                Dim texto As String = Path.Combine(Harness.Folder, "History/NDText/")
                Dim iconos As String = Path.Combine(Harness.Folder, "History/NDIcons/")
                For Each registro As String() In {
                        New String() {"Alpha", "Alpha.NDS", "NDS", "8.192", "4.096", "4.096", "3", "12/15/2026 10:00:00"},
                        New String() {"Beta", "Beta.GBA", "GBA", "4.096", "1.5", "2.596", "4", "12/15/2026 11:00:00"}}
                    ' Each field after the name goes through principal.SC and is followed by
                    ' ChrW(141) and ChrW(352). The file is written as UTF-8, so those two
                    ' characters survive to be read back.
                    File.WriteAllText(texto & registro(0) & ".NDB",
                        String.Concat(registro.Skip(1).Select(Function(c) principal.SC(c) & ChrW(141) & ChrW(352))), Text.Encoding.UTF8)
                Next
                Dim icono As New Bitmap(32, 32)
                Graphics.FromImage(icono).Clear(Color.Red)
                ' Only Alpha gets an icon, so Beta is expected to show noimg's first image.
                icono.Save(iconos & "Alpha.PNG", Imaging.ImageFormat.Png)
                Dim vistas As New List(Of String)
                h.Steps("historial") =
                    Sub(f)
                        Dim hist As historial = f
                        Dim vista As Func(Of String) = Function() String.Join("|", {hist.romname.Text, hist.rom_tipo.Text, hist.peso_orig.Text,
                            hist.peso_cleaned.Text, hist.peso_ganado.Text, hist.rom_num.Text, hist.peso_fecha.Text,
                            hist.TrackBar1.Maximum & "/" & hist.TrackBar1.Value, CType(hist.PictureBox2.Image, Bitmap).GetPixel(0, 0).ToArgb()})
                        ' The names are sorted before joining, so the check does not depend on the
                        ' order the history lists its files.
                        vistas.Add(String.Join(",", hist.ListBox1.Items.Cast(Of String).OrderBy(Function(n) n)))
                        Dim primera As String = vista()
                        For Each nombre As String In {"Alpha", "Beta"}
                            hist.ListBox1.SelectedItem = nombre
                            vistas.Add(vista())
                        Next
                        ' On opening it shows the first listed record.
                        hist.ListBox1.SelectedIndex = 0
                        vistas.Add(CStr(primera = vista()))
                        hist.Button1.PerformClick()
                        vistas.Add(hist.ListBox1.Items.Count & "|" & hist.romname.Text)
                        f.Close()
                    End Sub

                principal.HIST.PerformClick()

                Dim blanco As Integer = CType(principal.noimg.Images(0), Bitmap).GetPixel(0, 0).ToArgb()
                ' The track values match the sizes rounded to whole numbers: 8.192 and 4.096 give
                ' 8/4, and 4.096 and 1.5 give 4/2.
                Assert.Equal({"Alpha,Beta",
                              "Alpha.NDS|NDS|8.192 MBs|4.096 MBs|4.096 MBs|3|12/15/2026 10:00:00|8/4|" & Color.Red.ToArgb(),
                              "Beta.GBA|GBA|4.096 MBs|1.5 MBs|2.596 MBs|4|12/15/2026 11:00:00|4/2|" & blanco,
                              "True", "0|" & Harness.Lang(127)}, vistas)
                Assert.Equal({Harness.Lang(129) & vbCrLf & Harness.Lang(130), Harness.Lang(131)}, h.Messages)
                ' The text records and the PNG icons are both removed.
                Assert.Empty(Directory.GetFiles(texto))
                Assert.Empty(Directory.GetFiles(iconos))
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyHistoryHasNothingToDelete()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                h.Steps("historial") =
                    Sub(f)
                        CType(f, historial).Button1.PerformClick()
                        f.Close()
                    End Sub

                principal.HistorialDeLaAplicaciónToolStripMenuItem.PerformClick()

                ' Shown proves the step ran on historial, so the single message comes from its
                ' Button1 click.
                Assert.Equal({"historial"}, h.Shown)
                Assert.Equal({Harness.Lang(128)}, h.Messages)
            End Sub)
    End Sub

    ''' <summary>
    ''' The step must be in place before restore is clicked, because rellen is answered only on a
    ''' later Harness tick. The window is captured so the caller can inspect it after it closes.
    ''' </summary>
    Private Shared Function Fill(ByVal h As Harness, ByVal principal As Form1, ByVal script As Action(Of rellen)) As rellen
        Dim ventana As rellen = Nothing
        h.Steps("rellen") =
            Sub(f)
                ventana = f
                script(ventana)
                f.Close()
            End Sub
        principal.restore.PerformClick()
        Return ventana
    End Function

    <Fact>
    Public Sub FillCopiesTheRomAndPadsItWithZerosToTheNextPowerOfTwo()
        Harness.Run(
            Sub(h)
                ' 3000000 is not a power of two; the next one up is 2^22 = 4194304, the size the
                ' padded copy must reach.
                Dim origen As String = h.Rom("Fill/Game.nds", 3000000, 2000000)
                Dim destino As String = Path.Combine(h.Dir, "Fill/Padded.nds")
                Dim principal As Form1 = h.Start()
                Dim tamanos As String = Nothing
                h.Steps(Harness.Lang(137)) = Sub(f) Harness.Pick(CType(Application.OpenForms("rellen"), rellen).opx, origen)
                h.Steps(Harness.Lang(140)) = Sub(f) Harness.Pick(CType(Application.OpenForms("rellen"), rellen).sax, destino)

                Dim ventana As rellen = Fill(h, principal,
                    Sub(r)
                        r.Button1.PerformClick()
                        r.Button2.PerformClick()
                        tamanos = r.Label4.Text & "|" & r.Label5.Text & "|" & r.Label8.Text
                        r.Button3.PerformClick()
                    End Sub)

                Assert.Empty(h.Messages)
                Assert.Equal("3000000 bytes|4194304 bytes|" & destino, tamanos)
                Dim relleno As Byte() = File.ReadAllBytes(destino)
                Assert.Equal(4194304, relleno.Length)
                ' The remaining 4194304 − 3000000 = 1194304 bytes must all be zero.
                Assert.Equal(File.ReadAllBytes(origen), relleno.Take(3000000))
                Assert.True(relleno.Skip(3000000).All(Function(b) b = 0))
            End Sub)
    End Sub

    <Fact>
    Public Sub FillRefusesAStandardSizeAndAsksForMissingPaths()
        Harness.Run(
            Sub(h)
                ' 1048576 is exactly 2^20, a size the fill refuses.
                Dim exacta As String = h.Rom("Fill/Exact.nds", 1048576, 5000)
                Dim otra As String = h.Rom("Fill/Other.nds", 3000000, 5000)
                Dim principal As Form1 = h.Start()
                Dim elegida As String = exacta
                Dim estado As String = Nothing
                h.Steps(Harness.Lang(137)) = Sub(f) Harness.Pick(CType(Application.OpenForms("rellen"), rellen).opx, elegida)

                Fill(h, principal,
                    Sub(r)
                        r.Button3.PerformClick()
                        r.Button1.PerformClick()
                        estado = r.Label5.Text & "|" & r.Button2.Enabled & "|" & r.Button3.Enabled
                        ' The open step reads elegida only when it runs, so changing it here makes
                        ' the next Button1 pick Other.
                        elegida = otra
                        r.Button1.PerformClick()
                        r.Button3.PerformClick()
                    End Sub)

                Assert.Equal("S/N|False|False", estado)
                Assert.Equal({Harness.Lang(141), Harness.Lang(138) & vbCrLf & Harness.Lang(139), Harness.Lang(142) & vbCrLf & Harness.Lang(143)}, h.Messages)
            End Sub)
    End Sub
End Class
