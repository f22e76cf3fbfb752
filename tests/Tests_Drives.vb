''' <summary>
''' Exercises Form_Main's drive strip on a machine whose only drive is "/", with /z added by
''' MountSmallDrive where a test needs a second one. Tests start the program through ProgramTest,
''' act by menu clicks, forced timer ticks and raised mouse events, and check the Label_HDD_ labels,
''' the tray icon and the saved settings; disk activity comes from raising the LogicalDisk counters
''' the program reads.
''' </summary>
Public Class Tests_Drives
    Inherits ProgramTest

    ''' <summary>
    ''' Each monitored drive has one label, named from Label_HDD_ onward, whose Tag holds the
    ''' drive's name, such as "/" or "/Z".
    ''' </summary>
    Private Shared Function Labels(ByVal my_Form As Form_Main) As List(Of Control)
        Return my_Form.Controls.Cast(Of Control).Where(Function(c) c.Name.StartsWith("Label_HDD_")).ToList
    End Function

    <Fact>
    Public Sub LedActivity_ShowsReadWriteAndBoth_OnTheDriveAndTheTray()
        Dim my_Form = StartProgram()
        Dim my_Led As PictureBox = my_Form.Controls("PictureBox_HDD_0")
        Dim my_Read As New PerformanceCounter("LogicalDisk", "Disk Read Bytes/sec", my_Led.Tag, False)
        Dim my_Write As New PerformanceCounter("LogicalDisk", "Disk Write Bytes/sec", my_Led.Tag, False)
        ' Each step adds bytes to the counters of the LED's drive, waits so the rate counters see
        ' time pass, forces one LED tick and reads pixel (8, 8) of the LED.
        Dim my_Step = Function(my_R As Integer, my_W As Integer) As Integer
                          my_Read.RawValue += my_R
                          my_Write.RawValue += my_W
                          Threading.Thread.Sleep(20)
                          Tick(my_Form.Timer_LED)
                          Return CType(my_Led.Image, Bitmap).GetPixel(8, 8).ToArgb
                      End Function
        my_Step(0, 0)

        ' Reading alone gives green, writing alone red, both yellow and neither grey, and the tray
        ' icon switches to the matching HDDLED_ icon each time.
        Assert.Equal(Color.FromArgb(0, 192, 0).ToArgb, my_Step(1000, 0))
        Assert.Same(my_Form.HDDLED_R.Icon, my_Form.HDDLED.Icon)
        Assert.Equal(Color.FromArgb(224, 0, 0).ToArgb, my_Step(0, 1000))
        Assert.Same(my_Form.HDDLED_W.Icon, my_Form.HDDLED.Icon)
        Assert.Equal(Color.FromArgb(240, 208, 0).ToArgb, my_Step(1000, 1000))
        Assert.Same(my_Form.HDDLED_RW.Icon, my_Form.HDDLED.Icon)
        Assert.Equal(Color.FromArgb(64, 64, 64).ToArgb, my_Step(0, 0))
        Assert.Same(my_Form.HDDLED_Idle.Icon, my_Form.HDDLED.Icon)
    End Sub

    <Fact>
    Public Sub DrivesToMonitor_CheckingADrive_SavesTheExclusionList_AndRebuilds()
        ' "|/|" excludes "/", so the strip starts empty; checking the item removes "/" and leaves
        ' "|".
        Config_Save("HDDtoNotMonitor", "|/|", "", False, False)
        Dim my_Form = StartProgram()
        Dim my_Item As ToolStripMenuItem = my_Form.ToolStripMenuItem_HDDMonitor.DropDownItems(0)
        Assert.False(my_Item.Checked)
        Assert.Empty(Labels(my_Form))

        my_Item.PerformClick()

        Assert.Equal("|", Setting("HDDtoNotMonitor"))
        Assert.True(CType(my_Form.ToolStripMenuItem_HDDMonitor.DropDownItems(0), ToolStripMenuItem).Checked)
        Assert.Single(Labels(my_Form))
    End Sub

    <Fact>
    Public Sub DrivesToMonitor_TheLastDriveCannotBeUnchecked()
        Dim my_Form = StartProgram()

        Dim my_Texts = Answering(Sub() my_Form.ToolStripMenuItem_HDDMonitor.DropDownItems(0).PerformClick())

        Assert.StartsWith("Cannot disable all drives!", my_Texts.Single)
        Assert.True(CType(my_Form.ToolStripMenuItem_HDDMonitor.DropDownItems(0), ToolStripMenuItem).Checked)
        Assert.Equal("|", Setting("HDDtoNotMonitor"))
    End Sub

    <Fact>
    Public Sub Rescan_RebuildsTheStrip_AndTheTimerRebuildsOnlyWhenTheDrivesChange()
        Dim my_Form = StartProgram()
        Dim my_Label = Labels(my_Form).Single

        ' With the drives unchanged, a rescan tick keeps the same label object, while the menu's
        ' Rescan disposes it and builds a new one.
        Tick(my_Form.Timer_Rescan)
        Assert.Same(my_Label, Labels(my_Form).Single)

        my_Form.ToolStripMenuItem_Rescan.PerformClick()
        Assert.True(my_Label.IsDisposed)
        Assert.Single(Labels(my_Form))

        MountSmallDrive()
        Tick(my_Form.Timer_Rescan)
        Assert.Equal(2, Labels(my_Form).Count)
        Assert.True(my_Form.Timer_Rescan.Enabled)
    End Sub

    <Fact>
    Public Sub LowDiskSpace_MarksTheDrive_AndWarnsOncePerNewSet_OrAtEveryCheckWithRepeat()
        MountSmallDrive()
        Dim my_Form = StartProgram()

        ' Under FDS_100 the small /z drive is marked in bold red while "/" stays white, and the
        ' tray balloon names "/Z".
        my_Form.ToolStripMenuItem_FDS_100.PerformClick()
        Tick(my_Form.Timer_Rescan)

        Dim my_Small = Labels(my_Form).Single(Function(l) l.Tag = "/Z")
        Assert.Equal(Color.Red, my_Small.ForeColor)
        Assert.True(my_Small.Font.Bold)
        Assert.Equal(Color.White, Labels(my_Form).Single(Function(l) l.Tag = "/").ForeColor)
        Assert.StartsWith("/Z only ", my_Form.HDDLED.BalloonTipText)

        ' Emptying the balloon text shows whether the next tick warns again: not for the same set
        ' of drives, but at every tick once RepeatWarning is checked.
        my_Form.HDDLED.BalloonTipText = ""
        Tick(my_Form.Timer_Rescan)
        Assert.Equal("", my_Form.HDDLED.BalloonTipText)

        my_Form.TSM_FDS_RepeatWarning.PerformClick()
        Tick(my_Form.Timer_Rescan)
        Assert.StartsWith("/Z only ", my_Form.HDDLED.BalloonTipText)

        my_Form = RestartProgram()
        Assert.True(my_Form.ToolStripMenuItem_FDS_100.Checked)
        Assert.True(my_Form.TSM_FDS_RepeatWarning.Checked)
    End Sub

    <Fact>
    Public Sub DriveTooltip_ShowsLabelFormatSizeAndFreeSpace()
        Dim my_Form = StartProgram()
        Dim my_Label = Labels(my_Form).Single
        ' Free space is checked only by its surrounding text, as it may change between the tooltip
        ' and this read.
        Dim my_Drive As New IO.DriveInfo(my_Label.Tag)

        Mouse(my_Label, "OnMouseMove")

        Dim my_Tip = CType(Field(my_Form, "HDD_ToolTip"), ToolTip).GetToolTip(my_Label)
        Assert.StartsWith("[" & my_Drive.VolumeLabel & "] [" & my_Drive.DriveFormat & "] [Size: " & convert_ToGB(my_Drive.TotalSize, 0) & " GB - Free: ", my_Tip)
        Assert.EndsWith(" GB]", my_Tip)
    End Sub

End Class
