<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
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
        Me.Label_Request = New System.Windows.Forms.Label()
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.Label_Email = New System.Windows.Forms.Label()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.Button_Register = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Request
        '
        Me.Label_Request.Location = New System.Drawing.Point(12, 9)
        Me.Label_Request.Name = "Label_Request"
        Me.Label_Request.Size = New System.Drawing.Size(300, 45)
        Me.Label_Request.TabIndex = 0
        Me.Label_Request.Text = "This program is free. If you like it, please make a donation, then register your e-mail and the donation icon will disappear."
        '
        'Button_Donate
        '
        Me.Button_Donate.Location = New System.Drawing.Point(122, 57)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(80, 23)
        Me.Button_Donate.TabIndex = 1
        Me.Button_Donate.Text = "Donate"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'Label_Email
        '
        Me.Label_Email.AutoSize = True
        Me.Label_Email.Location = New System.Drawing.Point(12, 95)
        Me.Label_Email.Name = "Label_Email"
        Me.Label_Email.Size = New System.Drawing.Size(39, 13)
        Me.Label_Email.TabIndex = 2
        Me.Label_Email.Text = "E-mail:"
        '
        'TextBox_Email
        '
        Me.TextBox_Email.Location = New System.Drawing.Point(57, 92)
        Me.TextBox_Email.Name = "TextBox_Email"
        Me.TextBox_Email.Size = New System.Drawing.Size(170, 20)
        Me.TextBox_Email.TabIndex = 3
        '
        'Button_Register
        '
        Me.Button_Register.Location = New System.Drawing.Point(233, 90)
        Me.Button_Register.Name = "Button_Register"
        Me.Button_Register.Size = New System.Drawing.Size(80, 23)
        Me.Button_Register.TabIndex = 4
        Me.Button_Register.Text = "Register"
        Me.Button_Register.UseVisualStyleBackColor = True
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(324, 125)
        Me.Controls.Add(Me.Button_Register)
        Me.Controls.Add(Me.TextBox_Email)
        Me.Controls.Add(Me.Label_Email)
        Me.Controls.Add(Me.Button_Donate)
        Me.Controls.Add(Me.Label_Request)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Donate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donate & register!"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Request As System.Windows.Forms.Label
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
    Friend WithEvents Label_Email As System.Windows.Forms.Label
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
    Friend WithEvents Button_Register As System.Windows.Forms.Button

End Class
