' Shows a small always-visible strip with one LED picture per monitored fixed or removable drive,
' and a tray icon that lights up when any of those drives reads or writes. Form load reads the
' saved settings, builds the drive strip through initDrives, and then starts two timers: Timer_LED
' samples the read and write counters each tick, and Timer_Rescan calls initDrives again to notice
' drives that appear or vanish. initDrives also colours drives red when their free space is low
' and raises a tray balloon. Every menu toggle saves its choice with Config_Save, and load reads
' it back with Config_Read. The shared HDD_Rescan flag stops the LED timer and the mouse tooltip
' from touching controls while initDrives is tearing them down and rebuilding them.
Imports Free_HDD_Led.Module_MyFunctions
Imports Free_HDD_Led.Module_Internet
Imports Free_HDD_Led.Module_HDDLED

Imports Microsoft.Win32
Imports System.IO

Public Class Form_Main

    '' Load HDD icon in an array of icon
    Dim HDD_Icons(8) As Icon
    ''' <summary>
    ''' Icon slots are picked by 1 + 2 (read) + 4 (write), so only the odd indices 1, 3, 5 and 7 are
    ''' filled at load. HDD_Icons holds the tray versions and HDD_IconsBMP holds the bitmaps shown
    ''' in each drive's PictureBox.
    ''' </summary>
    Dim HDD_IconsBMP(8) As Bitmap
    ''' <summary>
    ''' True while initDrives runs. Timer_LED and the tooltip handler check it and exit straight
    ''' away, so they never use controls that are being disposed.
    ''' </summary>
    Dim HDD_Rescan As Boolean = False
    ''' <summary>
    ''' Drive count seen at the last rebuild. It starts at -1 so the first initDrives call always
    ''' sees a different count and builds the strip.
    ''' </summary>
    Dim HDD_RescanLenght As Integer = -1
    ''' <summary>
    ''' Counts how many timer-driven probes have run since the last rebuild. initDrives caps it at
    ''' 2, and after that it stops probing counters while the drive count stays the same.
    ''' </summary>
    Dim HDD_LastRescan As Integer
    ''' <summary>
    ''' Concatenated names of the drives whose read counter answered at the last probe. A change in
    ''' this string forces a rebuild even when the drive count is unchanged.
    ''' </summary>
    Dim HDD_LastNames As String = ""
    ''' <summary>
    ''' Low-free-space checking is on only while this is True. setFreeDiskSpace_Check sets it from
    ''' the chosen menu item.
    ''' </summary>
    Dim HDD_FDS As Boolean = False
    ''' <summary>
    ''' Threshold in bytes (decimal megabytes times 1,000,000). The default 100 * 1000 * 1000 is
    ''' 100,000,000 bytes, the same as the "100" menu choice.
    ''' </summary>
    Dim HDD_FDS_Space As Double = 100 * 1000 * 1000
    ''' <summary>
    ''' Drive names listed in the last balloon, e.g. "C:D:". Comparing against it means a balloon
    ''' appears only when the set of low drives changes, unless repeat warnings are on.
    ''' </summary>
    Dim HDD_FDS_LastWarning As String = ""
    ''' <summary>
    ''' When True, every rescan that finds a low drive shows the balloon again, even if the list has
    ''' not changed.
    ''' </summary>
    Dim HDD_FDS_RepeatWarning As Boolean = False

    Dim HDD_ToolTip As New ToolTip
    ''' <summary>
    ''' Set once a tooltip has been assigned to the control in HDD_ToolTip_Object. It is cleared
    ''' when the mouse moves over a control with a different Tag.
    ''' </summary>
    Dim HDD_ToolTip_Show As Boolean = False
    ''' <summary>
    ''' Declared without a type, so it holds the last control that got a tooltip, and its Tag is
    ''' read late-bound.
    ''' </summary>
    Dim HDD_ToolTip_Object

    ''' <summary>
    ''' Number of Timer_SystrayRecreate ticks so far. The timer re-arms itself only while this is
    ''' below 2.
    ''' </summary>
    Dim HDD_SysTray_Recreate As Integer = 0
    Dim HDD_LDS_ToolTip As New ToolTip

    Dim PRV_Timer_CKUPD As Integer = 0

    Dim PRV_DeltaX As Integer
    Dim PRV_DeltaY As Integer

    ''' <summary>
    ''' Mirrors HDDLED.Visible as set by ShowHide_TrayIcon. Timer_LED, the update check and the
    ''' low-space balloon read it before they touch the tray icon.
    ''' </summary>
    Dim TRAY_Visible As Boolean

    ''' <summary>
    ''' One entry per fixed or removable, ready drive found at the last rebuild. Drives excluded in
    ''' the menu keep only pTSMenu, so pCounterR is Nothing for them, and every loop over the array
    ''' tests pCounterR before it uses the other members.
    ''' </summary>
    Private Structure str_Counter

        Dim pDisk As String
        Dim pCounterR As PerformanceCounter
        Dim pCounterW As PerformanceCounter
        Dim pImage As PictureBox
        Dim pLabelHDD As Label
        Dim pLabelLine As Label
        Dim pTSMenu As ToolStripMenuItem
    End Structure

    ''' <summary>
    ''' Rebuilt from scratch by initDrives. Its index matches the order of DriveInfo.GetDrives among
    ''' the eligible drives, monitored or not.
    ''' </summary>
    Dim PRV_PCounter() As str_Counter

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form
        InitializeComponent()

        ' Aggiungere le istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    '' This sub is extremly important to avoid blink/flicker
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' If building the parameters fails, the Catch falls back to the base parameters so
            ' that window creation can still go on.
            Try

                Dim cp As CreateParams = MyBase.CreateParams
                ' ORs one extra extended-style bit onto whatever the base Form produced and keeps
                ' all the other bits.
                cp.ExStyle = cp.ExStyle Or &H80
                Return cp
            Catch ex As Exception
                Return MyBase.CreateParams
            End Try
        End Get
    End Property

    '' Do the begin initialisation
    Private Sub Form_LED_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order of steps matters here. The icons must exist before initDrives assigns
        ' HDD_IconsBMP(1) to each drive picture, and initDrives must build the strip and
        ' MaximumSize before Show and setFormLocation size the window. The timers are started
        ' last, after PRG_Loading is cleared.
        Try
            ' Declare Loader in progress
            PRG_Loading = True

            ' Load Program data and capabilities
            Call Init_PRG_Data(Application.ExecutablePath)

            ' Even indices stay Nothing; no read/write combination can produce them.
            HDD_Icons(1) = HDDLED_Idle.Icon
            HDD_Icons(3) = HDDLED_R.Icon
            HDD_Icons(5) = HDDLED_W.Icon
            HDD_Icons(7) = HDDLED_RW.Icon

            HDD_IconsBMP(1) = HDDLED_Idle.Icon.ToBitmap
            HDD_IconsBMP(3) = HDDLED_R.Icon.ToBitmap
            HDD_IconsBMP(5) = HDDLED_W.Icon.ToBitmap
            HDD_IconsBMP(7) = HDDLED_RW.Icon.ToBitmap

            '' Admin check
            Call Admin_Rights_Check()
            ' Without admin rights the program quits before any drive or tray work is done.
            If PRG_AdminRights = False Then
                ' End program
                PRG_Exit = True
                Application.Exit()
                Exit Sub
            End If

            '' Set big LED 
            PRG_Donate = True
            ' DAT_Big_LED is a scale factor of 1 or 2. initDrives multiplies every drive control's
            ' position, size and font by it.
            If Config_Read("BigLED", "", False) = "Y" Then
                TSM_Big_LED.Checked = True
                DAT_Big_LED = 2
            Else

                TSM_Big_LED.Checked = False
                DAT_Big_LED = 1
            End If


            '' Set Vertical/Horizontal monitor
            If Config_Read("VerticalDrives", "", False) = "Y" Then
                ToolStripMenuItem_DrivesVertical.Checked = True
                ToolStripMenuItem_DrivesHorizontal.Checked = False
                DAT_VerticalDrives = True
            Else

                ToolStripMenuItem_DrivesVertical.Checked = False
                ToolStripMenuItem_DrivesHorizontal.Checked = True
                DAT_VerticalDrives = False
            End If

            '' Init HDD monitor
            If initDrives(True) = False Then
                ' End program
                PRG_Exit = True
                Application.Exit()
                Exit Sub
            Else
                ' PRG_Donate is set True just before the first initDrives and cleared only when
                ' initDrives succeeds. Donate_Check further down can set it again.
                PRG_Donate = False
            End If

            ' The form is shown before the remaining settings are applied, so setFormLocation and
            ' the transparency handler work on a live window.
            Show()


            HDDLED.Text = PRG_Title
            ' Lets the shown form paint before the slower settings, update and MD5 calls below
            ' run.
            Application.DoEvents()


            '' Check window lock setting
            If Config_Read("lockPosition", "", False) = "Y" Then
                TSM_Lock.Checked = True
            Else
                TSM_Lock.Checked = False
            End If


            '' Check autorestart config settings
            Call AutoStartup_Verify(ToolStripMenuItem_Autostart)

            '' Set value from config file
            If Config_Read("refreshLED", "", False) <> "" Then
                ' Only the seven known intervals in milliseconds are accepted. Anything else, such
                ' as "30" or a corrupted value, falls back to 50 ms, the same as a missing
                ' setting.
                Select Case Config_Read("refreshLED", "", False)
                    Case "10"
                        setLEDinterval(ToolStripMenuItem_UpdReallyFast, 10)
                    Case "25"
                        setLEDinterval(ToolStripMenuItem_UpdFastest, 25)
                    Case "100"
                        setLEDinterval(ToolStripMenuItem_UpdNormal, 100)
                    Case "250"
                        setLEDinterval(ToolStripMenuItem_UpdSlow, 250)
                    Case "500"
                        setLEDinterval(ToolStripMenuItem_UpdSlowest, 500)
                    Case "750"
                        setLEDinterval(ToolStripMenuItem_UpdReallySlow, 750)
                    Case Else
                        setLEDinterval(ToolStripMenuItem_UpdFast, 50)
                End Select
            Else
                setLEDinterval(ToolStripMenuItem_UpdFast, 50)
            End If

            '' Check free disk space setting
            If Config_Read("enableFreeDiskSpace", "", False) = "Y" Then
                '' Set value from config file
                Select Case Config_Read("freeDiskSpace", "", False)
                    ' The value names the threshold in megabytes, and setFreeDiskSpace_Check
                    ' converts the chosen item's Tag to bytes. An unknown value falls back to 100
                    ' MB while checking stays enabled.
                    Case "100"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_100)
                    Case "250"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_250)
                    Case "500"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_500)
                    Case "1000"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_1000)
                    Case "5000"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_5000)
                    Case "10000"
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_10000)
                    Case Else
                        setFreeDiskSpace_Check(ToolStripMenuItem_FDS_100)
                End Select
            Else
                setFreeDiskSpace_Check(ToolStripMenuItem_FDS_Disabled)
            End If

            '' Check repeat waring setting
            If Config_Read("freeDiskSpace_RepeatWarning", "", False) = "Y" Then
                HDD_FDS_RepeatWarning = True
            Else
                HDD_FDS_RepeatWarning = False
            End If
            ' The menu check is set from the field, so the two always agree after load.
            TSM_FDS_RepeatWarning.Checked = HDD_FDS_RepeatWarning

            '' Set form context menu
            ContextMenuStrip = ContextMenuStrip_HDD

            '' Check always on top setting
            If Config_Read("alwaysOnTop", "", False) = "N" Then
                ToolStripMenuItem_AlwaysOnTop.Checked = False
            Else
                ToolStripMenuItem_AlwaysOnTop.Checked = True
            End If

            '' Check tray to hide
            If Config_Read("minimizedTray", "", False) = "Y" Then
                ToolStripMenuItem_Hide.Checked = True
                '' Do the needed actions to hide the program like transparent window from the task bar and hide the systray icon
                Call setFormLocation(True)

            Else
                ToolStripMenuItem_Hide.Checked = False
                Call setFormLocation()
            End If

            '' Check if you need to hide or not the systray icon
            If Config_Read("hideTray", "", False) = "Y" Then
                ' ShowHide_TrayIcon(False) also brings the window back when it was just hidden, so
                ' the program cannot end up with neither a window nor a tray icon.
                Call ShowHide_TrayIcon(False)
            Else
                Call ShowHide_TrayIcon(True)
            End If

            '' Check if you must recreate or no the systray icon (windows/explorer bug)
            If Config_Read("recreateSystray", "", False) = "N" Then
                ' Only an explicit "N" turns this off; a missing setting leaves the two-shot tray
                ' recreation enabled.
                ToolStripMenuItem_SystrayRecreate.Checked = False
                Timer_SystrayRecreate.Enabled = False
            Else
                ToolStripMenuItem_SystrayRecreate.Checked = True
                Timer_SystrayRecreate.Enabled = True
            End If

            '' Transparency load
            Select Case Config_Read("windowTransparency", "", False)
                ' The handler is called directly with a menu item as sender. It takes the opacity
                ' from that item's Tag, saves the setting and checks that item. Its
                ' setFormLocation call is skipped here because PRG_Loading is still True.
                Case "25"
                    ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency25, Nothing)

                Case "50"
                    ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency50, Nothing)

                Case "75"
                    ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_Transparency75, Nothing)

                Case Else
                    ToolStripMenuItem_Transparency_Click(ToolStripMenuItem_TransparencyNormal, Nothing)

            End Select

            '' Check Updates
            Call PRG_CheckUpdates(False)

            '' Verify MD5 check if allowed
            Call WEB_Verify_MD5_EXE()

            '' Check if this copy is donated or not
            Call Donate_Check(PRG_Donate_Days)

            '' Hide donate icons if it's donated
            If PRG_Donate = False Then
                ' When the copy is not flagged for donation, Donate_Set forces a drive rebuild,
                ' which hides the PayPal picture.
                Call Donate_Set()
            End If

            '' Make visible debug tracking for developer only
            If DEBUG_DEV Then ToolStripMenuItem_DebugTrack.Visible = True

            ' Declare Loader ended
            PRG_Loading = False

            ' Any earlier step may have asked to quit by setting PRG_Exit. Checking here keeps the
            ' timers from ever starting in that case.
            If PRG_Exit Then
                Application.Exit()
                Exit Sub
            End If

            ' The LED and rescan timers start only after every setting is applied and the drive
            ' array exists, so their first ticks see a complete PRV_PCounter.
            Timer_LED.Enabled = True
            Timer_Rescan.Enabled = True

        Catch exc As Exception
            ' Any exception during load is reported and shown, and then the program exits rather
            ' than run half-initialised.
            Call GA_Report_ERR("formLoad_" & exc.Message)
            my_MsgBox("CANNOT LOAD " & PRG_Name & vbNewLine & vbNewLine & "FATAL ERROR: " & exc.Message, MessageBoxIcon.Error, False)
            PRG_Loaded = False

            ' End program
            PRG_Exit = True
            Application.Exit()
        End Try

    End Sub

    ''' <summary>
    ''' Forces a full rebuild of the drive strip. The rebuild also hides PB_PayPal, and later
    ''' mouse-overs find the controls freshly created.
    ''' </summary>
    Sub Donate_Set()

        initDrives(True)

    End Sub

    Private Sub Timer_Update_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Update.Tick
        Try

            ' The timer is stopped while the network calls run. After the first tick it repeats
            ' every 30 seconds.
            Timer_Update.Enabled = False
            Timer_Update.Interval = 30000

            ' Decides whether the timer is re-armed at the end. It is cleared only after the stats
            ' call has been made.
            Dim my_Repeat As Boolean = True

            '' Increase the check counter
            GLB_Timer_CK_count += 1

            '' Check if only stats are needed
            If GLB_Timer_CK_onlyStats Then
                '' Report alive to Google Analytics
                If My.Computer.Network.IsAvailable = True Or GLB_Timer_CK_count > 5 Then ' Check if connected to the net
                    ' Stats are sent once the network reports available, or anyway from the sixth
                    ' tick on. After that the timer is left off for good.
                    my_Repeat = False
                    Call GA_Track_APP()

                    ' The donation state is queried only for non-freeware copies whose last state
                    ' is "E" or empty. Donate_Set runs only when PRG_Donate actually flipped, so
                    ' the strip is not rebuilt needlessly.
                    If PRG_Freeware = False AndAlso (PRG_Donate_Last_State = "E" Or PRG_Donate_Last_State = "") Then
                        '' Check if donator or not - GET STATE OF DONATE
                        Dim my_last_state As Boolean = PRG_Donate
                        Donate_Check(PRG_Donate_Days)

                        '' Show or hide donate icons and remove overdue message & colors
                        If my_last_state <> PRG_Donate Then Donate_Set()
                    End If
                End If

            Else
                '' Check update
                Dim my_Show As Boolean = True
                ' The update check moves the timer into stats-only mode when WEB_CheckUpdate
                ' returns True, or after more than ten attempts. For example, on tick 11 it
                ' switches even if every check failed.
                If WEB_CheckUpdate(my_Show, Nothing) Then
                    GLB_Timer_CK_onlyStats = True
                ElseIf GLB_Timer_CK_count > 10 Then
                    GLB_Timer_CK_onlyStats = True
                End If
            End If

            ' In update-check mode my_Repeat stays True, so the timer keeps running until it moves
            ' to stats mode and the stats call is made.
            Timer_Update.Enabled = my_Repeat

        Catch ex As Exception
            Call GA_Report_ERR("Timer_Update_Tick_" & ex.Message)
            Call Update_LOG("ERROR [Timer_Update_Tick] [" & ex.Message & "]", False, "", False)

        End Try

    End Sub

    Private Sub Timer_Close_Tick(sender As Object, e As EventArgs) Handles Timer_Close.Tick

        ' Quitting from a timer tick lets the exit happen outside whatever code enabled
        ' Timer_Close. Any exception is swallowed.
        Try

            ' End program
            PRG_Exit = True
            Application.Exit()
            Exit Sub

        Catch ex As Exception


        End Try
    End Sub

    '' Start LED timmer
    Private Sub Timer_LED_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_LED.Tick

        ' The early exit is inside the Try, so the Finally still re-enables the timer even while a
        ' rescan is in progress.
        Try
            '' DO nothing if extremely busy!
            If HDD_Rescan Then Exit Sub

            '' Check Reader or Writer
            Timer_LED.Enabled = False

            ' HDD_IconIndex is reset for each drive and sets that drive's own picture.
            ' HDD_Read_Flag and HDD_Write_Flag keep their value across drives, so the tray shows
            ' activity on any drive.
            Dim HDD_IconIndex As Integer = 1
            Dim HDD_Read_Flag As Integer = 0
            Dim HDD_Write_Flag As Integer = 0

            ' Entries with no counter (drives unchecked in the menu) are skipped and their
            ' pictures are never updated.
            For Each my_str In PRV_PCounter
                With my_str
                    If .pCounterR IsNot Nothing Then
                        HDD_IconIndex = 1
                        ' NextValue on these rate counters gives the bytes per second since the
                        ' previous sample, so any non-zero value means some transfer happened
                        ' between two ticks.
                        If .pCounterR.NextValue <> 0 Then
                            HDD_IconIndex += 2
                            HDD_Read_Flag = 2
                        End If

                        ' Worked example: a drive both reading and writing gives 1 + 2 + 4 = 7,
                        ' the read-and-write bitmap. A drive only writing gives 1 + 4 = 5.
                        If .pCounterW.NextValue <> 0 Then
                            HDD_IconIndex += 4
                            HDD_Write_Flag = 4
                        End If


                        ' Pictures are updated only while the window is shown; the counters are
                        ' still sampled so the tray stays correct.
                        If GLB_FRM_Main_Visible Then
                            .pImage.Image = HDD_IconsBMP(HDD_IconIndex)
                        End If
                    End If
                End With
            Next

            '' Set system tray icon
            If TRAY_Visible Then
                ' Example: drive C reading and drive D writing in the same tick set the flags to 2
                ' and 4, so the tray shows icon 7 even though neither drive did both.
                HDDLED.Icon = HDD_Icons(1 + HDD_Read_Flag + HDD_Write_Flag)
            End If


            ' Pumps pending messages so that drag, menu and tooltip events stay responsive at
            ' short intervals such as 10 ms.
            Application.DoEvents()

            Exit Sub
        Catch exc As Exception
            '' Try to rescan the HDD's
            Call initDrives(False)

        Finally

            ' Re-enabled on every path: normal exit, early exit and after an exception.
            Timer_LED.Enabled = True

        End Try
    End Sub

    '' Check update now
    Private Sub ToolStripMenuItem_CKUPD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_CKUPD.Click

        ' A manual check passes HDDLED as a second argument. Afterwards the tray icon's visibility
        ' and its saved setting are applied again from TRAY_Visible.
        Call WEB_CheckUpdate(False, HDDLED)

        Call ShowHide_TrayIcon(TRAY_Visible)
    End Sub

    '' Program EXIT
    Private Sub ToolStripMenuItem_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Exit.Click

        ' End program
        PRG_Exit = True
        ' PRG_Exit is set first so that other code reading the flag sees that the program is
        ' quitting.
        Dispose()
        Me.Close()

    End Sub

    '' Show form Donate
    Private Sub ToolStripMenuItem_Donate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Donate.Click
        Form_Donate.Show()
    End Sub

    '' Show form About
    Private Sub ToolStripMenuItem_About_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_About.Click

        Form_About.Show()
    End Sub

    '' Systray icon click
    Private Sub HDDLED_MouseClick(sender As Object, e As MouseEventArgs) Handles HDDLED.MouseClick
        ' Only a left click toggles the window; right clicks are left to the tray icon's menu.
        If e.Button = MouseButtons.Left Then

            If GLB_FRM_Main_Visible Then
                '' Do the needed actions to hide the program like transparent window from the task bar and hide the systray icon
                Call setFormLocation(True)

            Else
                Call setFormLocation()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Besides PB_PayPal, initDrives attaches this handler to every drive label and picture at run
    ''' time. Each of those controls carries its drive name (e.g. "C:") in Tag, and PB_PayPal is
    ''' recognised by the Tag "PAYPAL".
    ''' </summary>
    Private Sub Form_LED_MouseMove(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB_PayPal.MouseMove

        Try

            ' Skipped during a rebuild, because the controls under the mouse may already be
            ' disposed.
            If HDD_Rescan Then Exit Sub

            '' Verify if already shown
            If HDD_ToolTip_Show Then

                ''If same tag or same object
                If HDD_ToolTip_Object.tag <> sender.tag Then HDD_ToolTip_Show = False
            End If

            ' The tooltip text is rebuilt only when the mouse reaches a control with a different
            ' Tag. This avoids querying DriveInfo on every mouse-move event over the same drive.
            If HDD_ToolTip_Show = False Then

                '' No duplicate tooltip!

                ''Check if PayPal
                If sender.tag = "PAYPAL" Then
                    HDD_ToolTip.SetToolTip(PB_PayPal, "Donate and this icon will disappear :)")

                Else
                    '' HDD Informations
                    Dim myDrive As New System.IO.DriveInfo(sender.Tag)

                    ' Tag such as "C:" is handed to DriveInfo. The total size is formatted with 0
                    ' decimals and the free space with 2. If the drive is not ready, the exception
                    ' is swallowed and the tooltip stays as it was.
                    HDD_ToolTip.SetToolTip(sender, "[" & myDrive.VolumeLabel & "] [" & myDrive.DriveFormat & "] [Size: " & convert_ToGB(myDrive.TotalSize, 0) & " GB - Free: " & convert_ToGB(myDrive.TotalFreeSpace, 2) & " GB]")

                End If

                HDD_ToolTip.IsBalloon = True
                ' Remembering the sender and setting the flag is what suppresses repeat work until
                ' the Tag under the mouse changes.
                HDD_ToolTip_Object = sender
                HDD_ToolTip_Show = True
                HDD_ToolTip.ShowAlways = True

            End If

        Catch ex As Exception

        End Try
    End Sub

    '' Show form Donate
    Private Sub PB_PayPal_Click(sender As Object, e As EventArgs) Handles PB_PayPal.Click

        Form_Donate.Show()

    End Sub


    '' MOVE FORM - Mouse DOWN
    Private Sub Form_LED_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown

        ' The lock setting is read fresh on each press, so toggling the lock takes effect
        ' immediately. Drive labels and pictures share this handler, so dragging on them moves the
        ' whole form.
        If Config_Read("lockPosition", "", False) <> "Y" Then
            If e.Button = MouseButtons.Left Then
                ' Stores the cursor offset inside the window. Example: cursor at (500, 40) with
                ' the form at (480, 30) gives a delta of (20, 10), which Timer_POS subtracts to
                ' keep the grab point under the cursor.
                PRV_DeltaX = (System.Windows.Forms.Cursor.Position.X - Me.Location.X)
                PRV_DeltaY = (System.Windows.Forms.Cursor.Position.Y - Me.Location.Y)
                ' Timer_POS follows the cursor until MouseUp. Using a timer rather than MouseMove
                ' keeps the form moving even when the cursor leaves it.
                Timer_POS.Enabled = True
            End If
        End If

    End Sub

    '' MOVE FORM - Mouse UP
    Private Sub Form_LED_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp

        ' Saving on release only means one write per drag instead of one per Timer_POS tick.
        If e.Button = MouseButtons.Left Then

            ''Disable timer
            Timer_POS.Enabled = False

            ''Save new position
            Config_Save("positionX", Me.Location.X.ToString, "", False, False)
            ' setFormLocation reads these two values back with Convert.ToInt16 the next time the
            ' window is shown.
            Config_Save("positionY", Me.Location.Y.ToString, "", False, False)
        End If

    End Sub

    '' Update windows position
    Private Sub Timer_POS_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_POS.Tick

        ' Position = cursor minus the offset saved at MouseDown.
        Dim my_posX As Integer = System.Windows.Forms.Cursor.Position.X - PRV_DeltaX
        Dim my_posY As Integer = System.Windows.Forms.Cursor.Position.Y - PRV_DeltaY

        '' Check posX and PosY if exit from the window
        If SystemInformation.MonitorCount = 1 Then

            '' Check if the window doesn't go out of the MonitorCount

            '' Check X
            If my_posX < 0 Then
                ''set the limit left
                my_posX = 0

            Else
                ' Only on a single monitor is the form clamped to the primary working area.
                ' Example: working width 1920 and form width 61 keep X at most 1859. With several
                ' monitors the form may go anywhere.
                If my_posX + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then

                    ''end of screen moving to right
                    my_posX = Screen.PrimaryScreen.WorkingArea.Width - Me.Width

                End If
            End If

            '' Check Y
            If my_posY < 0 Then
                '' set the limit top
                my_posY = 0

            Else
                ' Same clamp vertically, e.g. working height 1040 and form height 18 keep Y at
                ' most 1022.
                If my_posY + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then

                    '' end of screen moving to bottom
                    my_posY = Screen.PrimaryScreen.WorkingArea.Height - Me.Height
                End If
            End If

        End If

        '' Set new position while user move the window
        Me.Location = New Point(my_posX, my_posY)
    End Sub

    '' Show or hide window
    Private Sub ToolStripMenuItem_Hide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Hide.Click

        If GLB_FRM_Main_Visible Then
            '' Do the needed actions to hide the program like transparent window from the task bar and hide the systray icon
            Call setFormLocation(True)

        Else
            Call setFormLocation()

        End If
    End Sub


    ''' <summary>
    ''' Drive entries toggle their own check here. After the toggle it counts the checked entries,
    ''' and if none is left it re-checks the sender and shows a warning, so at least one drive stays
    ''' monitored. It then saves the exclusion list and forces a rebuild, which disposes and
    ''' recreates these menu items, the sender included.
    ''' </summary>
    Private Sub ToolStripMenu_DrivesMonitor(sender As Object, e As EventArgs)
        If sender.checked Then
            sender.checked = False
        Else
            sender.checked = True
        End If

        '' Count how many drive I'm monitoring
        Dim my_Count As Integer = 0
        ' Every item in this dropdown is a drive entry created by initDrives, so the cast to
        ' ToolStripMenuItem holds.
        For Each Item As ToolStripMenuItem In ToolStripMenuItem_HDDMonitor.DropDownItems
            If Item.Checked Then my_Count += 1
        Next

        ' Example: with only C monitored, unchecking C gives a count of 0, so C is re-checked
        ' before the list is saved.
        If my_Count = 0 Then
            Call my_MsgBox("Cannot disable all drives! At least one HDD should be selected!", MessageBoxIcon.Exclamation, False)
            sender.checked = True
        End If

        '' Save netwotk drive setting
        Call Manage_DrivesMonitor()

        '' Reload the HDD's
        Call initDrives(True)

    End Sub

    ''' <summary>
    ''' Builds the exclusion list saved as HDDtoNotMonitor and read back by initDrives. Unchecked
    ''' letters are wrapped in bars, e.g. "|D|E|". When nothing is unchecked it saves "|". When the
    ''' array is empty it saves an empty string.
    ''' </summary>
    Private Sub Manage_DrivesMonitor()
        Dim my_ListDrives As String = ""

        If PRV_PCounter IsNot Nothing AndAlso PRV_PCounter.Length > 0 Then
            For Each sDrive In PRV_PCounter
                ' Tag holds the upper-case drive letter set by initDrives, e.g. "D". The leading
                ' bar before each letter plus the closing bar below is what makes the "|D|" lookup
                ' in initDrives exact.
                If sDrive.pTSMenu.Checked = False Then my_ListDrives = my_ListDrives & "|" & sDrive.pTSMenu.Tag
            Next

            my_ListDrives = my_ListDrives & "|"

        End If

        ' Saved even when empty, which clears any earlier exclusions.
        Config_Save("HDDtoNotMonitor", my_ListDrives, "", False, False)

    End Sub

    ''' <summary>
    ''' Shared by load, Timer_Rescan, Timer_LED's error path and the menu handlers. With
    ''' my_ForceScan it always rebuilds the strip. Without it, it rebuilds only when the drive count
    ''' changes or the probe finds a different set of answering drives. Either way it then runs the
    ''' low-free-space check, and it returns False only when no eligible drive was found, after it
    ''' has already asked the program to exit.
    ''' </summary>
    Private Function initDrives(Optional my_ForceScan As Boolean = False) As Boolean
        ' Raised for the whole call. Timer_LED and the tooltip handler stay idle until it is
        ' cleared at the end.
        HDD_Rescan = True

        ' Taken once and used by the probe, the rebuild and the count comparison, so they all
        ' agree on the same snapshot.
        Dim DriveList() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives

        Dim Drive As IO.DriveInfo
        Dim str_Errors As String

        '' Called with the timer, I dont need to rescan the drives if the number is the same
        Dim my_maxRetry As Integer = 1

        ''check if the letter is the same
        If DriveList.Length = HDD_RescanLenght And HDD_LastRescan <= my_maxRetry Or my_ForceScan Then

            ' The probe runs when forced, or when the count is unchanged and fewer than two
            ' unforced probes have run since the last rebuild. And binds tighter than Or here.
            ' Example: after a rebuild HDD_LastRescan is 0. The next two same-count calls probe
            ' and bump it to 1 and then 2, and later same-count calls skip the probe.
            Dim my_driveList As String = ""
            For Each Drive In DriveList
                Try

                    ' The probe skips drive names starting with "A:"; only fixed or removable
                    ' drives that report ready are tried.
                    If Strings.Left(Drive.Name, 2) <> "A:" Then
                        '' Skip floppy disk drives!

                        If (Drive.DriveType = System.IO.DriveType.Fixed Or Drive.DriveType = System.IO.DriveType.Removable) And Drive.IsReady = True Then

                            Try

                                ' A temporary read counter is opened only to check that the
                                ' instance answers. Reading RawValue throws when the category or
                                ' instance is missing, and that drive is then left out of
                                ' my_driveList.
                                Dim pCounterR As New PerformanceCounter
                                pCounterR.CategoryName = "LogicalDisk"
                                pCounterR.CounterName = "Disk Read Bytes/sec"
                                pCounterR.ReadOnly = True
                                pCounterR.InstanceName = Strings.Left(Drive.Name, 2)

                                Application.DoEvents()
                                ' The value itself is discarded. Only the absence of an exception
                                ' matters.
                                Dim myvalue As Single = pCounterR.RawValue
                                pCounterR.Dispose()

                                my_driveList = my_driveList & Drive.Name

                            Catch ex As Exception
                                ' Probe failures are logged only in developer mode and only on the
                                ' second probe after a rebuild (HDD_LastRescan equal to 1), which
                                ' keeps the log from repeating the same failure on every tick.
                                If DEBUG_DEV = True And HDD_LastRescan = my_maxRetry Then
                                    Try
                                        Call Update_LOG("[ERROR] initDrives.rescan(" & Strings.Left(Drive.Name, 2) & "): " & ex.Message, False, "", False)

                                    Catch ex2 As Exception

                                    End Try
                                End If

                            End Try
                        End If
                    End If


                Catch ex As Exception
                    Call Update_LOG("[ERROR] initDrives.driveName: " & ex.Message, False, "", False)
                End Try

            Next

            '' Must read the hard disk again
            If HDD_LastNames <> my_driveList Then my_ForceScan = True
            ' A changed list of answering drives, e.g. "C:\D:\" becoming "C:\", forces the rebuild
            ' below even though the drive count is the same.
            HDD_LastNames = my_driveList
        End If


        ' The rebuild tears down every old control, menu item and counter and creates them again
        ' from DriveList.
        If DriveList.Length <> HDD_RescanLenght Or my_ForceScan Then
            HDD_RescanLenght = DriveList.Length
            ' Resetting the probe counter lets the next two unforced calls probe again.
            HDD_LastRescan = 0

            '' Destroy and re-create all disk monitor menu
            While ToolStripMenuItem_HDDMonitor.DropDownItems.Count
                'dispose each item
                ToolStripMenuItem_HDDMonitor.DropDownItems(0).Dispose()
            End While

            ' Handlers are removed before each control is disposed so the disposed control no
            ' longer references this form's methods. pCounterW is disposed together with pCounterR
            ' because both are always created together.
            Try
                If PRV_PCounter IsNot Nothing AndAlso PRV_PCounter.Length > 0 Then
                    For Each sDrive In PRV_PCounter
                        If sDrive.pLabelHDD IsNot Nothing Then

                            RemoveHandler sDrive.pLabelHDD.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler sDrive.pLabelHDD.MouseUp, AddressOf Form_LED_MouseUp
                            RemoveHandler sDrive.pLabelHDD.MouseMove, AddressOf Form_LED_MouseMove
                            sDrive.pLabelHDD.Dispose()
                            sDrive.pLabelHDD = Nothing

                        End If

                        If sDrive.pImage IsNot Nothing Then

                            RemoveHandler sDrive.pImage.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler sDrive.pImage.MouseUp, AddressOf Form_LED_MouseUp
                            RemoveHandler sDrive.pImage.MouseMove, AddressOf Form_LED_MouseMove
                            sDrive.pImage.Dispose()
                            sDrive.pImage = Nothing
                        End If

                        If sDrive.pLabelLine IsNot Nothing Then

                            RemoveHandler sDrive.pLabelLine.MouseDown, AddressOf Form_LED_MouseDown
                            RemoveHandler sDrive.pLabelLine.MouseUp, AddressOf Form_LED_MouseUp
                            sDrive.pLabelLine.Dispose()
                            sDrive.pLabelLine = Nothing
                        End If

                        If sDrive.pTSMenu IsNot Nothing Then

                            sDrive.pTSMenu.Dispose()
                            sDrive.pTSMenu = Nothing
                        End If

                        If sDrive.pCounterR IsNot Nothing Then

                            sDrive.pCounterR.Dispose()
                            sDrive.pCounterW.Dispose()
                        End If

                    Next
                End If

            Catch ex As Exception
                Call my_MsgBox("[ERROR] initDrives(tsmHandler) " & ex.Message, MessageBoxIcon.Error, False)

            End Try


            ' The PayPal picture is hidden on every rebuild.
            PB_PayPal.Visible = False


            Dim DriveLetAdjust As Integer = 0

            ' The array is emptied to one blank element, and ReDim Preserve below grows it one
            ' slot per eligible drive.
            ReDim PRV_PCounter(0)
            ' HDDno counts every eligible drive and indexes PRV_PCounter. HDDcnt counts only
            ' monitored drives and sets their slot on screen, so excluded drives leave no gap.
            Dim HDDno As Integer = 0
            Dim HDDcnt As Integer = 0

            str_Errors = ""

            ' Upper-cased so that the "|D|" lookup matches the upper-case letters stored in the
            ' menu Tags.
            Dim my_driveList As String = Config_Read("HDDtoNotMonitor", "", False)
            my_driveList = UCase(my_driveList)

            '' Check drives
            For Each Drive In DriveList

                ' The same eligibility test as the probe: fixed or removable, and ready.
                If (Drive.DriveType = System.IO.DriveType.Fixed Or Drive.DriveType = System.IO.DriveType.Removable) And Drive.IsReady = True Then

                    Try

                        Dim pCounterR As New PerformanceCounter
                        pCounterR.CategoryName = "LogicalDisk"
                        pCounterR.CounterName = "Disk Read Bytes/sec"
                        pCounterR.ReadOnly = True
                        pCounterR.InstanceName = Strings.Left(Drive.Name, 2)

                        Application.DoEvents()
                        ' The same throw-away probe as above. If it throws, the drive gets no
                        ' entry, and the exception message is collected in str_Errors to explain
                        ' an empty result.
                        Dim myvalue As Single = pCounterR.RawValue
                        pCounterR.Dispose()

                        ''increase 
                        ReDim Preserve PRV_PCounter(HDDno)
                        ' The With block works on the array slot itself, so the controls and
                        ' counters assigned inside are stored in PRV_PCounter.
                        With PRV_PCounter(HDDno)

                            Dim my_DiskLetterU As String = Strings.Left(Drive.Name, 1).ToUpper
                            Dim my_DiskName As String = Strings.Left(Drive.Name, 2).ToUpper
                            ' Must store all it's control & objects. 
                            '' TSM
                            .pTSMenu = New ToolStripMenuItem
                            .pTSMenu.Text = my_DiskName & " [" & Drive.VolumeLabel & "]"
                            ' Tag is the bare upper-case letter, e.g. "C", the form
                            ' Manage_DrivesMonitor writes into the exclusion list.
                            .pTSMenu.Tag = my_DiskLetterU
                            ToolStripMenuItem_HDDMonitor.DropDownItems.Add(.pTSMenu)
                            ' Every eligible drive gets a menu entry, but controls and counters
                            ' are created only when the drive's "|C|"-style token is absent from
                            ' the saved exclusion list. An excluded drive keeps an unchecked menu
                            ' entry and nothing else.
                            AddHandler .pTSMenu.Click, AddressOf ToolStripMenu_DrivesMonitor

                            '' PreserveDisk list only if it's not banned
                            If InStr(my_driveList, "|" & my_DiskLetterU & "|") = 0 Then

                                '' Set flag
                                .pTSMenu.Checked = True

                                '' Store letter
                                .pDisk = my_DiskName

                                '' Init counters
                                .pCounterR = New PerformanceCounter
                                .pCounterR.CategoryName = "LogicalDisk"
                                .pCounterR.CounterName = "Disk Read Bytes/sec"
                                .pCounterR.ReadOnly = True
                                .pCounterR.InstanceName = my_DiskName

                                .pCounterW = New PerformanceCounter
                                .pCounterW.CategoryName = "LogicalDisk"
                                .pCounterW.CounterName = "Disk Write Bytes/sec"
                                .pCounterW.ReadOnly = True
                                .pCounterW.InstanceName = my_DiskName

                                .pLabelHDD = New Label
                                .pLabelHDD.Name = "Label_HDD_" & HDDno
                                .pLabelHDD.BackColor = Color.Black
                                .pLabelHDD.ForeColor = Color.White
                                If DAT_VerticalDrives Then
                                    ' Vertical layout stacks slots 35 units apart. Example: with
                                    ' DAT_Big_LED = 2 the third monitored drive (HDDcnt = 2) has
                                    ' its letter at y = 2 * 70 + 1 = 141.
                                    .pLabelHDD.Location = New Point(3, HDDcnt * (35 * DAT_Big_LED) + 1 + DriveLetAdjust)
                                    .pLabelHDD.Size = New Size(11 * DAT_Big_LED, 16 * DAT_Big_LED)
                                Else
                                    ' Horizontal layout puts slots 31 units apart. Example: with
                                    ' DAT_Big_LED = 1 the second monitored drive (HDDcnt = 1) has
                                    ' its letter at x = 31 + 1 = 32.
                                    .pLabelHDD.Location = New Point((HDDcnt * (31 * DAT_Big_LED)) + 1 + DriveLetAdjust, 1)
                                    .pLabelHDD.Size = New Size(11 * DAT_Big_LED, 16 * DAT_Big_LED)
                                End If

                                ' The default font size is scaled along with the controls, so big
                                ' mode doubles the letter size.
                                .pLabelHDD.Font = New Font(.pLabelHDD.Font.FontFamily, .pLabelHDD.Font.Size * DAT_Big_LED, .pLabelHDD.Font.Style)

                                .pLabelHDD.Text = my_DiskLetterU
                                .pLabelHDD.TextAlign = ContentAlignment.MiddleCenter
                                .pLabelHDD.ContextMenuStrip = ContextMenuStrip_HDD
                                .pLabelHDD.Tag = my_DiskName

                                AddHandler .pLabelHDD.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pLabelHDD.MouseUp, AddressOf Form_LED_MouseUp
                                AddHandler .pLabelHDD.MouseMove, AddressOf Form_LED_MouseMove

                                .pImage = New PictureBox
                                .pImage.Name = "PictureBox_HDD_" & HDDno
                                .pImage.BackColor = Color.Transparent

                                If DAT_VerticalDrives Then
                                    ' In vertical mode the picture sits 17 units under its letter.
                                    ' Example: HDDcnt = 1 at normal size gives y = 35 + 17 = 52.
                                    .pImage.Location = New Point(1, (HDDcnt * (35 * DAT_Big_LED)) + (17 * DAT_Big_LED) + DriveLetAdjust)
                                Else
                                    ' In horizontal mode the picture sits 13 units to the right of
                                    ' the slot start. Example: HDDcnt = 1 at normal size gives x =
                                    ' 31 + 13 = 44, just past the 11-wide letter at x = 32.
                                    .pImage.Location = New Point((HDDcnt * (31 * DAT_Big_LED)) + (13 * DAT_Big_LED) + DriveLetAdjust, 1)
                                End If

                                .pImage.Size = New Size(16 * DAT_Big_LED, 16 * DAT_Big_LED)
                                .pImage.SizeMode = PictureBoxSizeMode.StretchImage

                                .pImage.Image = HDD_IconsBMP(1)
                                .pImage.ContextMenuStrip = ContextMenuStrip_HDD
                                .pImage.Tag = my_DiskName

                                AddHandler .pImage.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pImage.MouseUp, AddressOf Form_LED_MouseUp
                                AddHandler .pImage.MouseMove, AddressOf Form_LED_MouseMove

                                .pLabelLine = New Label
                                .pLabelLine.Name = "Label_Line_" & HDDno

                                .pLabelLine.BackColor = Color.White
                                .pLabelLine.ForeColor = Color.White

                                If DAT_VerticalDrives Then
                                    ' The separator line is shown only in horizontal layout, at
                                    ' the 30-unit mark of each slot, e.g. x = 30 for the first
                                    ' drive.
                                    .pLabelLine.Visible = False
                                Else
                                    .pLabelLine.Location = New Point((HDDcnt * (31 * DAT_Big_LED)) + (30 * DAT_Big_LED) + DriveLetAdjust, 1)
                                End If

                                .pLabelLine.Size = New Size(1, (16 * DAT_Big_LED))

                                .pLabelLine.Text = ""
                                .pLabelLine.TextAlign = ContentAlignment.MiddleCenter
                                .pLabelLine.ContextMenuStrip = ContextMenuStrip_HDD

                                AddHandler .pLabelLine.MouseDown, AddressOf Form_LED_MouseDown
                                AddHandler .pLabelLine.MouseUp, AddressOf Form_LED_MouseUp

                                ' The controls are added to the form only once they are fully
                                ' configured.
                                Me.Controls.Add(.pLabelHDD)
                                Me.Controls.Add(.pLabelLine)
                                Me.Controls.Add(.pImage)


                                '' Set the window maximum size
                                If DAT_VerticalDrives Then
                                    ' MaximumSize is rewritten for each monitored drive, so after
                                    ' the loop it fits the last one. Example: three drives at
                                    ' normal size need a height of 2 * 35 + 40 = 110 and a width
                                    ' of 18. setFormLocation then sizes the form to it.
                                    Me.MaximumSize = New Size(18 * DAT_Big_LED, (HDDcnt * (35 * DAT_Big_LED)) + (40 * DAT_Big_LED) + DriveLetAdjust)
                                Else
                                    ' Example: two drives at normal size give a width of 1 * 31 +
                                    ' 30 = 61 and a height of 18.
                                    Me.MaximumSize = New Size((HDDcnt * (31 * DAT_Big_LED)) + (30 * DAT_Big_LED) + DriveLetAdjust, 18 * DAT_Big_LED)
                                End If

                                ' Raised only for monitored drives, so excluded drives do not
                                ' shift the others.
                                HDDcnt += 1
                            End If

                            ' Raised for every drive that got an array slot, monitored or not.
                            HDDno += 1
                        End With

                    Catch ex As Exception
                        ' A failure on one drive does not stop the loop; its message is kept for
                        ' the no-drives report below.
                        str_Errors = str_Errors & "ERROR [initDrives(" & my_ForceScan & ")] [" & Drive.Name.ToUpper & "] " & ex.Message & vbNewLine
                    End Try

                End If
            Next


            '' No HDD found!
            If HDDno = 0 Then
                ' HDDno = 0 means no eligible drive passed the probe. The collected messages are
                ' logged and scanned for two known counter-failure texts to choose which help
                ' message the user sees.
                Call Update_LOG(str_Errors, False, "", False)
                ' Upper-casing makes the substring test independent of how the exception message
                ' is capitalised.
                If str_Errors.ToUpper.Contains("INPUT STRING WAS NOT IN A CORRECT FORMAT") Then
                    Call GA_Report_ERR("initDrive INPUT STRING WAS NOT IN A CORRECT FORMAT")
                    If my_MsgBox("No drives found! Your Windows Performance Counter is corrupt." & vbNewLine & vbNewLine & "Read this to fix your problem: http://support.microsoft.com/kb/300956" & vbNewLine & vbNewLine & "Open the Microsoft KB page?", MessageBoxIcon.Exclamation, True) = DialogResult.Yes Then System.Diagnostics.Process.Start("http://support.microsoft.com/kb/300956")
                ElseIf str_Errors.ToUpper.Contains("CATEGORY DOES NOT EXIST") Then
                    Call GA_Report_ERR("initDrive CATEGORY DOES NOT EXIST")
                    If my_MsgBox("No drives found! Your Windows Performance Counter is disabled." & vbNewLine & vbNewLine & "Read this to fix your problem: http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbNewLine & vbNewLine & "Open the Microsoft Technet page?", MessageBoxIcon.Exclamation, True) = DialogResult.Yes Then System.Diagnostics.Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                Else
                    Call GA_Report_ERR("initDrive no drives")
                    Call my_MsgBox("No drives found! Possible errors:" & vbNewLine & vbNewLine & str_Errors, MessageBoxIcon.Exclamation, False)
                    If my_MsgBox("You can try to fix these errors by following these tips:" & vbNewLine & vbNewLine & "http://support.microsoft.com/kb/300956" & vbNewLine & vbNewLine & "http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx" & vbNewLine & vbNewLine & "Open the Microsoft KB pages?", MessageBoxIcon.Exclamation, True) = DialogResult.Yes Then
                        System.Diagnostics.Process.Start("http://support.microsoft.com/kb/300956")
                        System.Diagnostics.Process.Start("http://technet.microsoft.com/en-us/library/cc784382%28WS.10%29.aspx")
                    End If
                End If
                ' In every branch the user is told the program will close, and the errors are
                ' reported before exiting.
                Call my_MsgBox("The application will close. Please fix this error and execute again the software.", MessageBoxIcon.Information, False)
                Call GA_Report_ERR(str_Errors)
                ' End program, as the message says, whichever caller asked for the rebuild
                PRG_Exit = True
                ' This exits no matter which caller asked for the rebuild, and HDD_Rescan is left
                ' True, so the LED timer and tooltip stay idle until the program ends.
                Application.Exit()
                Return False
            End If

            '' Show all controls
            If Config_Read("minimizedTray", "", False) = "Y" Then
                ' Reapplies the hidden or shown state, which also resizes the form to the new
                ' MaximumSize.
                Call setFormLocation(True)
            Else
                Call setFormLocation()
            End If
        Else
            ' Same-count call with no rebuild: the probe counter moves on and is capped at
            ' my_maxRetry + 1 = 2, so it never overflows on a long run.
            HDD_LastRescan += 1
            If HDD_LastRescan > my_maxRetry Then HDD_LastRescan = my_maxRetry + 1
        End If

        '' Check free disk space

        Try
            ' The free-space check runs on every call while enabled, rebuild or not, so it follows
            ' Timer_Rescan's rhythm.
            If HDD_FDS Then


                Dim my_ListDrives As String = ""
                Dim my_Warning As String = ""

                ''' List of Drive NOT to monitor
                Dim my_driveList As String = Config_Read("HDDtoNotMonitor", "", False)
                my_driveList = UCase(my_driveList)

                For Each sDrive As str_Counter In PRV_PCounter
                    Try
                        If sDrive.pCounterR IsNot Nothing Then
                            ' pDisk is the two-character name such as "C:", which DriveInfo
                            ' accepts. Drives without counters are skipped because they have no
                            ' label to colour.
                            Dim myDrive As New DriveInfo(sDrive.pDisk)

                            If myDrive.IsReady Then

                                ' Example: with the 500 MB setting the threshold is 500,000,000
                                ' bytes. A drive with 400,000,000 bytes free is listed, and the
                                ' balloon shows it as FormatNumber(400000000 / 1024 / 1024, 0) =
                                ' "381" MB.
                                If myDrive.AvailableFreeSpace < HDD_FDS_Space Then
                                    my_ListDrives = my_ListDrives & sDrive.pDisk
                                    '' tot. [HDD_Label.text]MB availables
                                    my_Warning = my_Warning & sDrive.pDisk & " only " & FormatNumber(myDrive.AvailableFreeSpace / 1024 / 1024, 0) & " MB availables" & vbNewLine

                                    '' Change LABEL color
                                    If sDrive.pLabelHDD.ForeColor <> Color.Red Then
                                        ' The colour test keeps the bold font from being rebuilt
                                        ' on every rescan while the drive stays low.
                                        sDrive.pLabelHDD.ForeColor = Color.Red

                                        Try
                                            sDrive.pLabelHDD.Font = New System.Drawing.Font(sDrive.pLabelHDD.Font, FontStyle.Bold)
                                        Catch ex As Exception

                                        End Try
                                    End If

                                Else
                                    '' Restore LABEL color
                                    If HDD_FDS_LastWarning.Contains(sDrive.pDisk) Then
                                        ' Colour is restored only for drives named in the last
                                        ' warning, so recovered drives go back to white and bold
                                        ' is dropped. Because the test is a substring match on
                                        ' names like "C:D:", two-character names are needed for it
                                        ' to hold.
                                        If sDrive.pLabelHDD.ForeColor <> Color.White Then

                                            sDrive.pLabelHDD.ForeColor = Color.White
                                            Try
                                                sDrive.pLabelHDD.Font = New System.Drawing.Font(sDrive.pLabelHDD.Font, FontStyle.Regular)
                                            Catch ex As Exception

                                            End Try
                                        End If
                                    End If

                                End If
                            End If
                        End If

                    Catch ex As Exception

                    End Try
                Next

                '' Warning only if runtime.freediskspace is changed
                If my_Warning <> "" And my_ListDrives <> HDD_FDS_LastWarning Or my_Warning <> "" And HDD_FDS_RepeatWarning Then
                    ' The balloon shows when low drives exist and either their list differs from
                    ' the last warning or repeat warnings are on. Example: the last warning was
                    ' "C:" and now C and D are low, so "C:D:" differs and a balloon is shown.
                    HDD_FDS_LastWarning = my_ListDrives

                    ''If LED is hide no warning!
                    If TRAY_Visible Then
                        ' Without a visible tray icon the balloon is skipped, but
                        ' HDD_FDS_LastWarning is still updated.
                        HDDLED.BalloonTipIcon = ToolTipIcon.Warning
                        HDDLED.BalloonTipTitle = "Warning! Low disk space!"
                        HDDLED.BalloonTipText = my_Warning
                        ' The timeout argument is in milliseconds, 120000 here.
                        HDDLED.ShowBalloonTip(120000)
                    End If

                ElseIf my_Warning = "" Then
                    ' No drive is low any more, so the next low-space condition is announced again.
                    HDD_FDS_LastWarning = ""
                End If

            End If

        Catch ex As Exception

        End Try

        ' Cleared only on the paths that reach the end. The no-drives path returns earlier and
        ' leaves it set.
        HDD_Rescan = False

        Return True

    End Function


