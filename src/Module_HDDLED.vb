Imports System.IO
Imports System.Reflection

''' <summary>
''' The program's data, shared by every form and module, and its start-up data.
''' </summary>
Public Module Module_HDDLED

    Public PRG_Loading As Boolean = False
    Public PRG_Loaded As Boolean = False
    Public PRG_Exit As Boolean = False
    Public PRG_AdminRights As Boolean = False
    Public PRG_Donate As Boolean = False
    Public PRG_Freeware As Boolean = False
    ''' <summary>
    ''' "" until the server is asked, then "Y", "N", or "E" when it gave no answer.
    ''' </summary>
    Public PRG_Donate_Last_State As String = ""
    ''' <summary>
    ''' Grace days before an unregistered copy shows its donation reminder.
    ''' </summary>
    Public PRG_Donate_Days As Integer = 30
    Public PRG_Name As String = ""
    Public PRG_Title As String = ""
    Public PRG_Version As Version
    Public PRG_LogPath As String = ""

    ''' <summary>
    ''' 1 normal, 2 big.
    ''' </summary>
    Public DAT_Big_LED As Integer = 1
    Public DAT_VerticalDrives As Boolean = False

    Public GLB_FRM_Main_Visible As Boolean = False
    Public GLB_Timer_CK_count As Integer = 0
    Public GLB_Timer_CK_onlyStats As Boolean = False

    Public DEBUG_DEV As Boolean = Debugger.IsAttached

    ''' <summary>
    ''' Name, title and version come from the program's own assembly: the executable path can
    ''' name a host that runs it, and only gives the folder of the log file.
    ''' </summary>
    Public Sub Init_PRG_Data(ByVal my_ExePath As String)

        PRG_Name = "Free HDD LED"
        PRG_Version = Assembly.GetExecutingAssembly().GetName().Version
        PRG_Title = PRG_Name & " v" & PRG_Version.ToString
        PRG_LogPath = Path.Combine(Path.GetDirectoryName(my_ExePath), PRG_Name & ".log")

    End Sub

    ''' <summary>
    ''' Starts Timer_Update, whose ticks check for updates and then send the usage stats.
    ''' </summary>
    Public Sub PRG_CheckUpdates(ByVal my_OnlyStats As Boolean)

        GLB_Timer_CK_count = 0
        GLB_Timer_CK_onlyStats = my_OnlyStats
        Form_Main.Timer_Update.Enabled = True

    End Sub

End Module
