''' <summary>
''' Lets the user pick a ROM file, shows its size, and writes a copy padded with zero bytes up to
''' the next power-of-two size between 1 MB and 128 MB. Button1_Click picks the source and works out
''' the target size. Button2_Click picks the output path. Button3_Click copies the source there,
''' calls the mb function for the size band to get the target length, and passes it to xmb, which
''' pads the copy. The dialogs opx and sax carry the chosen paths between the handlers, and the
''' interface text comes from a language file named by the registry value CurLang. An exception in
''' any event handler or in xmb shows an error and calls Application.Exit.
''' </summary>
Public Class rellen

    ''' <summary>
    ''' Fills the form caption and labels from the language file. The registry value CurLang names a
    ''' file in the Language folder beside the executable, and its text is split on CRLF, so HRet(n)
    ''' is line n+1 of that file. A file with fewer lines throws IndexOutOfRangeException here,
    ''' which rellen_Load catches.
    ''' </summary>
    Private Sub primarylang()
        Dim FilePath As String
        Dim SR As System.IO.StreamReader
        Dim Contents As String
        Dim HRet As String()
        ' The key is opened read-only under HKEY_LOCAL_MACHINE, and OpenSubKey returns Nothing
        ' when it is absent, so the next line then throws NullReferenceException.
        Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
        Dim CurLang As String = NT.GetValue("CurLang")
        NT.Close()
        FilePath = Application.StartupPath & "\Language\" & CurLang
        SR = New System.IO.StreamReader(FilePath)
        Contents = SR.ReadToEnd()
        SR.Close()
        ' A file saved with bare LF line ends gives a single element, so every index above 0 would
        ' be out of range.
        HRet = Split(Contents, vbCrLf)
        Me.Text = HRet(19)
        '======================================================================
        Label9.Text = HRet(19)
        Label1.Text = HRet(132)
        Label2.Text = HRet(133)
        Label3.Text = HRet(134)
        Label7.Text = HRet(135)
        Button3.Text = HRet(136)
        '======================================================================
    End Sub

    ''' <summary>
    ''' Disables each control placed directly on the form, so no dialog or button can be used while
    ''' Button3_Click is writing the output.
    ''' </summary>
    Private Sub desactiva()
        Dim i As Integer
        For i = 0 To Controls.Count - 1
            Controls(i).Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Re-enables every top-level control, including Button2 and Button3 even if Button1_Click had
    ''' disabled them for a file that needs no padding.
    ''' </summary>
    Private Sub activa()
        Dim i As Integer
        For i = 0 To Controls.Count - 1
            Controls(i).Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Asks for the source ROM and sorts its size into the bands (0, 1 MB) and (2^n MB, 2^(n+1) MB)
    ''' up to 128 MB, then shows the band's upper bound in Label5 as the padded size. The checks are
    ''' separate Ifs rather than ElseIf, but the bands do not overlap, so at most one block runs.
    ''' Example: 3,000,000 bytes lies between 2,097,152 and 4,194,304, so Label5 shows 4194304 bytes
    ''' and Button2 and Button3 are enabled.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            ' The language file is read again on every click, so a change to CurLang or to the
            ' file takes effect without reopening the form.
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            opx.Filter = "NDS Rom Files (*.nds)|*.nds|GBA Rom Files (*.gba)|*.gba|SuperCard NDS Patched Rom Files (*.nds.dsq)|*.nds.dsq"
            ' Clearing the name first means a cancelled dialog leaves it empty, which the test
            ' below and Button3_Click treat as no file chosen.
            opx.FileName = ""
            opx.Title = HRet(137)

            opx.ShowDialog()
            If opx.FileName = "" Then
            Else
                Dim fileex
                Dim filexz As Integer
                fileex = New System.IO.FileInfo(opx.FileName)
                ' CInt throws OverflowException for a file of 2 GB or more, which lands in the
                ' Catch block and ends the program.
                filexz = CInt(fileex.length)
                Label4.Text = CStr(filexz) & " bytes"
                Label6.Text = opx.FileName
                If filexz < 1048576 AndAlso filexz > 0 Then
                    Label5.Text = CStr(1048576) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                ' A file already exactly 1 MB has nothing to pad, so the label shows S/N, both
                ' later buttons are disabled, and the language lines HRet(138) and HRet(139) are
                ' shown. The same pattern repeats at each power of two up to 128 MB.
                If filexz = 1048576 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 2097152 AndAlso filexz > 1048576 Then
                    Label5.Text = CStr(2097152) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 2097152 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 4194304 AndAlso filexz > 2097152 Then
                    Label5.Text = CStr(4194304) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 4194304 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 8388608 AndAlso filexz > 4194304 Then
                    Label5.Text = CStr(8388608) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 8388608 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 16777216 AndAlso filexz > 8388608 Then
                    Label5.Text = CStr(16777216) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 16777216 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 33554432 AndAlso filexz > 16777216 Then
                    Label5.Text = CStr(33554432) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 33554432 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 67108864 AndAlso filexz > 33554432 Then
                    Label5.Text = CStr(67108864) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 67108864 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                If filexz < 134217728 AndAlso filexz > 67108864 Then
                    Label5.Text = CStr(134217728) & " bytes"
                    Button2.Enabled = True
                    Button3.Enabled = True
                End If
                If filexz = 134217728 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                    Dim vbB As String = HRet(138) & vbCrLf & HRet(139)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(vbB, VbC, "NDS Rom Cleaner 2.0b")
                End If
                ' An empty file or one over 128 MB has no size to fill up to.
                If filexz = 0 Or filexz > 134217728 Then
                    Label5.Text = "S/N"
                    Button2.Enabled = False
                    Button3.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' The path is rebuilt here because the Try block's locals are out of scope and may not
            ' have been assigned before the failure.
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            ' Without its language file there is no text for the message, so the program only
            ' closes, as Form1_Load does.
            If System.IO.File.Exists(FilePath) = False Then
                Application.Exit()
                Exit Sub
            End If
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            ' The exception text comes first and the language line HRet(52) follows after a blank
            ' line. Application.Exit runs once the message is dismissed.
            Dim Msgboxx = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & HRet(52)
            Dim MsgStyle = MsgBoxStyle.Critical
            Dim CapXY = MsgBox(Msgboxx, MsgStyle, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Asks for the output path, which is only stored in sax and shown in Label8. No file is
    ''' created until Button3_Click copies the source there.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            sax.Filter = "NDS Rom Files (*.nds)|*.nds|GBA Rom Files (*.gba)|*.gba|SuperCard NDS Patched Rom Files (*.nds.dsq)|*.nds.dsq"
            sax.Title = HRet(140)
            sax.FileName = ""
            sax.ShowDialog()

            If sax.FileName = "" Then
            Else
                ' A cancelled dialog skips this line, so Label8 can still show an earlier path
                ' while sax.FileName is empty, and Button3_Click then asks for an output again.
                Label8.Text = sax.FileName
            End If
        Catch ex As Exception
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            ' Same error path as the other handlers: a missing language file closes the program
            ' without a message, otherwise the error is shown with HRet(52).
            If System.IO.File.Exists(FilePath) = False Then
                Application.Exit()
                Exit Sub
            End If
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            Dim Msgboxx = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & HRet(52)
            Dim MsgStyle = MsgBoxStyle.Critical
            Dim CapXY = MsgBox(Msgboxx, MsgStyle, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Needs both paths. An empty source shows HRet(141), and an empty output shows HRet(142) and
    ''' HRet(143). Otherwise it copies the source to the output and pads only the copy, so the
    ''' source file is never changed. The size is measured again from the source rather than read
    ''' from Label5, and it selects the one band whose mb function gives the target length.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' Hidden at the start and shown again only when a run reaches its end.
            PictureBox2.Visible = False
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            If opx.FileName = "" Then
                Dim VbB As String = HRet(141)
                Dim VbC = MsgBoxStyle.Information
                Dim VbD As MsgBoxStyle = MsgBox(VbB, VbC, "NDS Rom Cleaner 2.0b")
            Else
                If sax.FileName = "" Then
                    Dim VbB As String = HRet(142) & vbCrLf & HRet(143)
                    Dim VbC = MsgBoxStyle.Information
                    Dim VbD As MsgBoxStyle = MsgBox(VbB, VbC, "NDS Rom Cleaner 2.0b")
                Else
                    ' Controls stay disabled while the copy and padding run, and activa at the end
                    ' of the same run enables them again.
                    desactiva()
                    ' The progress values 0 to 4 mark the stages: started, file opened, size read,
                    ' copy made, padding written.
                    pb.Value = 0
                    Dim file
                    Dim filex As Integer
                    Dim Result As String
                    file = New System.IO.FileInfo(opx.FileName)
                    pb.Value = 1
                    filex = CInt(file.length)
                    pb.Value = 2
                    ' Overwrite is True, so an existing file at the output path is replaced before
                    ' the padding is applied.
                    System.IO.File.Copy(opx.FileName, sax.FileName, True)
                    pb.Value = 3
                    ' Result is declared String, so the Integer from an mb function becomes text
                    ' such as "1048576" and is converted back to Integer when passed to xmb. A
                    ' size of 0, an exact power of two, or more than 128 MB matches no block,
                    ' leaving the output as a plain copy and the progress bar at 3.
                    If filex < 1048576 AndAlso filex > 0 Then
                        Result = mb1(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 2097152 AndAlso filex > 1048576 Then
                        Result = mb2(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 4194304 AndAlso filex > 2097152 Then
                        Result = mb4(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 8388608 AndAlso filex > 4194304 Then
                        Result = mb8(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 16777216 AndAlso filex > 8388608 Then
                        Result = mb16(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 33554432 AndAlso filex > 16777216 Then
                        Result = mb32(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 67108864 AndAlso filex > 33554432 Then
                        Result = mb64(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    If filex < 134217728 AndAlso filex > 67108864 Then
                        Result = mb128(sax.FileName)
                        xmb(sax.FileName, Result)
                        pb.Value = 4
                    End If
                    PictureBox2.Visible = True
                    activa()
                End If
            End If
        Catch ex As Exception
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            If System.IO.File.Exists(FilePath) = False Then
                Application.Exit()
                Exit Sub
            End If
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            Dim Msgboxx = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & HRet(52)
            Dim MsgStyle = MsgBoxStyle.Critical
            Dim CapXY = MsgBox(Msgboxx, MsgStyle, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Pads the file at pathz to offsetend bytes. It reads the whole file into data1, enlarges the
    ''' array, and writes it back from offset 0. Example: a 1,500,000-byte copy with offsetend
    ''' 2,097,152 gains 597,152 zero bytes at its end. OpenWrite does not truncate, but in every
    ''' call from Button3_Click the array is longer than the file, so the written data covers all of
    ''' it.
    ''' </summary>
    Sub xmb(ByVal pathz As String, ByVal offsetend As Integer)
        Try
            ' FileLen returns a Long, and CInt sets the same 2 GB limit as the callers.
            Dim offset As Integer = CInt(FileLen(pathz))
            Dim bwrite As System.IO.BinaryReader
            bwrite = New System.IO.BinaryReader(System.IO.File.OpenRead(pathz))
            Dim data1(0 To offset - 1) As Byte
            bwrite.Read(data1, 0, offset)
            bwrite.BaseStream.Flush()
            bwrite.BaseStream.Close()
            bwrite.Close()

            ' ReDim Preserve keeps bytes 0 to offset-1 and fills indexes offset to offsetend-1
            ' with zero, the default Byte value.
            ReDim Preserve data1(offsetend - 1)

            Dim bw1 As System.IO.BinaryWriter
            bw1 = New System.IO.BinaryWriter(System.IO.File.OpenWrite(pathz))
            bw1.BaseStream.Seek(0, System.IO.SeekOrigin.Begin)
            bw1.Write(data1)
            bw1.BaseStream.Flush()
            bw1.Flush()
            bw1.BaseStream.Close()
            bw1.Close()

            Me.WindowState = FormWindowState.Minimized
            Me.WindowState = FormWindowState.Normal
        Catch ex As Exception
            ' A read or write error is handled here with the same message and Application.Exit as
            ' the handlers, and the exception is not passed on to Button3_Click.
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            If System.IO.File.Exists(FilePath) = False Then
                Application.Exit()
                Exit Sub
            End If
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            Dim Msgboxx = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & HRet(52)
            Dim MsgStyle = MsgBoxStyle.Critical
            Dim CapXY = MsgBox(Msgboxx, MsgStyle, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1,048,576, the padded length for files below 1 MB, as an Object because the function
    ''' has no As clause. Button3_Click calls it only for sizes from 1 to 1,048,575 bytes. For a
    ''' 1-byte file stxxs is 0, and Math.Max keeps the index at 0 instead of -1.
    ''' </summary>
    Function mb1(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(Math.Max(stxxs - 1, 0))
        Dim byx As Integer = bpxs
        ' Walks back from the second-to-last byte while bytes equal it, and stops at the first
        ' byte, so a 1-byte file or one whose bytes all match ends there.
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 1048576
        mb1 = offsetend
    End Function

    ''' <summary>
    ''' Returns 2,097,152 after the same scan as mb1. The index stxxs - 1 needs no Math.Max here
    ''' because Button3_Click calls this only for files over 1 MB, so the index is far above 0.
    ''' </summary>
    Function mb2(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 2097152
        mb2 = offsetend
    End Function

    ''' <summary>
    ''' Returns 4,194,304 for the band above 2 MB, and loads the whole file into memory before the
    ''' scan.
    ''' </summary>
    Function mb4(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 4194304
        mb4 = offsetend
    End Function

    ''' <summary>
    ''' Returns 8,388,608 for files between 4 MB and 8 MB, and Button3_Click reaches it only for
    ''' that band.
    ''' </summary>
    Function mb8(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 8388608
        mb8 = offsetend
    End Function

    ''' <summary>
    ''' Returns 16,777,216 for files between 8 MB and 16 MB, and it holds up to 16 MB in brvxs while
    ''' scanning.
    ''' </summary>
    Function mb16(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 16777216
        mb16 = offsetend
    End Function

    ''' <summary>
    ''' Returns 33,554,432 for files between 16 MB and 32 MB. Like the other mb functions, it reads
    ''' the copy at the output path, not the source.
    ''' </summary>
    Function mb32(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = stxxs - 1
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 33554432
        mb32 = offsetend
    End Function

    ''' <summary>
    ''' Returns 67,108,864 for files between 32 MB and 64 MB, and Button3_Click reaches it only for
    ''' that band.
    ''' </summary>
    Function mb64(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = (stxxs - 1)
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 67108864
        mb64 = offsetend
    End Function

    ''' <summary>
    ''' Returns 134,217,728, the largest target. It loads up to 128 MB into brvxs, and xmb then
    ''' allocates a second array of that size.
    ''' </summary>
    Function mb128(ByVal filez As String)
        Dim stxxs As Integer = FileLen(filez) - 1
        Dim brxxs As System.IO.BinaryReader
        brxxs = New System.IO.BinaryReader(System.IO.File.OpenRead(filez))
        Dim brvxs(stxxs) As Byte
        brxxs.Read(brvxs, 0, stxxs)
        brxxs.BaseStream.Flush()
        brxxs.Close()
        Dim bpxs As Integer = brvxs(stxxs - 1)
        Dim byx As Integer = bpxs
        While byx = bpxs AndAlso stxxs > 0
            stxxs = (stxxs - 1)
            byx = brvxs(stxxs)
        End While
        Dim offsetend As Integer = 134217728
        mb128 = offsetend
    End Function

    ''' <summary>
    ''' Loads the language text first, so a missing or short language file falls into the Catch
    ''' here. Clearing both dialog names lets the empty-path checks in Button3_Click hold until the
    ''' user picks files.
    ''' </summary>
    Private Sub rellen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            primarylang()
            Button1.Image = ImageList1.Images.Item(0)
            Button2.Image = ImageList1.Images.Item(0)
            opx.FileName = ""
            sax.FileName = ""
        Catch ex As Exception
            ' The same error handling as the button handlers, reached when primarylang or the
            ' image setup throws.
            Dim FilePath As String
            Dim SR As System.IO.StreamReader
            Dim Contents As String
            Dim HRet As String()
            Dim NT As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\NDS ROM Cleaner")
            Dim CurLang As String = NT.GetValue("CurLang")
            NT.Close()
            FilePath = Application.StartupPath & "\Language\" & CurLang
            If System.IO.File.Exists(FilePath) = False Then
                Application.Exit()
                Exit Sub
            End If
            SR = New System.IO.StreamReader(FilePath)
            Contents = SR.ReadToEnd()
            SR.Close()
            HRet = Split(Contents, vbCrLf)

            Dim Msgboxx = "Error:" & vbCrLf & ex.Message & vbCrLf & vbCrLf & HRet(52)
            Dim MsgStyle = MsgBoxStyle.Critical
            Dim CapXY = MsgBox(Msgboxx, MsgStyle, "NDS Rom Cleaner 2.0b")
            Application.Exit()
        End Try
    End Sub
End Class
