''' <summary>
''' Drives the About and donate dialogs by their buttons from a started main form, and checks what
''' they show, save and change. StartProgram supplies the main form. Answering runs an action and
''' returns the texts of the message boxes it raised. Setting reads back a saved value.
''' </summary>
Public Class Tests_Forms
    Inherits ProgramTest

    <Fact>
    Public Sub About_ShowsTheTitleAndVersion()
        Dim my_Form = StartProgram()

        my_Form.ToolStripMenuItem_About.PerformClick()

        Dim my_About = Application.OpenForms.OfType(Of Form_About).Single
        Assert.Equal(PRG_Title, my_About.Label_Title.Text)
        Assert.Contains(Version, my_About.Label_Title.Text)
        my_About.Button_OK.PerformClick()
        Assert.True(my_About.IsDisposed)
    End Sub

    <Fact>
    Public Sub DonateForm_ARegisteredDonor_RemovesTheReminder_AnEmptyEmailSavesNothing()
        StartWeb(Version)
        ' Backdating firstStart to one day past PRG_Donate_Days ends the grace period, so the
        ' PayPal box is shown and its click opens the donate form.
        Config_Save("firstStart", Today.AddDays(-PRG_Donate_Days - 1).ToString("yyyy-MM-dd"), "", False, False)
        Dim my_Form = StartProgram()
        Dim my_Width = my_Form.Width
        Mouse(my_Form.PB_PayPal, "OnClick")
        Dim my_Donate = Application.OpenForms.OfType(Of Form_Donate).Single

        Assert.Single(Answering(Sub() my_Donate.Button_Register.PerformClick()))
        Assert.Equal("", Setting("donateEmail"))

        ' The first press with no address gave one message and saved nothing; the server is told
        ' this address first, so the second press is answered with thanks.
        WebGet("register", "email=donor@example.com")
        my_Donate.TextBox_Email.Text = "donor@example.com"
        Dim my_Texts = Answering(Sub() my_Donate.Button_Register.PerformClick())

        Assert.StartsWith("Thank you", my_Texts.Single)
        Assert.Equal("Y", PRG_Donate_Last_State)
        Assert.Equal("donor@example.com", Setting("donateEmail"))
        Assert.False(my_Form.PB_PayPal.Visible)
        ' Registering hides the PayPal box, and the form shrinks by exactly that box's width.
        Assert.Equal(my_Width - my_Form.PB_PayPal.Width, my_Form.Width)
    End Sub

End Class
