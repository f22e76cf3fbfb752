<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.HDDLED = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip_HDD = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Lock = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Restore_Window_Pos = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_Big_LED = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Hide = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HideSysTray = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SystrayRecreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Autostart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_HDDMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_HDDRefresh = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdReallyFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdFastest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdSlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdSlowest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_UpdReallySlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DiskSpace = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_Disabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_250 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_5000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_FDS_10000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_FDS_RepeatWarning = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_WindowStyle = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_AlwaysOnTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_TransparencyNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Transparency75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_BlinkScrollLock = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Rescan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_CKUPD = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DebugTrack = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Donate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.HDDLED_Idle = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HDDLED_R = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HDDLED_W = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.HDDLED_RW = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.PCHDD_Read = New System.Diagnostics.PerformanceCounter()
        Me.PCHDD_Write = New System.Diagnostics.PerformanceCounter()
        Me.Timer_LED = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Rescan = New System.Windows.Forms.Timer(Me.components)
        Me.PB_PayPal = New System.Windows.Forms.PictureBox()
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SystrayRecreate = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_DrivesHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_DrivesVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_HDD.SuspendLayout()
        CType(Me.PCHDD_Read, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PCHDD_Write, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_PayPal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'HDDLED
        '
        Me.HDDLED.ContextMenuStrip = Me.ContextMenuStrip_HDD
        Me.HDDLED.Icon = CType(resources.GetObject("HDDLED.Icon"), System.Drawing.Icon)
        Me.HDDLED.Text = "Free HDD LED"
        Me.HDDLED.Visible = True
        '
        'ContextMenuStrip_HDD
        '
        Me.ContextMenuStrip_HDD.BackColor = System.Drawing.Color.White
        Me.ContextMenuStrip_HDD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Lock, Me.TSM_Restore_Window_Pos, Me.TSM_Big_LED, Me.ToolStripSeparator6, Me.ToolStripMenuItem_Hide, Me.ToolStripMenuItem_HideSysTray, Me.ToolStripMenuItem_SystrayRecreate, Me.ToolStripMenuItem_Autostart, Me.ToolStripSeparator2, Me.ToolStripMenuItem_HDDMonitor, Me.ToolStripMenuItem_HDDRefresh, Me.ToolStripMenuItem_DiskSpace, Me.ToolStripMenuItem_WindowStyle, Me.ToolStripMenuItem_BlinkScrollLock, Me.ToolStripMenuItem_Rescan, Me.ToolStripSeparator4, Me.ToolStripMenuItem_CKUPD, Me.ToolStripMenuItem_DebugTrack, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Donate, Me.ToolStripMenuItem_About, Me.ToolStripMenuItem_Exit})
        Me.ContextMenuStrip_HDD.Name = "ContextMenuStrip_HDD"
        Me.ContextMenuStrip_HDD.Size = New System.Drawing.Size(273, 424)
        '
        'TSM_Lock
        '
        Me.TSM_Lock.Name = "TSM_Lock"
        Me.TSM_Lock.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Lock.Text = "Lock window position"
        '
        'TSM_Restore_Window_Pos
        '
        Me.TSM_Restore_Window_Pos.Name = "TSM_Restore_Window_Pos"
        Me.TSM_Restore_Window_Pos.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Restore_Window_Pos.Text = "Restore window position"
        '
        'TSM_Big_LED
        '
        Me.TSM_Big_LED.Name = "TSM_Big_LED"
        Me.TSM_Big_LED.Size = New System.Drawing.Size(272, 22)
        Me.TSM_Big_LED.Text = "Enable big LED"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripMenuItem_Hide
        '
        Me.ToolStripMenuItem_Hide.Name = "ToolStripMenuItem_Hide"
        Me.ToolStripMenuItem_Hide.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_Hide.Text = "Minimize to system tray"
        '
        'ToolStripMenuItem_HideSysTray
        '
        Me.ToolStripMenuItem_HideSysTray.Name = "ToolStripMenuItem_HideSysTray"
        Me.ToolStripMenuItem_HideSysTray.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_HideSysTray.Text = "Hide system tray icon"
        '
        'ToolStripMenuItem_SystrayRecreate
        '
        Me.ToolStripMenuItem_SystrayRecreate.Name = "ToolStripMenuItem_SystrayRecreate"
        Me.ToolStripMenuItem_SystrayRecreate.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_SystrayRecreate.Text = "Recreate systray icon after 30 seconds"
        '
        'ToolStripMenuItem_Autostart
        '
        Me.ToolStripMenuItem_Autostart.Name = "ToolStripMenuItem_Autostart"
        Me.ToolStripMenuItem_Autostart.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_Autostart.Text = "Autostart with Windows"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripMenuItem_HDDMonitor
        '
        Me.ToolStripMenuItem_HDDMonitor.Name = "ToolStripMenuItem_HDDMonitor"
        Me.ToolStripMenuItem_HDDMonitor.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_HDDMonitor.Text = "Disk drives to monitor"
        '
        'ToolStripMenuItem_HDDRefresh
        '
        Me.ToolStripMenuItem_HDDRefresh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_UpdReallyFast, Me.ToolStripMenuItem_UpdFastest, Me.ToolStripMenuItem_UpdFast, Me.ToolStripMenuItem_UpdNormal, Me.ToolStripMenuItem_UpdSlow, Me.ToolStripMenuItem_UpdSlowest, Me.ToolStripMenuItem_UpdReallySlow})
        Me.ToolStripMenuItem_HDDRefresh.Name = "ToolStripMenuItem_HDDRefresh"
        Me.ToolStripMenuItem_HDDRefresh.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_HDDRefresh.Text = "HDD's refresh rate"
        '
        'ToolStripMenuItem_UpdReallyFast
        '
        Me.ToolStripMenuItem_UpdReallyFast.Name = "ToolStripMenuItem_UpdReallyFast"
        Me.ToolStripMenuItem_UpdReallyFast.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdReallyFast.Text = "really fast (10ms)"
        '
        'ToolStripMenuItem_UpdFastest
        '
        Me.ToolStripMenuItem_UpdFastest.Name = "ToolStripMenuItem_UpdFastest"
        Me.ToolStripMenuItem_UpdFastest.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdFastest.Text = "fastest (25ms)"
        '
        'ToolStripMenuItem_UpdFast
        '
        Me.ToolStripMenuItem_UpdFast.Name = "ToolStripMenuItem_UpdFast"
        Me.ToolStripMenuItem_UpdFast.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdFast.Text = "fast (50ms)"
        '
        'ToolStripMenuItem_UpdNormal
        '
        Me.ToolStripMenuItem_UpdNormal.Name = "ToolStripMenuItem_UpdNormal"
        Me.ToolStripMenuItem_UpdNormal.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdNormal.Text = "normal (100ms)"
        '
        'ToolStripMenuItem_UpdSlow
        '
        Me.ToolStripMenuItem_UpdSlow.Name = "ToolStripMenuItem_UpdSlow"
        Me.ToolStripMenuItem_UpdSlow.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdSlow.Text = "slow (250ms)"
        '
        'ToolStripMenuItem_UpdSlowest
        '
        Me.ToolStripMenuItem_UpdSlowest.Name = "ToolStripMenuItem_UpdSlowest"
        Me.ToolStripMenuItem_UpdSlowest.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdSlowest.Text = "slowest (500ms)"
        '
        'ToolStripMenuItem_UpdReallySlow
        '
        Me.ToolStripMenuItem_UpdReallySlow.Name = "ToolStripMenuItem_UpdReallySlow"
        Me.ToolStripMenuItem_UpdReallySlow.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem_UpdReallySlow.Text = "really slow (750ms)"
        '
        'ToolStripMenuItem_DiskSpace
        '
        Me.ToolStripMenuItem_DiskSpace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_FDS_Disabled, Me.ToolStripMenuItem_FDS_100, Me.ToolStripMenuItem_FDS_250, Me.ToolStripMenuItem_FDS_500, Me.ToolStripMenuItem_FDS_1000, Me.ToolStripMenuItem_FDS_5000, Me.ToolStripMenuItem_FDS_10000, Me.ToolStripSeparator3, Me.TSM_FDS_RepeatWarning})
        Me.ToolStripMenuItem_DiskSpace.Name = "ToolStripMenuItem_DiskSpace"
        Me.ToolStripMenuItem_DiskSpace.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_DiskSpace.Text = "Disk space check"
        '
        'ToolStripMenuItem_FDS_Disabled
        '
        Me.ToolStripMenuItem_FDS_Disabled.Name = "ToolStripMenuItem_FDS_Disabled"
        Me.ToolStripMenuItem_FDS_Disabled.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_Disabled.Tag = "N"
        Me.ToolStripMenuItem_FDS_Disabled.Text = "Disabled"
        '
        'ToolStripMenuItem_FDS_100
        '
        Me.ToolStripMenuItem_FDS_100.Name = "ToolStripMenuItem_FDS_100"
        Me.ToolStripMenuItem_FDS_100.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_100.Tag = "100"
        Me.ToolStripMenuItem_FDS_100.Text = "Warning if disk space < 100 MB"
        '
        'ToolStripMenuItem_FDS_250
        '
        Me.ToolStripMenuItem_FDS_250.Name = "ToolStripMenuItem_FDS_250"
        Me.ToolStripMenuItem_FDS_250.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_250.Tag = "250"
        Me.ToolStripMenuItem_FDS_250.Text = "Warning if disk space < 250 MB"
        '
        'ToolStripMenuItem_FDS_500
        '
        Me.ToolStripMenuItem_FDS_500.Name = "ToolStripMenuItem_FDS_500"
        Me.ToolStripMenuItem_FDS_500.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_500.Tag = "500"
        Me.ToolStripMenuItem_FDS_500.Text = "Warning if disk space < 500 MB"
        '
        'ToolStripMenuItem_FDS_1000
        '
        Me.ToolStripMenuItem_FDS_1000.Name = "ToolStripMenuItem_FDS_1000"
        Me.ToolStripMenuItem_FDS_1000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_1000.Tag = "1000"
        Me.ToolStripMenuItem_FDS_1000.Text = "Warning if disk space < 1 GB"
        '
        'ToolStripMenuItem_FDS_5000
        '
        Me.ToolStripMenuItem_FDS_5000.Name = "ToolStripMenuItem_FDS_5000"
        Me.ToolStripMenuItem_FDS_5000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_5000.Tag = "5000"
        Me.ToolStripMenuItem_FDS_5000.Text = "Warning if disk space < 5 GB"
        '
        'ToolStripMenuItem_FDS_10000
        '
        Me.ToolStripMenuItem_FDS_10000.Name = "ToolStripMenuItem_FDS_10000"
        Me.ToolStripMenuItem_FDS_10000.Size = New System.Drawing.Size(270, 22)
        Me.ToolStripMenuItem_FDS_10000.Tag = "10000"
        Me.ToolStripMenuItem_FDS_10000.Text = "Warning if disk space < 10 GB"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(267, 6)
        '
        'TSM_FDS_RepeatWarning
        '
        Me.TSM_FDS_RepeatWarning.Name = "TSM_FDS_RepeatWarning"
        Me.TSM_FDS_RepeatWarning.Size = New System.Drawing.Size(270, 22)
        Me.TSM_FDS_RepeatWarning.Text = "Show warning message continuously"
        '
        'ToolStripMenuItem_WindowStyle
        '
        Me.ToolStripMenuItem_WindowStyle.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_AlwaysOnTop, Me.ToolStripSeparator5, Me.ToolStripMenuItem_DrivesHorizontal, Me.ToolStripMenuItem_DrivesVertical, Me.ToolStripSeparator7, Me.ToolStripMenuItem_TransparencyNormal, Me.ToolStripMenuItem_Transparency25, Me.ToolStripMenuItem_Transparency50, Me.ToolStripMenuItem_Transparency75})
        Me.ToolStripMenuItem_WindowStyle.Name = "ToolStripMenuItem_WindowStyle"
        Me.ToolStripMenuItem_WindowStyle.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_WindowStyle.Text = "Window style"
        '
        'ToolStripMenuItem_AlwaysOnTop
        '
        Me.ToolStripMenuItem_AlwaysOnTop.Name = "ToolStripMenuItem_AlwaysOnTop"
        Me.ToolStripMenuItem_AlwaysOnTop.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_AlwaysOnTop.Text = "Always on top"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem_TransparencyNormal
        '
        Me.ToolStripMenuItem_TransparencyNormal.Name = "ToolStripMenuItem_TransparencyNormal"
        Me.ToolStripMenuItem_TransparencyNormal.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_TransparencyNormal.Tag = "100"
        Me.ToolStripMenuItem_TransparencyNormal.Text = "Normal window"
        '
        'ToolStripMenuItem_Transparency25
        '
        Me.ToolStripMenuItem_Transparency25.Name = "ToolStripMenuItem_Transparency25"
        Me.ToolStripMenuItem_Transparency25.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency25.Tag = "75"
        Me.ToolStripMenuItem_Transparency25.Text = "Transparent window (25%)"
        '
        'ToolStripMenuItem_Transparency50
        '
        Me.ToolStripMenuItem_Transparency50.Name = "ToolStripMenuItem_Transparency50"
        Me.ToolStripMenuItem_Transparency50.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency50.Tag = "50"
        Me.ToolStripMenuItem_Transparency50.Text = "Transparent window (50%)"
        '
        'ToolStripMenuItem_Transparency75
        '
        Me.ToolStripMenuItem_Transparency75.Name = "ToolStripMenuItem_Transparency75"
        Me.ToolStripMenuItem_Transparency75.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_Transparency75.Tag = "25"
        Me.ToolStripMenuItem_Transparency75.Text = "Transparent window (75%)"
        '
        'ToolStripMenuItem_BlinkScrollLock
        '
        Me.ToolStripMenuItem_BlinkScrollLock.Name = "ToolStripMenuItem_BlinkScrollLock"
        Me.ToolStripMenuItem_BlinkScrollLock.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_BlinkScrollLock.Text = "Blink scroll lock key"
        Me.ToolStripMenuItem_BlinkScrollLock.Visible = False
        '
        'ToolStripMenuItem_Rescan
        '
        Me.ToolStripMenuItem_Rescan.Name = "ToolStripMenuItem_Rescan"
        Me.ToolStripMenuItem_Rescan.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_Rescan.Text = "Rescan drives"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripMenuItem_CKUPD
        '
        Me.ToolStripMenuItem_CKUPD.Name = "ToolStripMenuItem_CKUPD"
        Me.ToolStripMenuItem_CKUPD.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_CKUPD.Text = "Check for updates"
        '
        'ToolStripMenuItem_DebugTrack
        '
        Me.ToolStripMenuItem_DebugTrack.Name = "ToolStripMenuItem_DebugTrack"
        Me.ToolStripMenuItem_DebugTrack.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_DebugTrack.Text = "Debug Track"
        Me.ToolStripMenuItem_DebugTrack.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripMenuItem_Donate
        '
        Me.ToolStripMenuItem_Donate.Name = "ToolStripMenuItem_Donate"
        Me.ToolStripMenuItem_Donate.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_Donate.Text = "Donate && register!"
        '
        'ToolStripMenuItem_About
        '
        Me.ToolStripMenuItem_About.Name = "ToolStripMenuItem_About"
        Me.ToolStripMenuItem_About.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_About.Text = "About"
        '
        'ToolStripMenuItem_Exit
        '
        Me.ToolStripMenuItem_Exit.Name = "ToolStripMenuItem_Exit"
        Me.ToolStripMenuItem_Exit.Size = New System.Drawing.Size(272, 22)
        Me.ToolStripMenuItem_Exit.Text = "Exit"
        '
        'HDDLED_Idle
        '
        Me.HDDLED_Idle.Icon = CType(resources.GetObject("HDDLED_Idle.Icon"), System.Drawing.Icon)
        Me.HDDLED_Idle.Text = "NotifyIcon1"
        '
        'HDDLED_R
        '
        Me.HDDLED_R.Icon = CType(resources.GetObject("HDDLED_R.Icon"), System.Drawing.Icon)
        Me.HDDLED_R.Text = "NotifyIcon1"
        '
        'HDDLED_W
        '
        Me.HDDLED_W.Icon = CType(resources.GetObject("HDDLED_W.Icon"), System.Drawing.Icon)
        Me.HDDLED_W.Text = "NotifyIcon1"
        '
        'HDDLED_RW
        '
        Me.HDDLED_RW.Icon = CType(resources.GetObject("HDDLED_RW.Icon"), System.Drawing.Icon)
        Me.HDDLED_RW.Text = "NotifyIcon1"
        '
        'PCHDD_Read
        '
        Me.PCHDD_Read.CategoryName = "LogicalDisk"
        Me.PCHDD_Read.CounterName = "Disk Read Bytes/sec"
        Me.PCHDD_Read.InstanceName = "_Total"
        '
        'PCHDD_Write
        '
        Me.PCHDD_Write.CategoryName = "LogicalDisk"
        Me.PCHDD_Write.CounterName = "Disk Write Bytes/sec"
        Me.PCHDD_Write.InstanceName = "_Total"
        '
        'Timer_LED
        '
        Me.Timer_LED.Interval = 25
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 25
        '
        'Timer_Rescan
        '
        Me.Timer_Rescan.Interval = 10000
        '
        'PB_PayPal
        '
        Me.PB_PayPal.BackColor = System.Drawing.Color.White
        Me.PB_PayPal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_PayPal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB_PayPal.Image = CType(resources.GetObject("PB_PayPal.Image"), System.Drawing.Image)
        Me.PB_PayPal.Location = New System.Drawing.Point(150, 0)
        Me.PB_PayPal.Name = "PB_PayPal"
        Me.PB_PayPal.Size = New System.Drawing.Size(57, 18)
        Me.PB_PayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PB_PayPal.TabIndex = 107
        Me.PB_PayPal.TabStop = False
        Me.PB_PayPal.Tag = "PAYPAL"
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Timer_SystrayRecreate
        '
        Me.Timer_SystrayRecreate.Interval = 30000
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem_DrivesHorizontal
        '
        Me.ToolStripMenuItem_DrivesHorizontal.Name = "ToolStripMenuItem_DrivesHorizontal"
        Me.ToolStripMenuItem_DrivesHorizontal.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_DrivesHorizontal.Text = "Horizontal drives"
        '
        'ToolStripMenuItem_DrivesVertical
        '
        Me.ToolStripMenuItem_DrivesVertical.Name = "ToolStripMenuItem_DrivesVertical"
        Me.ToolStripMenuItem_DrivesVertical.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem_DrivesVertical.Text = "Vertical drives"
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(234, 18)
        Me.Controls.Add(Me.PB_PayPal)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(234, 18)
        Me.Name = "Form_Main"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Free HDD LED"
        Me.TopMost = True
        Me.ContextMenuStrip_HDD.ResumeLayout(False)
        CType(Me.PCHDD_Read, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PCHDD_Write, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_PayPal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HDDLED As System.Windows.Forms.NotifyIcon
    Friend WithEvents HDDLED_Idle As System.Windows.Forms.NotifyIcon
    Friend WithEvents HDDLED_R As System.Windows.Forms.NotifyIcon
    Friend WithEvents HDDLED_W As System.Windows.Forms.NotifyIcon
    Friend WithEvents HDDLED_RW As System.Windows.Forms.NotifyIcon
    Friend WithEvents PCHDD_Read As System.Diagnostics.PerformanceCounter
    Friend WithEvents PCHDD_Write As System.Diagnostics.PerformanceCounter
    Friend WithEvents Timer_LED As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip_HDD As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_CKUPD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Donate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents TSM_Lock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Hide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Rescan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Autostart As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_HideSysTray As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Rescan As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem_HDDRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdFastest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdSlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdSlowest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_WindowStyle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TransparencyNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency25 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency50 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Transparency75 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DiskSpace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_Disabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_250 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_500 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_1000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_5000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_FDS_10000 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PB_PayPal As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem_UpdReallyFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_UpdReallySlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_HDDMonitor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_BlinkScrollLock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents TSM_Restore_Window_Pos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_FDS_RepeatWarning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem_AlwaysOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_SystrayRecreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_SystrayRecreate As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem_DebugTrack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Big_LED As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_DrivesHorizontal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_DrivesVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator

End Class
