Imports Free_HDD_Led.Module_HDDLED

''' <summary>
''' Shows the program's title, which is empty until Init_PRG_Data has filled in PRG_Title at
''' start-up.
''' </summary>
Public Class Form_About

    '' Show the program's title and version
    Private Sub Form_About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label_Title.Text = PRG_Title
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.Close()
    End Sub

End Class