#Region "SETTINGS"
    '' Set Really Fast update
    Private Sub ToolStripMenuItem_UpdReallyFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdReallyFast.Click

        Call setLEDinterval(ToolStripMenuItem_UpdReallyFast, 10)
    End Sub

    '' Set Fastest update
    Private Sub ToolStripMenuItem_UpdFastest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdFastest.Click

        Call setLEDinterval(ToolStripMenuItem_UpdFastest, 25)

    End Sub

    '' Set Fast update
    Private Sub ToolStripMenuItem_UpdFast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdFast.Click

        Call setLEDinterval(ToolStripMenuItem_UpdFast, 50)
    End Sub

    '' Set Normal update
    Private Sub ToolStripMenuItem_UpdNormal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdNormal.Click

        Call setLEDinterval(ToolStripMenuItem_UpdNormal, 100)

    End Sub

    '' Set Slow update
    Private Sub ToolStripMenuItem_UpdSlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdSlow.Click

        Call setLEDinterval(ToolStripMenuItem_UpdSlow, 250)
    End Sub

    '' Set Slowest update
    Private Sub ToolStripMenuItem_UpdSlowest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdSlowest.Click

        Call setLEDinterval(ToolStripMenuItem_UpdSlowest, 500)
    End Sub

    '' Set Really Slow update
    Private Sub ToolStripMenuItem_UpdReallySlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_UpdReallySlow.Click

        Call setLEDinterval(ToolStripMenuItem_UpdReallySlow, 750)
    End Sub

    Private Sub setLEDinterval(ByRef my_menuItem As System.Windows.Forms.ToolStripMenuItem, ByVal my_Interval As Integer)

        ' Unchecks every speed item before checking the chosen one, so exactly one is checked.
        ' ByRef has no effect on the result because the reference itself is never reassigned.
        ToolStripMenuItem_UpdReallyFast.Checked = False
        ToolStripMenuItem_UpdFastest.Checked = False
        ToolStripMenuItem_UpdFast.Checked = False
        ToolStripMenuItem_UpdNormal.Checked = False
        ToolStripMenuItem_UpdSlow.Checked = False
        ToolStripMenuItem_UpdSlowest.Checked = False
        ToolStripMenuItem_UpdReallySlow.Checked = False

        ' The interval takes effect at once because the Timer reads Interval on its next cycle.
        my_menuItem.Checked = True

        ' Stored as the bare number in milliseconds, which is exactly what the Select Case in
        ' Form_LED_Load matches.
        Timer_LED.Interval = my_Interval
        Config_Save("refreshLED", my_Interval, "", False, False)
    End Sub

    '' Add or remove program from startup
    Private Sub ToolStripMenuItem_Autostart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Autostart.Click
        Call AutoStartup_AddRemove(ToolStripMenuItem_Autostart)
    End Sub

    '' Enable big LED
    Private Sub TSM_Big_LED_Click(sender As Object, e As EventArgs) Handles TSM_Big_LED.Click

        ' Toggles the scale factor between 1 and 2 and saves it. Only the forced rebuild below
        ' creates controls at the new size.
        If TSM_Big_LED.Checked Then
            TSM_Big_LED.Checked = False
            DAT_Big_LED = 1
            Config_Save("BigLED", "N", "", False, False)
        Else
            TSM_Big_LED.Checked = True
            DAT_Big_LED = 2
            Config_Save("BigLED", "Y", "", False, False)
        End If

        '' Rescan all the HDD
        Call initDrives(True)

    End Sub

    '' Hide or show system tray icon
    Private Sub ToolStripMenuItem_HideSysTray_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_HideSysTray.Click

        ' Uses the menu item's check state as it stands when the click arrives: a checked item
        ' shows the tray icon and an unchecked one hides it. ShowHide_TrayIcon then sets the check
        ' to match.
        If ToolStripMenuItem_HideSysTray.Checked Then
            Call ShowHide_TrayIcon(True)
        Else
            Call ShowHide_TrayIcon(False)
        End If

    End Sub

    '' Set form position
    Private Sub setFormLocation(Optional my_Hide As Boolean = False)
        '' LOACTION HDD LED
        Dim my_posX As String = Config_Read("positionX", "", False)
        ' Positions are read before any change. An empty value means no saved position, for
        ' example after the restore-position command cleared it.
        Dim my_posY As String = Config_Read("positionY", "", False)

        ' The form takes its size from MaximumSize as computed by initDrives, so it always fits
        ' the current drive strip.
        Me.Size = Me.MaximumSize

        ' Hiding keeps the tray icon visible so the user can bring the window back, then saves the
        ' state and leaves the form itself to Hide_Form.
        If my_Hide = True Then

            ' Check the flag
            ToolStripMenuItem_Hide.Checked = True

            ' hide form
            GLB_FRM_Main_Visible = False

            '' Show Tray Icon
            Call ShowHide_TrayIcon(True)

            '' Save config file
            Config_Save("minimizedTray", "Y", "", False, False)

            '' Activate tray setting
            Call Hide_Form(Me)

        Else

            ' Uncheck the flag
            ToolStripMenuItem_Hide.Checked = False

            '' Show and refresh all controls
            Me.Visible = True
            ' GLB_FRM_Main_Visible tells Timer_LED to paint drive pictures again and tells the
            ' tray click which way to toggle.
            GLB_FRM_Main_Visible = True

            '' Save config file
            Config_Save("minimizedTray", "N", "", False, False)

            ''Check if first onpen or out of the screen
            If my_posX = "" Or my_posY = "" Then
                ''Else is the first time of the execution
                Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 100, 2)

            Else
                ''If not first time i have the last window position
                Me.Location = New Point(Convert.ToInt16(my_posX), Convert.ToInt16(my_posY))

            End If

            '' Check if the window doesn't go out of the screen if I'm using only 1 monitor
            If SystemInformation.MonitorCount = 1 Then

                '' Check X - Horizontal size
                If Me.Location.X + Me.Width > Screen.PrimaryScreen.WorkingArea.Width Then
                    ''end of screen moving to right
                    Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width - 1, Me.Location.Y)
                End If

                '' Check Y - Vertical size
                If Me.Location.Y + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
                    ''end of screen moving to bottom
                    Me.Location = New Point(Me.Location.X, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
                End If

            End If

            '' Set on TopMost
            TopMost = False
            ' Switching TopMost off and on with a message pump in between raises the form above
            ' other topmost windows. If the user disabled always-on-top, it is switched off again
            ' afterwards.
            Application.DoEvents()
            TopMost = True

            ' Only an explicit "N" turns always-on-top off. A missing setting keeps it on,
            ' matching the load code.
            If Config_Read("alwaysOnTop", "", False) = "N" Then
                Application.DoEvents()
                TopMost = False
            End If

        End If

    End Sub


    '' Show or hide tha system tray icon
    Private Sub ShowHide_TrayIcon(ByVal my_Visible As Boolean)

        ' Showing just clears the menu check and saves "N". Hiding also reopens a hidden window,
        ' so the program cannot end up with no window and no tray icon.
        If my_Visible Then

            ToolStripMenuItem_HideSysTray.Checked = False
            Config_Save("hideTray", "N", "", False, False)

        Else

            ToolStripMenuItem_HideSysTray.Checked = True
            Config_Save("hideTray", "Y", "", False, False)

            '' Show main window if tray icon is hide and program is minimized!
            If Not GLB_FRM_Main_Visible Then
                Call setFormLocation()
            End If

        End If


        ' Set last, after the window is possibly restored, and mirrored into TRAY_Visible for the
        ' timers.
        HDDLED.Visible = my_Visible
        TRAY_Visible = my_Visible

    End Sub

    '' Change window transparency level
    Private Sub ToolStripMenuItem_Transparency_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Transparency75.Click, ToolStripMenuItem_Transparency50.Click, ToolStripMenuItem_Transparency25.Click, ToolStripMenuItem_TransparencyNormal.Click
        ' Outside loading, the window is re-shown first, so choosing a transparency while hidden
        ' brings it back.
        If PRG_Loading = False Then
            setFormLocation()
        End If

        Dim my_Transparency As String = ""

        ' The item Tag is the opacity in percent. Example: "75" gives Opacity 0.75.
        Me.Opacity = Convert.ToInt16(sender.tag) / 100

        ' The saved value is 100 minus the Tag, the transparency rather than the opacity: Tag "25"
        ' is saved as "75", and Tag "100" is saved as "N". Any other Tag saves an empty string.
        Select Case sender.tag
            Case "25"
                my_Transparency = "75"
            Case "50"
                my_Transparency = "50"
            Case "75"
                my_Transparency = "25"
            Case "100"
                my_Transparency = "N"
        End Select

        ' Whatever my_Transparency holds is saved, including the empty string for an unrecognised
        ' Tag.
        Config_Save("windowTransparency", my_Transparency, "", False, False)

        ToolStripMenuItem_TransparencyNormal.Checked = False
        ToolStripMenuItem_Transparency25.Checked = False
        ToolStripMenuItem_Transparency50.Checked = False
        ToolStripMenuItem_Transparency75.Checked = False
        ' Called late-bound through sender, which works for the direct calls from Form_LED_Load as
        ' well as real clicks.
        sender.checked = True


    End Sub

    '' Rescan drives
    Private Sub Timer_Rescan_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Rescan.Tick
        '' Do the initdrives

        Timer_Rescan.Enabled = False
        ' The timer is stopped during the call so a slow rebuild cannot overlap the next tick. Any
        ' exception is swallowed, and the timer is always re-armed.
        Try
            initDrives(False)
        Catch ex As Exception

        End Try
        ' Re-armed even after the no-drives exit path, which has by then already asked the
        ' application to quit.
        Timer_Rescan.Enabled = True
    End Sub

    Private Sub setFreeDiskSpace_Check(my_TSM As ToolStripMenuItem)

        ' All threshold items are unchecked first so exactly one ends up checked. The item's Tag
        ' decides everything: "N" disables checking and a number is the threshold in megabytes.
        ToolStripMenuItem_FDS_Disabled.Checked = False
        ToolStripMenuItem_FDS_100.Checked = False
        ToolStripMenuItem_FDS_250.Checked = False
        ToolStripMenuItem_FDS_500.Checked = False
        ToolStripMenuItem_FDS_1000.Checked = False
        ToolStripMenuItem_FDS_5000.Checked = False
        ToolStripMenuItem_FDS_10000.Checked = False

        my_TSM.Checked = True
        ' Tag "N" marks the disabled item, whose Tag would not convert to a number.
        If my_TSM.Tag = "N" Then
            '' Disabled
            Config_Save("enableFreeDiskSpace", "N", "", False, False)
            HDD_FDS = False
        Else
            Config_Save("enableFreeDiskSpace", "Y", "", False, False)
            Config_Save("freeDiskSpace", my_TSM.Tag, "", False, False)
            HDD_FDS = True
            ' Decimal megabytes: Tag "1000" gives 1,000 * 1,000 * 1,000 = 1,000,000,000 bytes,
            ' which is compared with AvailableFreeSpace in initDrives.
            HDD_FDS_Space = Convert.ToDouble(my_TSM.Tag) * 1000 * 1000
        End If

    End Sub

    '' Set axcess of free disk space
    Private Sub ToolStripMenuItem_FDS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_FDS_Disabled.Click, ToolStripMenuItem_FDS_10000.Click, ToolStripMenuItem_FDS_5000.Click, ToolStripMenuItem_FDS_1000.Click, ToolStripMenuItem_FDS_500.Click, ToolStripMenuItem_FDS_250.Click, ToolStripMenuItem_FDS_100.Click

        ' sender is passed on unchanged; all seven handled items are ToolStripMenuItems with a
        ' numeric or "N" Tag.
        Call setFreeDiskSpace_Check(sender)

    End Sub

    '' Toggle repeat warning setting
    Private Sub TSM_FDS_RepeatWarning_Click(sender As Object, e As EventArgs) Handles TSM_FDS_RepeatWarning.Click
        ' The field is the source of truth: it is flipped, saved, and then copied to the menu
        ' check.
        If HDD_FDS_RepeatWarning Then
            HDD_FDS_RepeatWarning = False
            Config_Save("freeDiskSpace_RepeatWarning", "N", "", False, False)
        Else
            HDD_FDS_RepeatWarning = True
            Config_Save("freeDiskSpace_RepeatWarning", "Y", "", False, False)
        End If

        TSM_FDS_RepeatWarning.Checked = HDD_FDS_RepeatWarning

    End Sub

    '' rescan driver
    Private Sub ToolStripMenuItem_Rescan_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_Rescan.Click

        ' A forced rebuild recreates every drive control and counter even when nothing changed,
        ' and also runs the free-space check.
        Call initDrives(True)

    End Sub

    '' Lock window position
    Private Sub ToolStripMenuItem_Lock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSM_Lock.Click
        ' The flag is only saved here. Form_LED_MouseDown reads the saved value on every press, so
        ' the lock takes effect without further work.
        If TSM_Lock.Checked Then
            Config_Save("lockPosition", "N", "", False, False)
            TSM_Lock.Checked = False
        Else
            Config_Save("lockPosition", "Y", "", False, False)
            TSM_Lock.Checked = True
        End If

    End Sub

    '' Restore orginal position
    Private Sub TSM_Restore_Window_Pos_Click(sender As Object, e As EventArgs) Handles TSM_Restore_Window_Pos.Click

        ' Unlocks first through the lock handler. Called with Nothing arguments, it only toggles
        ' the saved setting and the check.
        If TSM_Lock.Checked Then
            '' Change lock flag
            Call ToolStripMenuItem_Lock_Click(Nothing, Nothing)
        End If

        '' Restore original position
        Config_Save("positionX", "", "", False, False)
        ' Clearing both coordinates makes setFormLocation fall back to its default spot, 100
        ' pixels left of the primary screen's right edge and 2 pixels from the top.
        Config_Save("positionY", "", "", False, False)
        Call setFormLocation()

    End Sub

    '' Check always on top setting
    Private Sub ToolStripMenuItem_AlwaysOnTop_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_AlwaysOnTop.Click
        ' Applies TopMost at once and saves it. setFormLocation reads the same setting each time
        ' the window is shown.
        If ToolStripMenuItem_AlwaysOnTop.Checked Then
            Config_Save("alwaysOnTop", "N", "", False, False)
            ToolStripMenuItem_AlwaysOnTop.Checked = False
            Me.TopMost = False
        Else
            Config_Save("alwaysOnTop", "Y", "", False, False)
            ToolStripMenuItem_AlwaysOnTop.Checked = True
            Me.TopMost = True
        End If

    End Sub

    '' Recreate Systray
    Private Sub ToolStripMenuItem_SystrayRecreate_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_SystrayRecreate.Click
        ' Only the setting and the check change here. Timer_SystrayRecreate is enabled or not only
        ' when the program loads.
        If ToolStripMenuItem_SystrayRecreate.Checked Then
            Config_Save("recreateSystray", "N", "", False, False)
            ToolStripMenuItem_SystrayRecreate.Checked = False

        Else
            Config_Save("recreateSystray", "Y", "", False, False)
            ToolStripMenuItem_SystrayRecreate.Checked = True

        End If
    End Sub

    Private Sub Timer_SystrayRecreate_Tick(sender As Object, e As EventArgs) Handles Timer_SystrayRecreate.Tick
        ' One-shot per tick: the timer re-enables itself only while fewer than two ticks have run,
        ' so the tray icon is recreated twice at most per run.
        Timer_SystrayRecreate.Enabled = False

        ' The counter rises even when the tray is hidden, so hidden ticks still count toward the
        ' two.
        HDD_SysTray_Recreate += 1

        '' Recreate systray icon 30 seconds after the start of the program
        If TRAY_Visible Then
            Try
                ''Code X 30 secons - windows bug workaround

                HDDLED.Visible = False
                ' The icon is removed and re-added with a short my_Pause in between. Errors are
                ' swallowed so the timer logic below still runs.
                Call my_Pause(1)
                HDDLED.Visible = True
            Catch ex As Exception

            End Try
        End If

        '' Repeat the stuff one more time :S
        If HDD_SysTray_Recreate < 2 Then Timer_SystrayRecreate.Enabled = True


    End Sub


#End Region

    ''' <summary>
    ''' Sends the same tracking call as the stats timer on demand. Form_LED_Load makes this item
    ''' visible only in developer mode.
    ''' </summary>
    Private Sub ToolStripMenuItem_DebugTrack_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DebugTrack.Click
        GA_Track_APP()
    End Sub

    ''' <summary>
    ''' Switches the layout flag and saves it. The forced rebuild is what actually lays the drives
    ''' out vertically and recomputes MaximumSize.
    ''' </summary>
    Private Sub ToolStripMenuItem_DrivesVertical_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DrivesVertical.Click
        ToolStripMenuItem_DrivesVertical.Checked = True
        ToolStripMenuItem_DrivesHorizontal.Checked = False

        Config_Save("VerticalDrives", "Y", "", False, False)

        DAT_VerticalDrives = True

        '' Rescan all the HDD
        Call initDrives(True)

    End Sub

    ''' <summary>
    ''' The horizontal counterpart: it sets the flag, saves "N", and rebuilds so that the separator
    ''' lines and the wide MaximumSize come back.
    ''' </summary>
    Private Sub ToolStripMenuItem_DrivesHorizontal_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_DrivesHorizontal.Click
        ToolStripMenuItem_DrivesHorizontal.Checked = True
        ToolStripMenuItem_DrivesVertical.Checked = False

        Config_Save("VerticalDrives", "N", "", False, False)

        DAT_VerticalDrives = False

        '' Rescan all the HDD
        Call initDrives(True)

    End Sub


End Class
