Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's body on a thread of its own, with the program folder (Application.StartupPath)
''' holding only the Language and Media folders and with fresh settings. A timer answers the
''' windows that the program opens modally: message boxes with the button named Answer (else
''' OK), recording their texts in Messages, and other windows with the step named after them. A
''' modal window without a step is recorded as unexpected and closed, and so is one left open for
''' 20 seconds. Shown lists the windows that had a step, in order.
''' </summary>
Public Class Harness
    Public Shared ReadOnly Folder As String = Application.StartupPath
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Steps As New Dictionary(Of String, Action(Of Form))
    Public Answer As String = "Yes"
    ''' <summary>A folder of the test's own for the ROMs it makes.</summary>
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "ndsrc-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Shown As New List(Of String)
    Private ReadOnly seen As New Dictionary(Of Form, DateTime)
    Private WithEvents reloj As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Shared Sub Run(ByVal body As Action(Of Harness), Optional ByVal firstRun As Boolean = False)
        Dim failure As Exception = Nothing
        Dim hilo As New Thread(
            Sub()
                Try
                    Dim h As New Harness(firstRun)
                    AddHandler Application.ThreadException, AddressOf h.Unhandled
                    Try
                        body(h)
                    Finally
                        RemoveHandler Application.ThreadException, AddressOf h.Unhandled
                        h.reloj.Stop()
                        If Directory.Exists(h.Dir) Then Directory.Delete(h.Dir, True)
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            f.Dispose()
                        Next
                    End Try
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        hilo.SetApartmentState(ApartmentState.STA)
        hilo.Start()
        hilo.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    Private Sub New(ByVal firstRun As Boolean)
        Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\NDS Rom Cleaner", False)
        For Each carpeta As String In {"History", "TEMP", "Language", "Media"}
            If Directory.Exists(Path.Combine(Folder, carpeta)) Then Directory.Delete(Path.Combine(Folder, carpeta), True)
        Next
        For Each carpeta As String In {"Language", "Media"}
            Directory.CreateDirectory(Path.Combine(Folder, carpeta))
            For Each archivo As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, carpeta))
                File.Copy(archivo, Path.Combine(Folder, carpeta, Path.GetFileName(archivo)))
            Next
        Next
        If Not firstRun Then
            Dim clave As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\NDS Rom Cleaner")
            clave.SetValue("Version", "2.0b")
            clave.SetValue("CurLang", "Default.inf")
            clave.SetValue("FirstLoad", "0")
            clave.SetValue("ShowSplash", "0")
            clave.Close()
        End If
        reloj.Start()
    End Sub

    ''' <summary>An exception that no handler of the program caught is recorded too.</summary>
    Private Sub Unhandled(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        Messages.Add("unhandled " & e.Exception.Message)
    End Sub

    Public Shared Function Setting(ByVal name As String) As String
        Return Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner").GetValue(name)
    End Function

    Public Shared Sub SetSetting(ByVal name As String, ByVal value As String)
        Dim clave As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\NDS Rom Cleaner", True)
        clave.SetValue(name, value)
        clave.Close()
    End Sub

    Public Shared Function Lang(ByVal line As Integer) As String
        Return File.ReadAllText(Path.Combine(Folder, "Language", "Default.inf")).Split({vbCrLf}, StringSplitOptions.None)(line)
    End Function

    ''' <summary>
    ''' Writes a ROM of size bytes under Dir: zeros holding an NDS icon (named at 0x68, at 0x1000:
    ''' pixels (0,0) and (8,8) red, (1,0) green), one data byte at lastData and 0xFF filler after.
    ''' </summary>
    Public Function Rom(ByVal name As String, ByVal size As Integer, ByVal lastData As Integer) As String
        Dim datos(size - 1) As Byte
        BitConverter.GetBytes(&H1000).CopyTo(datos, &H68)
        datos(&H1020) = &H21
        datos(&H1020 + 160) = &H1
        BitConverter.GetBytes(CShort(&H1F)).CopyTo(datos, &H1222)
        BitConverter.GetBytes(CShort(&H3E0)).CopyTo(datos, &H1224)
        datos(lastData) = &H5A
        For i As Integer = lastData + 1 To size - 1
            datos(i) = &HFF
        Next
        Dim ruta As String = Path.Combine(Dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(ruta))
        File.WriteAllBytes(ruta, datos)
        Return ruta
    End Function

    ''' <summary>Creates the main window and shows it, which runs its start-up.</summary>
    Public Function Start() As Form1
        Dim principal As New Form1
        principal.Show()
        Application.DoEvents()
        Return principal
    End Function

    ''' <summary>Raises a protected On... method of a control, as a click or key would.</summary>
    Public Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>Picks the given paths in a file dialog that the program is showing.</summary>
    Public Shared Sub Pick(ByVal dialog As FileDialog, ByVal ParamArray paths() As String)
        Dim campos As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim nombre As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", campos).GetValue(dialog)
        nombre.Text = String.Join(" ", paths.Select(Function(p) """" & p & """"))
        CType(GetType(FileDialog).GetField("openSaveButton", campos).GetValue(dialog), Button).PerformClick()
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        ' A window that is hidden again (the program may show it once more) is answered anew.
        For Each f As Form In seen.Keys.Where(Function(v) Not v.Visible).ToList()
            seen.Remove(f)
        Next
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If Not seen.ContainsKey(f) Then
                seen(f) = DateTime.Now
                Respond(f)
            ElseIf f.Modal AndAlso DateTime.Now - seen(f) > TimeSpan.FromSeconds(20) Then
                Messages.Add("stuck window " & f.Name)
                seen(f) = DateTime.MaxValue
                f.Close()
            End If
        Next
    End Sub

    Private Sub Respond(ByVal f As Form)
        If f.GetType().Name = "MessageBoxForm" Then
            Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
            Dim botones As List(Of Button) = f.Controls.OfType(Of Button).ToList()
            Dim boton As Button = botones.FirstOrDefault(Function(b) b.Text = Answer)
            If boton Is Nothing Then boton = botones.First(Function(b) b.Text = "OK")
            boton.PerformClick()
            Return
        End If
        Dim paso As Action(Of Form) = Nothing
        If Not Steps.TryGetValue(f.Name, paso) AndAlso Not Steps.TryGetValue(f.Text, paso) Then
            If f.Modal Then
                Messages.Add("unexpected window " & f.Name & " " & f.Text)
                f.Close()
            End If
            Return
        End If
        Shown.Add(f.Name)
        ' A step runs after this tick, so that the windows it opens get ticks of their own.
        f.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    paso(f)
                Catch ex As Exception
                    Messages.Add("step failed: " & ex.ToString())
                    f.Close()
                End Try
            End Sub))
    End Sub
End Class
