Imports System.IO
Imports System.Security.Principal
Imports Microsoft.Win32

''' <summary>
''' The program's helpers: settings, messages, log, rights, autostart and window.
''' </summary>
Public Module Module_MyFunctions

    Const AUTOSTART_KEY As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ''' <summary>
    ''' The settings key: HKCU\Software\PRG_Name[\subKey], or HKLM for all users.
    ''' </summary>
    Private Function Config_Key(ByVal my_SubKey As String, ByVal my_AllUsers As Boolean) As RegistryKey
        Dim my_Root As RegistryKey = If(my_AllUsers, Registry.LocalMachine, Registry.CurrentUser)
        Dim my_Path As String = "Software\" & PRG_Name
        If my_SubKey <> "" Then my_Path = my_Path & "\" & my_SubKey
        Return my_Root.CreateSubKey(my_Path)
    End Function

    ''' <summary>
    ''' Reads a setting; a missing one reads "".
    ''' </summary>
    Public Function Config_Read(ByVal my_Key As String, ByVal my_SubKey As String, ByVal my_AllUsers As Boolean) As String
        Using my_RegKey As RegistryKey = Config_Key(my_SubKey, my_AllUsers)
            Return my_RegKey.GetValue(my_Key, "").ToString
        End Using
    End Function

    ''' <summary>
    ''' Saves a setting, or removes it when my_Delete is True.
    ''' </summary>
    Public Sub Config_Save(ByVal my_Key As String, ByVal my_Value As String, ByVal my_SubKey As String, ByVal my_AllUsers As Boolean, ByVal my_Delete As Boolean)
        Using my_RegKey As RegistryKey = Config_Key(my_SubKey, my_AllUsers)
            If my_Delete Then
                my_RegKey.DeleteValue(my_Key, False)
            Else
                my_RegKey.SetValue(my_Key, my_Value)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' A message box titled with the program's name: OK, or Yes/No when my_YesNo.
    ''' </summary>
    Public Function my_MsgBox(ByVal my_Text As String, ByVal my_Icon As MessageBoxIcon, ByVal my_YesNo As Boolean) As DialogResult
        Return MessageBox.Show(my_Text, PRG_Name, If(my_YesNo, MessageBoxButtons.YesNo, MessageBoxButtons.OK), my_Icon)
    End Function

    ''' <summary>
    ''' Appends a dated line to my_File, or to the program's log when my_File is "". my_Clear
    ''' starts the file afresh; my_Show also shows the text.
    ''' </summary>
    Public Sub Update_LOG(ByVal my_Text As String, ByVal my_Show As Boolean, ByVal my_File As String, ByVal my_Clear As Boolean)
        If my_File = "" Then my_File = PRG_LogPath

        If my_Clear Then
            File.WriteAllText(my_File, "")
        End If
        File.AppendAllText(my_File, Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & my_Text & vbNewLine)

        If my_Show Then my_MsgBox(my_Text, MessageBoxIcon.Information, False)
    End Sub

    ''' <summary>
    ''' Bytes as GB of 1024^3 bytes, with my_Decimals decimals.
    ''' </summary>
    Public Function convert_ToGB(ByVal my_Bytes As Double, ByVal my_Decimals As Integer) As String
        Return FormatNumber(my_Bytes / 1024 / 1024 / 1024, my_Decimals)
    End Function

    ''' <summary>
    ''' Sets PRG_AdminRights and tells the user when they are missing.
    ''' </summary>
    Public Sub Admin_Rights_Check()
        Dim my_Principal As New WindowsPrincipal(WindowsIdentity.GetCurrent())
        PRG_AdminRights = my_Principal.IsInRole(WindowsBuiltInRole.Administrator)

        If PRG_AdminRights = False Then
            my_MsgBox(PRG_Name & " needs administrator rights to read the disk activity." & vbNewLine & vbNewLine & "Please run it as administrator.", MessageBoxIcon.Exclamation, False)
        End If
    End Sub

    ''' <summary>
    ''' Checks my_MenuItem when the program starts with the user's session.
    ''' </summary>
    Public Sub AutoStartup_Verify(ByVal my_MenuItem As ToolStripMenuItem)
        Using my_RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey(AUTOSTART_KEY)
            my_MenuItem.Checked = my_RegKey.GetValue(PRG_Name) IsNot Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Adds the program to the user's session start, or removes it, and checks my_MenuItem to match.
    ''' </summary>
    Public Sub AutoStartup_AddRemove(ByVal my_MenuItem As ToolStripMenuItem)
        Using my_RegKey As RegistryKey = Registry.CurrentUser.CreateSubKey(AUTOSTART_KEY)
            If my_RegKey.GetValue(PRG_Name) IsNot Nothing Then
                my_RegKey.DeleteValue(PRG_Name)
            Else
                my_RegKey.SetValue(PRG_Name, """" & Reflection.Assembly.GetExecutingAssembly().Location & """")
            End If
        End Using

        Call AutoStartup_Verify(my_MenuItem)
    End Sub

    ''' <summary>
    ''' Moves the form off every screen and out of the task bar, so that only the tray icon is
    ''' left. Unlike Visible = False, this holds while the form is being shown, as from its Load.
    ''' </summary>
    Public Sub Hide_Form(ByVal my_Form As Form)
        my_Form.ShowInTaskbar = False
        my_Form.Location = New Point(-32000, -32000)
    End Sub

    ''' <summary>
    ''' Waits my_Seconds while the forms keep processing their events.
    ''' </summary>
    Public Sub my_Pause(ByVal my_Seconds As Double)
        Dim my_Watch As Stopwatch = Stopwatch.StartNew()
        While my_Watch.Elapsed.TotalSeconds < my_Seconds
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module
