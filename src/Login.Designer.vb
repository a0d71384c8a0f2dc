<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.yourInformation = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.yourState = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.yourOrganization = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.yourEmail = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.yourName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.loginBtn = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.yourInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'yourInformation
        '
        Me.yourInformation.Controls.Add(Me.Button2)
        Me.yourInformation.Controls.Add(Me.yourState)
        Me.yourInformation.Controls.Add(Me.Label4)
        Me.yourInformation.Controls.Add(Me.yourOrganization)
        Me.yourInformation.Controls.Add(Me.Label3)
        Me.yourInformation.Controls.Add(Me.yourEmail)
        Me.yourInformation.Controls.Add(Me.Label2)
        Me.yourInformation.Controls.Add(Me.yourName)
        Me.yourInformation.Controls.Add(Me.Label1)
        Me.yourInformation.Location = New System.Drawing.Point(12, 173)
        Me.yourInformation.Name = "yourInformation"
        Me.yourInformation.Size = New System.Drawing.Size(344, 210)
        Me.yourInformation.TabIndex = 11
        Me.yourInformation.TabStop = False
        Me.yourInformation.Text = "User Information"
        Me.yourInformation.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(134, 172)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Continue"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'yourState
        '
        Me.yourState.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.yourState.Location = New System.Drawing.Point(144, 134)
        Me.yourState.MaxLength = 2
        Me.yourState.Name = "yourState"
        Me.yourState.Size = New System.Drawing.Size(53, 20)
        Me.yourState.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 134)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Your State Abbrevation:"
        '
        'yourOrganization
        '
        Me.yourOrganization.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.yourOrganization.Location = New System.Drawing.Point(107, 100)
        Me.yourOrganization.MaxLength = 50
        Me.yourOrganization.Name = "yourOrganization"
        Me.yourOrganization.Size = New System.Drawing.Size(208, 20)
        Me.yourOrganization.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Your Organization:"
        '
        'yourEmail
        '
        Me.yourEmail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.yourEmail.Location = New System.Drawing.Point(86, 63)
        Me.yourEmail.MaxLength = 50
        Me.yourEmail.Name = "yourEmail"
        Me.yourEmail.Size = New System.Drawing.Size(229, 20)
        Me.yourEmail.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Your email:"
        '
        'yourName
        '
        Me.yourName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.yourName.Location = New System.Drawing.Point(86, 29)
        Me.yourName.MaxLength = 50
        Me.yourName.Name = "yourName"
        Me.yourName.Size = New System.Drawing.Size(229, 20)
        Me.yourName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Your Name:"
        '
        'loginBtn
        '
        Me.loginBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loginBtn.Location = New System.Drawing.Point(128, 35)
        Me.loginBtn.Name = "loginBtn"
        Me.loginBtn.Size = New System.Drawing.Size(131, 54)
        Me.loginBtn.TabIndex = 12
        Me.loginBtn.Text = "Login"
        Me.loginBtn.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(128, 132)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(131, 30)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Quit"
        '
        'Login
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 172)
        Me.Controls.Add(Me.loginBtn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.yourInformation)
        Me.MaximumSize = New System.Drawing.Size(402, 431)
        Me.Name = "Login"
        Me.Text = "ICS Toolbox Login"
        Me.yourInformation.ResumeLayout(False)
        Me.yourInformation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents yourInformation As System.Windows.Forms.GroupBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents yourState As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents yourOrganization As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents yourEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents yourName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents loginBtn As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
