Imports System.Reflection

''' <summary>
''' What the program's tests share: a machines file of their own for the Virtual PC stand-in, the
''' program's own forms, and a person who answers the message boxes and dialogs they open.
''' </summary>
Public Module VirtualPCHost

    ''' <summary>
    ''' A new folder (lower case: the program lower-cases the paths it keeps) holding the sample
    ''' disks and the given machines file, which the stand-in reads from now on.
    ''' </summary>
    Public Function NewHost(machines As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "vpc" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim sample As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "VirtualPC")
        File.Copy(Path.Combine(sample, "Windows XP Mode base.vhd"), Path.Combine(folder, "Windows XP Mode base.vhd"))
        File.Copy(Path.Combine(sample, "Windows XP Mode.vhd"), Path.Combine(folder, "xp.vhd"))
        File.Copy(Path.Combine(sample, "data.vhd"), Path.Combine(folder, "data.vhd"))
        File.WriteAllBytes(Path.Combine(folder, "a.iso"), New Byte(2047) {})
        File.WriteAllBytes(Path.Combine(folder, "b.iso"), New Byte(2047) {})
        File.WriteAllBytes(Path.Combine(folder, "a.vfd"), New Byte(1023) {})
        File.WriteAllText(Path.Combine(folder, "machines.txt"), "dvd = D E" & vbLf & "floppy = A B" & vbLf & "parallel = LPT1" & vbLf & machines)
        Environment.SetEnvironmentVariable("VPC_STANDIN_FILE", Path.Combine(folder, "machines.txt"))
        app.My.MySettings.Default.HD_FileList = ""
        app.My.MySettings.Default.CD_FileList = ""
        app.My.MySettings.Default.FD_FileList = ""
        app.My.MySettings.Default.Save()
        Return folder
    End Function

    ''' <summary>The main window, created and shown as the program does it.</summary>
    Public Function OpenMain() As frmMain
        Dim form As frmMain = app.My.MyProject.Forms.frmMain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Public Sub Close(form As Form)
        form.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the action while a person looks at the screen every 50 ms and does what answer says;
    ''' the modal windows that the action opens are answered so.
    ''' </summary>
    Public Sub WhileAPersonAnswers(answer As Action, action As Action)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub() answer()
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the action while a person answers each message box that it opens with OK, and
    ''' returns their texts.
    ''' </summary>
    Public Function Answered(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        WhileAPersonAnswers(
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.DialogResult = DialogResult.OK
                Next
            End Sub, action)
        Return texts
    End Function

    ''' <summary>
    ''' Runs the action while a person picks the path in the file or folder dialog that it opens,
    ''' and presses Open or OK.
    ''' </summary>
    Public Sub Choosing(dialog As CommonDialog, chosen As String, action As Action)
        If TypeOf dialog Is FolderBrowserDialog Then CType(dialog, FolderBrowserDialog).SelectedPath = chosen
        WhileAPersonAnswers(
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                If box Is Nothing Then Return
                If TypeOf dialog Is FileDialog Then
                    GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog).Text = chosen
                End If
                box.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "OK").PerformClick()
            End Sub, action)
    End Sub

    ''' <summary>The host's own view of a machine, as another clsWVPC sees it.</summary>
    Public Function Machine(name As String) As Microsoft.VirtualPC.Interop.IVMVirtualMachine
        Return New Microsoft.VirtualPC.Interop.VMVirtualPCClass().FindVirtualMachine(name)
    End Function

End Module
