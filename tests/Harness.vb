Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts with no settings, the LogicalDisk counters registered in this process and,
''' where it asks for one, the web stand-in on the port that the tests' App.config names.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Private Shared ReadOnly Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(ProgramTest).Assembly.Location), "..", "..", "..", ".."))
    Private Web As Process
    Private Mounted As String

    Public Sub New()
        If Not PerformanceCounterCategory.Exists("LogicalDisk") Then
            PerformanceCounterCategory.Create("LogicalDisk", "", PerformanceCounterCategoryType.MultiInstance, New CounterCreationDataCollection From {
                New CounterCreationData("Disk Read Bytes/sec", "", PerformanceCounterType.RateOfCountsPerSecond64),
                New CounterCreationData("Disk Write Bytes/sec", "", PerformanceCounterType.RateOfCountsPerSecond64)})
        End If
        ' Settings saved before the program starts need its name.
        Init_PRG_Data(Application.ExecutablePath)
        Registry.CurrentUser.DeleteSubKeyTree("Software\" & PRG_Name, False)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").DeleteValue(PRG_Name, False)
        PRG_Exit = False
        PRG_Donate_Last_State = ""
    End Sub

    ''' <summary>
    ''' The main form, made and shown as the program's start does it.
    ''' </summary>
    Protected Function StartProgram() As Form_Main
        Dim my_Form As Form_Main = Global.Free_HDD_Led.My.MyProject.Forms.Form_Main
        my_Form.Show()
        Application.DoEvents()
        Return my_Form
    End Function

    ''' <summary>
    ''' Closes the running program's forms, as a restart would, and starts it again.
    ''' </summary>
    Protected Function RestartProgram() As Form_Main
        CloseForms()
        Return StartProgram()
    End Function

    Private Sub CloseForms()
        ' Mono leaves a tray icon's balloon open when the icon is disposed, and fails later when
        ' it finalizes the icon; hiding the icon first closes its balloon.
        For Each my_Form As Form_Main In Application.OpenForms.OfType(Of Form_Main).ToList
            my_Form.HDDLED.Visible = False
        Next
        For Each my_Form As Form In Application.OpenForms.Cast(Of Form).ToList
            my_Form.Dispose()
        Next
        Global.Free_HDD_Led.My.MyProject.Forms.Form_Main = Nothing
    End Sub

    Protected Shared Sub Tick(ByVal my_Timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(my_Timer, {EventArgs.Empty})
    End Sub

    Protected Shared Function Field(ByVal my_Object As Object, ByVal my_Name As String) As Object
        Return my_Object.GetType().GetField(my_Name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(my_Object)
    End Function

    ''' <summary>
    ''' Raises a control's protected mouse event, such as "OnMouseDown".
    ''' </summary>
    Protected Shared Sub Mouse(ByVal my_Control As Control, ByVal my_Event As String)
        GetType(Control).GetMethod(my_Event, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(my_Control, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
    End Sub

    ''' <summary>
    ''' Runs my_Action, answers each message box it opens with my_Answer, and returns their texts.
    ''' </summary>
    Protected Shared Function Answering(ByVal my_Action As Action, Optional ByVal my_Answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim my_Texts As New List(Of String)
        Using my_Timer As New Timer With {.Interval = 100}
            AddHandler my_Timer.Tick, Sub()
                                          For Each my_Box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
                                              my_Texts.Add(Field(my_Box, "msgbox_text"))
                                              my_Box.DialogResult = my_Answer
                                          Next
                                      End Sub
            my_Timer.Start()
            my_Action()
        End Using
        Return my_Texts
    End Function

    ''' <summary>
    ''' The program's own version, as the web stand-in publishes it.
    ''' </summary>
    Protected Shared ReadOnly Version As String = GetType(Form_Main).Assembly.GetName().Version.ToString

    Protected Shared Function Setting(ByVal my_Key As String) As String
        Return Config_Read(my_Key, "", False)
    End Function

    Protected Sub StartWeb(ByVal my_Latest As String, Optional ByVal my_Release As String = Nothing)
        StopWeb()
        Web = Process.Start(New ProcessStartInfo("python3", String.Format("""{0}"" --port 8766 --latest {1} --release ""{2}""", Path.Combine(Root, "stubs", "web_server.py"), my_Latest, If(my_Release, GetType(Form_Main).Assembly.Location))) With {.UseShellExecute = False})
        For my_Try = 1 To 50
            If WebGet("version") IsNot Nothing Then Exit Sub
            Threading.Thread.Sleep(100)
        Next
    End Sub

    Protected Sub StopWeb()
        If Web IsNot Nothing AndAlso Not Web.HasExited Then Web.Kill() : Web.WaitForExit()
    End Sub

    Protected Shared Function WebGet(ByVal my_Path As String, Optional ByVal my_Post As String = Nothing) As String
        Try
            Using my_Client As New Net.WebClient
                If my_Post Is Nothing Then Return my_Client.DownloadString("http://127.0.0.1:8766/" & my_Path)
                my_Client.Headers(Net.HttpRequestHeader.ContentType) = "application/x-www-form-urlencoded"
                Return my_Client.UploadString("http://127.0.0.1:8766/" & my_Path, my_Post)
            End Using
        Catch ex As Net.WebException
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Mounts a small file system at /z, a drive with little free space (needs root).
    ''' </summary>
    Protected Sub MountSmallDrive()
        Dim my_Image As String = Path.Combine(Path.GetTempPath(), "freehddled-small.img")
        Run("dd", "if=/dev/zero of=" & my_Image & " bs=1M count=8")
        Run("mkfs.ext2", "-q -F " & my_Image)
        Directory.CreateDirectory("/z")
        Run("mount", "-o loop " & my_Image & " /z")
        Mounted = "/z"
    End Sub

    Private Shared Sub Run(ByVal my_File As String, ByVal my_Args As String)
        Using my_Process As Process = Process.Start(New ProcessStartInfo(my_File, my_Args) With {.UseShellExecute = False, .RedirectStandardError = True})
            my_Process.WaitForExit()
            If my_Process.ExitCode <> 0 Then Throw New InvalidOperationException(my_File & ": " & my_Process.StandardError.ReadToEnd)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseForms()
        StopWeb()
        If Mounted IsNot Nothing Then Run("umount", Mounted)
    End Sub

End Class
