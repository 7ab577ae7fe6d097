''' <summary>
''' Checks the help and thanks windows. The help test records the text of each of seven topics. It
''' opens help both from the menu and through a help request on the main window, and expects the
''' same text sequence from each. It then moves the language file away while help is open, to check
''' that clicking a topic ends the program. The thanks test follows the link into the browser
''' window, comes back, then clicks the picture, and expects the browser window with the same title
''' both times.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub EachHelpTopicShowsItsTextAndAHelpRequestOpensHelp()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                Dim textos As New List(Of String)
                h.Steps("ayuda") =
                    Sub(f)
                        Dim ayuda As ayuda = f
                        textos.Add(ayuda.Text & "|" & ayuda.Label1.Text & "|" & ayuda.texto.Text)
                        ' Each topic click replaces texto, so reading it after every click records
                        ' one entry per topic, seven in all.
                        For Each tema As Label In {ayuda.Label1, ayuda.Label2, ayuda.Label3, ayuda.Label4, ayuda.Label5, ayuda.Label6, ayuda.Label7}
                            Harness.Raise(tema, "OnClick", EventArgs.Empty)
                            textos.Add(ayuda.texto.Text)
                        Next
                        f.Close()
                    End Sub

                principal.AyudaToolStripMenuItem.PerformClick()
                ' A help request on the main window must open the same help window, so Shown holds
                ' ayuda twice and the texts repeat.
                Harness.Raise(principal, "OnHelpRequested", New HelpEventArgs(Point.Empty))

                Assert.Empty(h.Messages)
                Assert.Equal({"ayuda", "ayuda"}, h.Shown)
                ' The first entry joins the title, the first label and the starting text. The
                ' topic texts are consecutive language entries from 95, so seven topics read 95
                ' through 101.
                Dim esperado As New List(Of String) From {Harness.Lang(85) & "|" & Harness.Lang(87) & "|" & Harness.Lang(94)}
                esperado.AddRange(Enumerable.Range(95, 7).Select(Function(n) Harness.Lang(n)))
                Assert.Equal(esperado.Concat(esperado), textos)

                ' A topic clicked once the language file is gone closes the program.
                h.Steps("ayuda") =
                    Sub(f)
                        ' Once the language file is moved away, the topic click is expected to
                        ' close everything without any message.
                        File.Move(Path.Combine(Harness.Folder, "Language", "Default.inf"), Path.Combine(h.Dir, "Default.inf"))
                        Harness.Raise(CType(f, ayuda).Label1, "OnClick", EventArgs.Empty)
                    End Sub
                ' The target directory of the move is created before the click that triggers it.
                Directory.CreateDirectory(h.Dir)
                principal.AyudaToolStripMenuItem.PerformClick()
                Assert.Empty(h.Messages)
                Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.IsDisposed))
            End Sub)
    End Sub

    <Fact>
    Public Sub ThanksShowsItsTextsAndItsLinkOpensTheBrowserOnItsAddress()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                Dim vistos As New List(Of String)
                h.Steps("agradecimientos") =
                    Sub(f)
                        Dim gracias As agradecimientos = f
                        vistos.Add(gracias.Text & "|" & gracias.Label1.Text & "|" & gracias.Label3.Text & "|" & gracias.Label5.Text)
                        ' The link click opens the browser window, whose title is expected to
                        ' combine a language entry with the link address.
                        Harness.Raise(gracias.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(gracias.LinkLabel1.Links(0)))
                        ' Recorded after the browser window closes, to show that the thanks window
                        ' is still visible.
                        vistos.Add("back " & gracias.Visible)
                        ' Clicking the picture is expected to open the browser on the same address
                        ' a second time.
                        Harness.Raise(gracias.PictureBox1, "OnClick", EventArgs.Empty)
                        f.Close()
                    End Sub
                h.Steps("navega") =
                    Sub(f)
                        Dim navegador As navega = f
                        vistos.Add(navegador.Text)
                        f.Close()
                    End Sub

                principal.AgradecimientosToolStripMenuItem.PerformClick()

                Assert.Empty(h.Messages)
                Dim direccion As String = "http://www.romtools.example/"
                Assert.Equal({Harness.Lang(14) & "|" & Harness.Lang(80) & "|" & Harness.Lang(82) & "|" & Harness.Lang(84) & " DevAutor (Nombre Apellido)",
                              Harness.Lang(175) & " - " & direccion, "back True", Harness.Lang(175) & " - " & direccion}, vistos)
            End Sub)
    End Sub
End Class
