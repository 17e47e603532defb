<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Register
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
        Me.emailtxt = New System.Windows.Forms.Label
        Me.emailID = New System.Windows.Forms.TextBox
        Me.regSave = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'emailtxt
        '
        Me.emailtxt.AutoSize = True
        Me.emailtxt.Location = New System.Drawing.Point(12, 9)
        Me.emailtxt.Name = "emailtxt"
        Me.emailtxt.Size = New System.Drawing.Size(260, 13)
        Me.emailtxt.TabIndex = 0
        Me.emailtxt.Text = "Your e-mail address, for support mail (free):"
        '
        'emailID
        '
        Me.emailID.Location = New System.Drawing.Point(12, 28)
        Me.emailID.Name = "emailID"
        Me.emailID.Size = New System.Drawing.Size(260, 20)
        Me.emailID.TabIndex = 1
        '
        'regSave
        '
        Me.regSave.Location = New System.Drawing.Point(97, 56)
        Me.regSave.Name = "regSave"
        Me.regSave.Size = New System.Drawing.Size(90, 25)
        Me.regSave.TabIndex = 2
        Me.regSave.Text = "Register"
        Me.regSave.UseVisualStyleBackColor = True
        '
        'Register
        '
        Me.AcceptButton = Me.regSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 93)
        Me.Controls.Add(Me.regSave)
        Me.Controls.Add(Me.emailID)
        Me.Controls.Add(Me.emailtxt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Register"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APoD - Register"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents emailtxt As System.Windows.Forms.Label
    Friend WithEvents emailID As System.Windows.Forms.TextBox
    Friend WithEvents regSave As System.Windows.Forms.Button
End Class
