Imports Microsoft.Win32

Public Class Tests_Window
    Inherits ProgramTest

    ''' <summary>
    ''' The bounds are checked rather than Visible, because hiding to the tray is seen here as the
    ''' form leaving every screen.
    ''' </summary>
    Private Shared Function OnScreen(ByVal my_Form As Form) As Boolean
        Return Screen.AllScreens.Any(Function(s) s.Bounds.IntersectsWith(my_Form.Bounds))
    End Function

    <Fact>
    Public Sub RefreshRate_ChecksOneItem_SetsTheTimer_AndIsRestored()
        Dim my_Form = StartProgram()

        ' The slow item means 250 ms; the timer interval, the saved refreshLED value and the
        ' single checked refresh item must agree, also after a restart.
        my_Form.ToolStripMenuItem_UpdSlow.PerformClick()

        Assert.Equal(250, my_Form.Timer_LED.Interval)
        Assert.Equal("250", Setting("refreshLED"))
        Assert.Single(my_Form.ToolStripMenuItem_HDDRefresh.DropDownItems.Cast(Of ToolStripMenuItem).Where(Function(i) i.Checked))
        my_Form = RestartProgram()
        Assert.True(my_Form.ToolStripMenuItem_UpdSlow.Checked)
        Assert.Equal(250, my_Form.Timer_LED.Interval)
    End Sub

    <Fact>
    Public Sub RefreshRate_AnUnknownSavedValue_Gives50ms()
        ' 33 matches none of the menu's rates, so startup falls back to 50 ms, checks the fast
        ' item and overwrites the saved value.
        Config_Save("refreshLED", "33", "", False, False)

        Dim my_Form = StartProgram()

        Assert.Equal(50, my_Form.Timer_LED.Interval)
        Assert.True(my_Form.ToolStripMenuItem_UpdFast.Checked)
        Assert.Equal("50", Setting("refreshLED"))
    End Sub

    <Fact>
    Public Sub WindowPosition_DragFollowsTheMouse_OnOneScreen_SavedOnRelease_LockAndRestore()
        Dim my_Form = StartProgram()
        Dim my_Default = my_Form.Location
        ' The press lands 5,5 pixels inside the form, so with the cursor moved to 300,300 the
        ' position timer keeps that offset and places the form at 295,295.
        Cursor.Position = my_Form.Location + New Size(5, 5)
        Mouse(my_Form, "OnMouseDown")
        Cursor.Position = New Point(300, 300)
        Tick(my_Form.Timer_POS)
        Assert.Equal(New Point(295, 295), my_Form.Location)

        ' Dragging to the screen's right edge keeps the form inside the primary working area, with
        ' its right side at the area's width and its top at 0.
        Cursor.Position = New Point(Screen.PrimaryScreen.Bounds.Right - 1, 0)
        Tick(my_Form.Timer_POS)
        Assert.Equal(New Point(Screen.PrimaryScreen.WorkingArea.Width - my_Form.Width, 0), my_Form.Location)

        ' Releasing stops the position timer and saves the clamped place; after locking, a press
        ' no longer starts the timer.
        Mouse(my_Form, "OnMouseUp")
        Assert.False(my_Form.Timer_POS.Enabled)
        Assert.Equal(my_Form.Left.ToString, Setting("positionX"))
        Assert.Equal("0", Setting("positionY"))

        my_Form.TSM_Lock.PerformClick()
        Mouse(my_Form, "OnMouseDown")
        Assert.False(my_Form.Timer_POS.Enabled)

        ' Restoring the position also clears the lock, saving N, and returns the form to its
        ' default place.
        my_Form.TSM_Restore_Window_Pos.PerformClick()
        Assert.False(my_Form.TSM_Lock.Checked)
        Assert.Equal("N", Setting("lockPosition"))
        Assert.Equal(my_Default, my_Form.Location)
    End Sub

    <Fact>
    Public Sub WindowStyle_IsAppliedAtOnce_Saved_AndRestored()
        Dim my_Form = StartProgram()

        my_Form.ToolStripMenuItem_AlwaysOnTop.PerformClick()
        Assert.False(my_Form.TopMost)
        my_Form.ToolStripMenuItem_DrivesVertical.PerformClick()
        ' In vertical layout the first drive's LED sits at 1,17; the big LED option moves it to
        ' 1,34 and enlarges it to 32 by 32.
        Assert.Equal(New Point(1, 17), my_Form.Controls("PictureBox_HDD_0").Location)
        my_Form.TSM_Big_LED.PerformClick()
        Assert.Equal(New Rectangle(1, 34, 32, 32), my_Form.Controls("PictureBox_HDD_0").Bounds)
        my_Form.ToolStripMenuItem_Transparency50.PerformClick()
        Assert.Equal(0.5, my_Form.Opacity, 2)

        ' A restart must rebuild the same style from the saved settings: each item checked as
        ' left, the same LED bounds and 50% opacity.
        my_Form = RestartProgram()
        Assert.False(my_Form.TopMost)
        Assert.False(my_Form.ToolStripMenuItem_AlwaysOnTop.Checked)
        Assert.True(my_Form.ToolStripMenuItem_DrivesVertical.Checked)
        Assert.True(my_Form.TSM_Big_LED.Checked)
        Assert.Equal(New Rectangle(1, 34, 32, 32), my_Form.Controls("PictureBox_HDD_0").Bounds)
        Assert.True(my_Form.ToolStripMenuItem_Transparency50.Checked)
        Assert.Equal(0.5, my_Form.Opacity, 2)
    End Sub

    <Fact>
    Public Sub Tray_MinimizeAndIconClick_HideAndShowTheStrip_AndHidingTheIconBringsItBack()
        Dim my_Form = StartProgram()

        my_Form.ToolStripMenuItem_Hide.PerformClick()
        Assert.False(OnScreen(my_Form))
        Assert.Equal("Y", Setting("minimizedTray"))

        ' A real click reaches the icon as MouseUp, which raises Click with no mouse data, then MouseClick.
        Dim my_Click = Sub(my_Button As MouseButtons) GetType(NotifyIcon).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(my_Form.HDDLED, {New MouseEventArgs(my_Button, 1, 0, 0, 0)})
        ' A left click brings the strip back and saves N, a right click leaves it shown, and
        ' another left click hides it again.
        my_Click(MouseButtons.Left)
        Assert.True(OnScreen(my_Form))
        Assert.Equal("N", Setting("minimizedTray"))
        my_Click(MouseButtons.Right)
        Assert.True(OnScreen(my_Form))
        my_Click(MouseButtons.Left)
        Assert.False(OnScreen(my_Form))

        ' Hiding the tray icon puts the strip back on screen and saves Y for hideTray.
        my_Form.ToolStripMenuItem_HideSysTray.PerformClick()
        Assert.False(my_Form.HDDLED.Visible)
        Assert.True(OnScreen(my_Form))
        Assert.Equal("Y", Setting("hideTray"))
    End Sub

    <Fact>
    Public Sub Tray_AMinimizedStart_StaysOffTheScreen()
        Config_Save("minimizedTray", "Y", "", False, False)

        Dim my_Form = StartProgram()

        Assert.False(OnScreen(my_Form))
        Assert.True(my_Form.HDDLED.Visible)
    End Sub

    <Fact>
    Public Sub Tray_TheIconIsRecreatedTwice_WhenOn()
        Dim my_Form = StartProgram()
        Assert.True(my_Form.Timer_SystrayRecreate.Enabled)

        ' The recreate timer fires twice before it stops and leaves the icon visible; once the
        ' option is turned off, a restart leaves the timer disabled.
        Tick(my_Form.Timer_SystrayRecreate)
        Assert.True(my_Form.Timer_SystrayRecreate.Enabled)
        Tick(my_Form.Timer_SystrayRecreate)
        Assert.False(my_Form.Timer_SystrayRecreate.Enabled)
        Assert.True(my_Form.HDDLED.Visible)

        my_Form.ToolStripMenuItem_SystrayRecreate.PerformClick()
        my_Form = RestartProgram()
        Assert.False(my_Form.Timer_SystrayRecreate.Enabled)
    End Sub

    <Fact>
    Public Sub Autostart_AddsAndRemovesTheRunValue_AndTheItemMirrorsIt()
        Dim my_Form = StartProgram()
        ' Reads the current user's Run entry named PRG_Name, which is Nothing when the value is
        ' absent.
        Dim my_Run = Function() Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue(PRG_Name)

        my_Form.ToolStripMenuItem_Autostart.PerformClick()
        ' The saved command is the program assembly's path in double quotes; a second click
        ' deletes the value and unchecks the item.
        Assert.Equal("""" & GetType(Form_Main).Assembly.Location & """", my_Run())
        my_Form = RestartProgram()
        Assert.True(my_Form.ToolStripMenuItem_Autostart.Checked)

        my_Form.ToolStripMenuItem_Autostart.PerformClick()
        Assert.Null(my_Run())
        Assert.False(my_Form.ToolStripMenuItem_Autostart.Checked)
    End Sub

End Class
