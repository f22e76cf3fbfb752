Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography

''' <summary>
''' The program's web site (updates, file check, donations) and its usage stats. Both addresses
''' come from the appSettings WebServer and AnalyticsServer.
''' </summary>
Public Module Module_Internet

    ''' <summary>
    ''' A server that has not answered within this time counts as no answer.
    ''' </summary>
    Const WEB_TIMEOUT As Integer = 5000

    Public Function WEB_Server() As String
        Return ConfigurationManager.AppSettings("WebServer")
    End Function

    ''' <summary>
    ''' Sends a request, with my_PostData as a form when given, and returns the answer, or
    ''' Nothing when the server gave none or an error.
    ''' </summary>
    Private Function WEB_Request(ByVal my_Url As String, Optional ByVal my_PostData As String = Nothing) As String
        Try
            Dim my_Request As HttpWebRequest = WebRequest.Create(my_Url)
            my_Request.Timeout = WEB_TIMEOUT
            my_Request.ReadWriteTimeout = WEB_TIMEOUT
            If my_PostData IsNot Nothing Then
                my_Request.Method = "POST"
                my_Request.ContentType = "application/x-www-form-urlencoded"
                Using my_Writer As New StreamWriter(my_Request.GetRequestStream())
                    my_Writer.Write(my_PostData)
                End Using
            End If
            Using my_Response As WebResponse = my_Request.GetResponse()
                Using my_Reader As New StreamReader(my_Response.GetResponseStream())
                    Return my_Reader.ReadToEnd.Trim
                End Using
            End Using
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Asks for the latest version and offers a newer one for download; accepting ends the
    ''' program 10 seconds later. Unless my_Silent, the other outcomes are told in a balloon on
    ''' my_TrayIcon, or in a message when there is none. True when the server answered.
    ''' </summary>
    Public Function WEB_CheckUpdate(ByVal my_Silent As Boolean, ByVal my_TrayIcon As NotifyIcon) As Boolean
        Dim my_Answer As String = WEB_Request(WEB_Server() & "version")
        Dim my_Latest As Version = Nothing
        Dim my_Text As String

        If my_Answer Is Nothing OrElse Not Version.TryParse(my_Answer, my_Latest) Then
            my_Text = "The update server is not reachable. Please try again later."
        ElseIf my_Latest > PRG_Version Then
            If my_MsgBox("A new version of " & PRG_Name & " is available: v" & my_Latest.ToString & vbNewLine & vbNewLine & "Download it now? The program will close.", MessageBoxIcon.Question, True) = DialogResult.Yes Then
                Try
                    Process.Start(WEB_Server() & "download")
                Catch ex As Exception
                End Try
                Form_Main.Timer_Close.Enabled = True
            End If
            Return True
        Else
            my_Text = "You have the latest version: " & PRG_Title
        End If

        If Not my_Silent Then
            If my_TrayIcon Is Nothing Then
                my_MsgBox(my_Text, MessageBoxIcon.Information, False)
            Else
                my_TrayIcon.Visible = True
                my_TrayIcon.BalloonTipIcon = ToolTipIcon.Info
                my_TrayIcon.BalloonTipTitle = PRG_Name
                my_TrayIcon.BalloonTipText = my_Text
                my_TrayIcon.ShowBalloonTip(10000)
            End If
        End If

        Return my_Answer IsNot Nothing
    End Function

    ''' <summary>
    ''' Compares the MD5 the server publishes for this version with the program's own file; a
    ''' mismatch is told and reported, and ends the program.
    ''' </summary>
    Public Sub WEB_Verify_MD5_EXE()
        Dim my_ServerMD5 As String = WEB_Request(WEB_Server() & "md5?version=" & PRG_Version.ToString)
        If String.IsNullOrEmpty(my_ServerMD5) Then Exit Sub

        Dim my_FileMD5 As String
        Using my_MD5 As MD5 = MD5.Create(), my_File As FileStream = File.OpenRead(Reflection.Assembly.GetExecutingAssembly().Location)
            my_FileMD5 = BitConverter.ToString(my_MD5.ComputeHash(my_File)).Replace("-", "")
        End Using

        If String.Compare(my_FileMD5, my_ServerMD5, True) <> 0 Then
            my_MsgBox("The program file is damaged or was changed. Please download " & PRG_Name & " again.", MessageBoxIcon.Error, False)
            GA_Report_ERR("MD5 mismatch " & my_FileMD5)
            PRG_Exit = True
        End If
    End Sub

    ''' <summary>
    ''' Asks whether the donor's saved e-mail has donated and sets PRG_Donate_Last_State. An
    ''' unregistered copy older than my_Days days gets the donation reminder (PRG_Donate).
    ''' </summary>
    Public Sub Donate_Check(ByVal my_Days As Integer)
        Dim my_Email As String = Config_Read("donateEmail", "", False)
        Dim my_FirstStart As String = Config_Read("firstStart", "", False)
        If my_FirstStart = "" Then
            my_FirstStart = Now.ToString("yyyy-MM-dd")
            Config_Save("firstStart", my_FirstStart, "", False, False)
        End If

        Dim my_Answer As String = WEB_Request(WEB_Server() & "donate_check?email=" & Uri.EscapeDataString(my_Email))
        If my_Answer = "Y" Or my_Answer = "N" Then
            PRG_Donate_Last_State = my_Answer
        Else
            PRG_Donate_Last_State = "E"
        End If

        PRG_Donate = PRG_Donate_Last_State <> "Y" AndAlso (Now - Date.Parse(my_FirstStart)).TotalDays > my_Days

        ' The reminder goes right after the last drive, and the strip, sized to its drives by
        ' initDrives, grows by it; once only, as the stats phase asks again while it shows.
        If PRG_Donate AndAlso Not Form_Main.PB_PayPal.Visible Then
            With Form_Main
                If DAT_VerticalDrives Then
                    .PB_PayPal.Location = New Point(0, .MaximumSize.Height)
                    .MaximumSize = New Size(Math.Max(.MaximumSize.Width, .PB_PayPal.Width), .MaximumSize.Height + .PB_PayPal.Height)
                Else
                    .PB_PayPal.Location = New Point(.MaximumSize.Width, 0)
                    .MaximumSize = New Size(.MaximumSize.Width + .PB_PayPal.Width, Math.Max(.MaximumSize.Height, .PB_PayPal.Height))
                End If
                .Size = .MaximumSize
                .PB_PayPal.Visible = True
                .PB_PayPal.BringToFront()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Sends one usage hit: program, version and the anonymous client id.
    ''' </summary>
    Public Sub GA_Track_APP()
        GA_Send("t=event")
    End Sub

    ''' <summary>
    ''' Sends one error hit with its message.
    ''' </summary>
    Public Sub GA_Report_ERR(ByVal my_Message As String)
        GA_Send("t=exception&exd=" & Uri.EscapeDataString(my_Message))
    End Sub

    Private Sub GA_Send(ByVal my_Hit As String)
        Try
            Dim my_ClientID As String = Config_Read("clientID", "", False)
            If my_ClientID = "" Then
                my_ClientID = Guid.NewGuid.ToString
                Config_Save("clientID", my_ClientID, "", False, False)
            End If

            WEB_Request(ConfigurationManager.AppSettings("AnalyticsServer"), "an=" & Uri.EscapeDataString(PRG_Name) & "&av=" & PRG_Version.ToString & "&cid=" & my_ClientID & "&" & my_Hit)
        Catch ex As Exception
        End Try
    End Sub

End Module
