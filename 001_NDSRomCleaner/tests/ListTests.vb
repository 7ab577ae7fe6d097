Imports System.Reflection

''' <summary>
''' Checks how rows enter and leave Form1's grid: the ANADIR dialog, drag and drop on dgrid, Button2
''' and LIMPIAR. It covers the icon, path and size columns and the count label.
''' </summary>
Public Class ListTests
    ''' <summary>
    ''' These are the exact ARGB values of the red and green that Harness.Rom puts in the icon,
    ''' compared against GetPixel results.
    ''' </summary>
    Private Shared ReadOnly Red As Integer = Color.FromArgb(255, 255, 0, 0).ToArgb()
    Private Shared ReadOnly Green As Integer = Color.FromArgb(255, 0, 255, 0).ToArgb()

    ''' <summary>
    ''' Invokes Control's protected OnDragDrop on the grid through reflection, as a real drop would,
    ''' with the paths as a FileDrop list.
    ''' </summary>
    Private Shared Sub Drop(ByVal principal As Form1, ByVal ParamArray paths() As String)
        Dim datos As New DataObject(DataFormats.FileDrop, paths)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
            principal.dgrid, {New DragEventArgs(datos, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    <Fact>
    Public Sub TheAddButtonListsSeveralRomsWithTheNdsIconAndTheirSizes()
        Harness.Run(
            Sub(h)
                Dim nds As String = h.Rom("Roms/Game.nds", 3145728, 1000000)
                Dim gba As String = h.Rom("Roms/Other.gba", 8192, 5000)
                Dim ids As String = h.Rom("Roms/Third.ids", 8192, 5000)
                Dim dsq As String = h.Rom("Roms/Fourth.nds.dsq", 8192, 5000)
                Dim principal As Form1 = h.Start()
                ' The rows are compared with ROM_OPEN.FileNames rather than the order picked here,
                ' so any reordering by the dialog is allowed.
                h.Steps(Harness.Lang(32)) = Sub(f) Harness.Pick(principal.ROM_OPEN, gba, nds, ids, dsq)

                ' The NDS ROM is held open for reading meanwhile, as an emulator would hold it.
                Using abierta As New FileStream(nds, FileMode.Open, FileAccess.Read, FileShare.Read)
                    ' The empty Messages check afterwards shows that adding succeeds while another
                    ' stream holds the file with FileShare.Read.
                    principal.ANADIR.PerformClick()
                End Using

                Assert.Empty(h.Messages)
                Dim rutas = principal.dgrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value).ToList()
                Assert.Equal(principal.ROM_OPEN.FileNames, rutas)
                Assert.Equal({dsq, nds, gba, ids}, rutas.OrderBy(Function(r) r))
                Dim fila As DataGridViewRow = principal.dgrid.Rows(rutas.IndexOf(nds))
                Assert.Equal("3.072 MBs", fila.Cells(2).Value)
                Dim icono As Bitmap = fila.Cells(0).Value
                Assert.Equal(New Size(32, 32), icono.Size)
                Assert.Equal(Red, icono.GetPixel(0, 0).ToArgb())
                Assert.Equal(Green, icono.GetPixel(1, 0).ToArgb())
                Assert.Equal(Red, icono.GetPixel(8, 8).ToArgb())
                ' Non-NDS files get an image of noimg's type that is not the red of an NDS icon.
                Assert.Same(principal.noimg.Images(0).GetType(), principal.dgrid.Rows(rutas.IndexOf(gba)).Cells(0).Value.GetType())
                Assert.NotEqual(Red, CType(principal.dgrid.Rows(rutas.IndexOf(gba)).Cells(0).Value, Bitmap).GetPixel(0, 0).ToArgb())
                Assert.Equal("4 " & Harness.Lang(33), principal.Label2.Text)
                Assert.Equal(4, principal.pbar.Maximum)
            End Sub)
    End Sub

    <Fact>
    Public Sub DroppedFilesAreListedAndAMissingOneIsReported()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                ' The text drag must end with Effect None and the file drag with Copy. Only the
                ' data format decides, since Game.nds need not exist for DragEnter.
                Dim texto As New DragEventArgs(New DataObject(DataFormats.Text, "Game.nds"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                Harness.Raise(principal.dgrid, "OnDragEnter", texto)
                Dim archivos As New DragEventArgs(New DataObject(DataFormats.FileDrop, {"Game.nds"}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                Harness.Raise(principal.dgrid, "OnDragEnter", archivos)

                ' Of these five paths, Gone.nds does not exist, Readme has no extension and Old.gb
                ' is not accepted. Only Game.nds and Other.gba, in drop order, are expected, with
                ' a single message.
                Drop(principal, h.Rom("Roms/Game.nds", 8192, 5000), Path.Combine(h.Dir, "Gone.nds"), h.Rom("Roms/Readme", 8192, 5000),
                     h.Rom("Roms/Old.gb", 8192, 5000), h.Rom("Roms/Other.gba", 8192, 5000))

                Assert.Equal(DragDropEffects.None, texto.Effect)
                Assert.Equal(DragDropEffects.Copy, archivos.Effect)
                Assert.Equal({Harness.Lang(64)}, h.Messages)
                Assert.Equal({Path.Combine(h.Dir, "Roms/Game.nds"), Path.Combine(h.Dir, "Roms/Other.gba")},
                             principal.dgrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                Assert.Equal(Red, CType(principal.dgrid.Rows(0).Cells(0).Value, Bitmap).GetPixel(0, 0).ToArgb())
                Assert.Equal("2 " & Harness.Lang(33), principal.Label2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub RowsAreRemovedByTheButtonAndTheClearButtonAndAnEmptyListCannotBeCleaned()
        Harness.Run(
            Sub(h)
                Dim principal As Form1 = h.Start()
                Drop(principal, h.Rom("a.gba", 8192, 5000), h.Rom("b.gba", 8192, 5000), h.Rom("c.gba", 8192, 5000))

                ' Rows 0 and 2 are selected together, so one Button2 click removes a
                ' non-contiguous selection.
                principal.dgrid.ClearSelection()
                principal.dgrid.Rows(0).Selected = True
                principal.dgrid.Rows(2).Selected = True
                principal.Button2.PerformClick()
                Assert.Equal({Path.Combine(h.Dir, "b.gba")}, principal.dgrid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value))
                Assert.Equal("1 " & Harness.Lang(33), principal.Label2.Text)

                principal.dgrid.ClearSelection()
                principal.Button2.PerformClick()
                Assert.Equal(0, principal.dgrid.Rows.Count)
                Assert.Equal(Harness.Lang(24), principal.Label2.Text)

                ' Button2 and Button1 on an empty list, then LIMPIAR on one row: across these only
                ' the two messages asserted at the end may appear.
                principal.Button2.PerformClick()
                principal.Button1.PerformClick()
                Drop(principal, h.Rom("d.gba", 8192, 5000))
                principal.LIMPIAR.PerformClick()
                Assert.Equal(0, principal.dgrid.Rows.Count)
                Assert.Equal(Harness.Lang(24), principal.Label2.Text)
                Assert.Equal({Harness.Lang(56), Harness.Lang(57) & vbCrLf & Harness.Lang(58)}, h.Messages)
            End Sub)
    End Sub
End Class
