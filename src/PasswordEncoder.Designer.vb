<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PasswordEncoder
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
        Me.txtPasswordDec = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPasswordEnc = New System.Windows.Forms.TextBox()
        Me.btnEncrypt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtPasswordDec
        '
        Me.txtPasswordDec.Location = New System.Drawing.Point(126, 45)
        Me.txtPasswordDec.Name = "txtPasswordDec"
        Me.txtPasswordDec.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPasswordDec.Size = New System.Drawing.Size(201, 20)
        Me.txtPasswordDec.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(67, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Password"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Encrypted Password"
        '
        'txtPasswordEnc
        '
        Me.txtPasswordEnc.Location = New System.Drawing.Point(126, 76)
        Me.txtPasswordEnc.Name = "txtPasswordEnc"
        Me.txtPasswordEnc.Size = New System.Drawing.Size(201, 20)
        Me.txtPasswordEnc.TabIndex = 3
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(156, 116)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(119, 23)
        Me.btnEncrypt.TabIndex = 4
        Me.btnEncrypt.Text = "Encrypt"
        Me.btnEncrypt.UseVisualStyleBackColor = True
        '
        'PasswordEncoder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 170)
        Me.Controls.Add(Me.btnEncrypt)
        Me.Controls.Add(Me.txtPasswordEnc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPasswordDec)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PasswordEncoder"
        Me.Text = "PasswordEncoder"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtPasswordDec As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPasswordEnc As TextBox
    Friend WithEvents btnEncrypt As Button
End Class
