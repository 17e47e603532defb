<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.a_name = New System.Windows.Forms.Label
        Me.a_version = New System.Windows.Forms.Label
        Me.a_ok = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'a_name
        '
        Me.a_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_name.Location = New System.Drawing.Point(12, 9)
        Me.a_name.Name = "a_name"
        Me.a_name.Size = New System.Drawing.Size(260, 40)
        Me.a_name.TabIndex = 0
        Me.a_name.Text = "APoD - Astronomy Picture of the Day"
        Me.a_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_version
        '
        Me.a_version.Location = New System.Drawing.Point(12, 52)
        Me.a_version.Name = "a_version"
        Me.a_version.Size = New System.Drawing.Size(260, 20)
        Me.a_version.TabIndex = 1
        Me.a_version.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'a_ok
        '
        Me.a_ok.Location = New System.Drawing.Point(105, 80)
        Me.a_ok.Name = "a_ok"
        Me.a_ok.Size = New System.Drawing.Size(75, 25)
        Me.a_ok.TabIndex = 2
        Me.a_ok.Text = "OK"
        Me.a_ok.UseVisualStyleBackColor = True
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 117)
        Me.Controls.Add(Me.a_ok)
        Me.Controls.Add(Me.a_version)
        Me.Controls.Add(Me.a_name)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APoD - About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents a_name As System.Windows.Forms.Label
    Friend WithEvents a_version As System.Windows.Forms.Label
    Friend WithEvents a_ok As System.Windows.Forms.Button
End Class
