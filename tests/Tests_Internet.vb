''' <summary>
''' Exercises the program's network behaviour against a web server started for each test by
''' StartWeb. It covers the timed and menu update checks, the check of the program file at startup,
''' the donation reminder and usage hits. Timers are fired directly with Tick instead of being
''' waited on, and message boxes are answered through Answering, so each step runs in a fixed order.
''' Results are read from globals such as PRG_Exit and PRG_Donate_Last_State, from tray balloon
''' text, or from the hits the server recorded.
''' </summary>
Public Class Tests_Internet
    Inherits ProgramTest

    <Fact>
    Public Sub UpdateCheck_ANewerVersion_IsOffered_AndAcceptingClosesTheProgramLater()
        ' The server reports a version far above the running one, so the timed check must offer an
        ' update.
        StartWeb("99.0.0.0")
        Dim my_Form = StartProgram()
        Assert.True(my_Form.Timer_Update.Enabled)

        ' Answering Yes does not end the program at once; it arms Timer_Close, and only that
        ' timer's tick sets PRG_Exit.
        Dim my_Texts = Answering(Sub() Tick(my_Form.Timer_Update), DialogResult.Yes)

        Assert.Contains("v99.0.0.0", my_Texts.Single)
        Assert.True(my_Form.Timer_Close.Enabled)
        Assert.True(GLB_Timer_CK_onlyStats)
        Tick(my_Form.Timer_Close)
        Assert.True(PRG_Exit)
    End Sub

    <Fact>
    Public Sub UpdateCheck_TheMenuReportsEveryOutcome_TheTimerStaysSilent()
        StartWeb(Version)
        Dim my_Form = StartProgram()

        ' With an equal version on the server, the timed check raises no message, while the menu
        ' item reports its result as tray balloon text.
        Assert.Empty(Answering(Sub() Tick(my_Form.Timer_Update)))
        Assert.True(GLB_Timer_CK_onlyStats)

        my_Form.ToolStripMenuItem_CKUPD.PerformClick()
        Assert.StartsWith("You have the latest version", my_Form.HDDLED.BalloonTipText)

        StopWeb()
        my_Form.ToolStripMenuItem_HideSysTray.PerformClick()
        my_Form.ToolStripMenuItem_CKUPD.PerformClick()
        Assert.StartsWith("The update server is not reachable", my_Form.HDDLED.BalloonTipText)
        Assert.False(my_Form.HDDLED.Visible)
    End Sub

    <Fact>
    Public Sub ProgramFileCheck_AMismatch_IsReported_AndEndsTheProgram()
        ' The second argument points the server's published file at the test assembly, whose
        ' checksum differs from the program's, so startup reports damage, stops the LED timer,
        ' ends and sends an exception hit.
        StartWeb(Version, GetType(Tests_Internet).Assembly.Location)

        Dim my_Form As Form_Main = Nothing
        Dim my_Texts = Answering(Sub() my_Form = StartProgram())

        Assert.Contains(my_Texts, Function(t) t.Contains("damaged"))
        Assert.True(PRG_Exit)
        Assert.False(my_Form.Timer_LED.Enabled)
        Assert.Contains("t=exception&exd=MD5%20mismatch", WebGet("hits"))
    End Sub

    <Fact>
    Public Sub Donation_AnUnregisteredCopy_ShowsItsReminderInsideTheStripAfterTheGraceDays()
        StartWeb(Version)
        Config_Save("firstStart", Today.AddDays(-PRG_Donate_Days - 1).ToString("yyyy-MM-dd"), "", False, False)

        Dim my_Form = StartProgram()

        Assert.Equal("N", PRG_Donate_Last_State)
        Assert.True(my_Form.PB_PayPal.Visible)
        Assert.True(my_Form.ClientRectangle.Contains(my_Form.PB_PayPal.Bounds))
        Dim my_Size = my_Form.Size
        Donate_Check(PRG_Donate_Days)
        Assert.Equal(my_Size, my_Form.Size)

        my_Form.ToolStripMenuItem_DrivesVertical.PerformClick()
        my_Form = RestartProgram()
        Assert.True(my_Form.PB_PayPal.Visible)
        Assert.True(my_Form.ClientRectangle.Contains(my_Form.PB_PayPal.Bounds))
    End Sub

    <Fact>
    Public Sub Donation_NoAnswerIsE_NoReminderWithinTheGraceDays_AndTheStatsPhaseAsksAgain()
        Dim my_Form = StartProgram()
        ' Without a server at first start the state is E and firstStart becomes today; once the
        ' server is up, the stats phase asks again and gets N, yet the box stays hidden within the
        ' grace days.
        Assert.Equal("E", PRG_Donate_Last_State)
        Assert.Equal(Today.ToString("yyyy-MM-dd"), Setting("firstStart"))
        Assert.False(my_Form.PB_PayPal.Visible)

        StartWeb(Version)
        PRG_CheckUpdates(True)
        Tick(my_Form.Timer_Update)

        Assert.Equal("N", PRG_Donate_Last_State)
        Assert.False(my_Form.PB_PayPal.Visible)
    End Sub

    <Fact>
    Public Sub UsageStats_HitsReachTheStandIn_AndAFailingServerNeverStopsTheProgram()
        StartWeb(Version)
        Dim my_Form = StartProgram()

        PRG_CheckUpdates(True)
        Tick(my_Form.Timer_Update)
        my_Form.ToolStripMenuItem_DebugTrack.PerformClick()

        Dim my_Hit = "an=Free%20HDD%20LED&av=" & Version & "&cid=" & Setting("clientID") & "&t=event"
        ' The stats phase and the debug track item each send one identical event hit, so the
        ' server holds exactly two lines.
        Assert.Equal({my_Hit, my_Hit}, WebGet("hits").Split(vbLf))
        Assert.False(my_Form.Timer_Update.Enabled)

        StopWeb()
        PRG_CheckUpdates(True)
        Tick(my_Form.Timer_Update)
        ' With the server stopped, neither a stats phase nor an error report may end or close the
        ' program.
        GA_Report_ERR("test")
        Assert.False(PRG_Exit)
        Assert.False(my_Form.IsDisposed)
    End Sub

End Class
