Imports Free_HDD_Led.Module_MyFunctions
Imports Free_HDD_Led.Module_Internet
Imports Free_HDD_Led.Module_HDDLED

Public Class Form_Donate

    '' Open the donation page
    Private Sub Button_Donate_Click(sender As Object, e As EventArgs) Handles Button_Donate.Click
        Try
            ' The page address is the WebServer appSetting followed by "donate"; if no browser can
            ' be started, the error is dropped and the click does nothing.
            Process.Start(WEB_Server() & "donate")
        Catch ex As Exception
        End Try
    End Sub

    '' Register the donor's e-mail and ask the server about it
    Private Sub Button_Register_Click(sender As Object, e As EventArgs) Handles Button_Register.Click
        If TextBox_Email.Text.Trim = "" Then
            my_MsgBox("Please enter the e-mail you donated with.", MessageBoxIcon.Exclamation, False)
            Exit Sub
        End If

        ' Saved first because Donate_Check reads the address back from the donateEmail setting
        ' rather than from the text box.
        Config_Save("donateEmail", TextBox_Email.Text.Trim, "", False, False)
        Call Donate_Check(PRG_Donate_Days)

        Select Case PRG_Donate_Last_State
            Case "Y"
                my_MsgBox("Thank you for your donation!", MessageBoxIcon.Information, False)
                Form_Main.Donate_Set()
            Case "N"
                my_MsgBox("No donation was found for this e-mail.", MessageBoxIcon.Exclamation, False)
            ' Donate_Check leaves "E" here when the server gave no answer or anything other than Y
            ' or N.
            Case Else
                my_MsgBox("The server is not reachable. Please try again later.", MessageBoxIcon.Error, False)
        End Select
    End Sub

End Class
