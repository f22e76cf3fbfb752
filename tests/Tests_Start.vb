''' <summary>
''' Checks what one program start builds: for each ready fixed or removable drive, a label, an LED
''' picture box, a divider and a monitor menu entry. It also checks the tray icon title, the default
''' position, the running LED timer, and that the exit item ends the program.
''' </summary>
Public Class Tests_Start
    Inherits ProgramTest

    <Fact>
    Public Sub Start_BuildsOneLabelLedAndDividerPerDrive_AndTitlesTheTrayIcon()
        StartWeb(Version)
        ' The count uses the same drive filter the form is expected to apply, so the two agree on
        ' any machine.
        Dim my_Drives = IO.DriveInfo.GetDrives.Where(Function(d) (d.DriveType = IO.DriveType.Fixed Or d.DriveType = IO.DriveType.Removable) AndAlso d.IsReady).Count

        Dim my_Form = StartProgram()

        Assert.Equal(my_Drives, my_Form.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("Label_HDD_")))
        Assert.Equal(my_Drives, my_Form.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("PictureBox_HDD_")))
        Assert.Equal(my_Drives, my_Form.Controls.Cast(Of Control).Count(Function(c) c.Name.StartsWith("Label_Line_")))
        Assert.Equal(my_Drives, my_Form.ToolStripMenuItem_HDDMonitor.DropDownItems.Count)
        Assert.Equal(PRG_Title, my_Form.HDDLED.Text)
        ' The default place is 100 pixels left of the working area's right edge and 2 pixels from
        ' the top.
        Assert.Equal(New Point(Screen.PrimaryScreen.WorkingArea.Width - my_Form.Width - 100, 2), my_Form.Location)
        ' The web stand-in publishes this very file, so the file check passes.
        Assert.False(PRG_Exit)
        Assert.True(my_Form.Timer_LED.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_EndsTheProgram()
        Dim my_Form = StartProgram()

        my_Form.ToolStripMenuItem_Exit.PerformClick()

        Assert.True(PRG_Exit)
        Assert.True(my_Form.IsDisposed)
    End Sub

End Class
