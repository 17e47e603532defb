<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Me.components = New System.ComponentModel.Container
        Me.saveSettings = New System.Windows.Forms.Button
        Me.a_cancel = New System.Windows.Forms.Button
        Me.startup = New System.Windows.Forms.CheckBox
        Me.a_topmost = New System.Windows.Forms.CheckBox
        Me.toTray = New System.Windows.Forms.CheckBox
        Me.a_opacity = New System.Windows.Forms.NumericUpDown
        Me.a_opacitytxt = New System.Windows.Forms.Label
        Me.a_widthtxt = New System.Windows.Forms.Label
        Me.a_heighttxt = New System.Windows.Forms.Label
        Me.a_width = New System.Windows.Forms.NumericUpDown
        Me.a_height = New System.Windows.Forms.NumericUpDown
        Me.autoWallMode = New System.Windows.Forms.CheckBox
        Me.a_Timertxt = New System.Windows.Forms.Label
        Me.a_minutes = New System.Windows.Forms.NumericUpDown
        Me.a_minutestxt = New System.Windows.Forms.Label
        Me.timeSet = New System.Windows.Forms.Panel
        Me.chooseMode = New System.Windows.Forms.Panel
        Me.amazeMe = New System.Windows.Forms.RadioButton
        Me.eachDay = New System.Windows.Forms.RadioButton
        Me.setWallpaperMode = New System.Windows.Forms.DomainUpDown
        Me.viewDonate = New System.Windows.Forms.CheckBox
        Me.nextWallUpdate = New System.Windows.Forms.Label
        Me.settingsTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.setLang = New System.Windows.Forms.ComboBox
        Me.regButton = New System.Windows.Forms.Button
        CType(Me.a_opacity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_height, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.a_minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.timeSet.SuspendLayout()
        Me.chooseMode.SuspendLayout()
        Me.SuspendLayout()
        '
        'saveSettings
        '
        Me.saveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveSettings.Location = New System.Drawing.Point(186, 204)
        Me.saveSettings.Name = "saveSettings"
        Me.saveSettings.Size = New System.Drawing.Size(102, 36)
        Me.saveSettings.TabIndex = 17
        Me.saveSettings.Text = "Save Settings and Restart APoD"
        Me.saveSettings.UseVisualStyleBackColor = True
        '
        'a_cancel
        '
        Me.a_cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_cancel.Location = New System.Drawing.Point(294, 204)
        Me.a_cancel.Name = "a_cancel"
        Me.a_cancel.Size = New System.Drawing.Size(62, 36)
        Me.a_cancel.TabIndex = 18
        Me.a_cancel.Text = "Cancel"
        Me.a_cancel.UseVisualStyleBackColor = True
        '
        'startup
        '
        Me.startup.AutoSize = True
        Me.startup.Location = New System.Drawing.Point(12, 9)
        Me.startup.Name = "startup"
        Me.startup.Size = New System.Drawing.Size(117, 17)
        Me.startup.TabIndex = 0
        Me.startup.Text = "Start with Windows"
        Me.startup.UseVisualStyleBackColor = True
        '
        'a_topmost
        '
        Me.a_topmost.AutoSize = True
        Me.a_topmost.Location = New System.Drawing.Point(12, 33)
        Me.a_topmost.Name = "a_topmost"
        Me.a_topmost.Size = New System.Drawing.Size(168, 17)
        Me.a_topmost.TabIndex = 1
        Me.a_topmost.Text = "TopMost (Above all Windows)"
        Me.a_topmost.UseVisualStyleBackColor = True
        '
        'toTray
        '
        Me.toTray.AutoSize = True
        Me.toTray.Location = New System.Drawing.Point(12, 57)
        Me.toTray.Name = "toTray"
        Me.toTray.Size = New System.Drawing.Size(143, 17)
        Me.toTray.TabIndex = 2
        Me.toTray.Text = "Minimize To System Tray"
        Me.toTray.UseVisualStyleBackColor = True
        '
        'a_opacity
        '
        Me.a_opacity.DecimalPlaces = 2
        Me.a_opacity.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.a_opacity.Location = New System.Drawing.Point(83, 80)
        Me.a_opacity.Maximum = New Decimal(New Integer() {100, 0, 0, 131072})
        Me.a_opacity.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.a_opacity.Name = "a_opacity"
        Me.a_opacity.Size = New System.Drawing.Size(46, 20)
        Me.a_opacity.TabIndex = 4
        Me.a_opacity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.a_opacity.Value = New Decimal(New Integer() {9, 0, 0, 65536})
        '
        'a_opacitytxt
        '
        Me.a_opacitytxt.AutoSize = True
        Me.a_opacitytxt.Location = New System.Drawing.Point(12, 82)
        Me.a_opacitytxt.Name = "a_opacitytxt"
        Me.a_opacitytxt.Size = New System.Drawing.Size(62, 13)
        Me.a_opacitytxt.TabIndex = 3
        Me.a_opacitytxt.Text = "Set Opacity"
        '
        'a_widthtxt
        '
        Me.a_widthtxt.AutoSize = True
        Me.a_widthtxt.Location = New System.Drawing.Point(12, 108)
        Me.a_widthtxt.Name = "a_widthtxt"
        Me.a_widthtxt.Size = New System.Drawing.Size(66, 13)
        Me.a_widthtxt.TabIndex = 5
        Me.a_widthtxt.Text = "APoD Width"
        '
        'a_heighttxt
        '
        Me.a_heighttxt.AutoSize = True
        Me.a_heighttxt.Location = New System.Drawing.Point(12, 134)
        Me.a_heighttxt.Name = "a_heighttxt"
        Me.a_heighttxt.Size = New System.Drawing.Size(69, 13)
        Me.a_heighttxt.TabIndex = 7
        Me.a_heighttxt.Text = "APoD Height"
        '
        'a_width
        '
        Me.a_width.Location = New System.Drawing.Point(83, 106)
        Me.a_width.Maximum = New Decimal(New Integer() {800, 0, 0, 0})
        Me.a_width.Minimum = New Decimal(New Integer() {635, 0, 0, 0})
        Me.a_width.Name = "a_width"
        Me.a_width.Size = New System.Drawing.Size(46, 20)
        Me.a_width.TabIndex = 6
        Me.a_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.a_width.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'a_height
        '
        Me.a_height.Location = New System.Drawing.Point(83, 132)
        Me.a_height.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.a_height.Minimum = New Decimal(New Integer() {245, 0, 0, 0})
        Me.a_height.Name = "a_height"
        Me.a_height.Size = New System.Drawing.Size(46, 20)
        Me.a_height.TabIndex = 8
        Me.a_height.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.a_height.Value = New Decimal(New Integer() {600, 0, 0, 0})
        '
        'autoWallMode
        '
        Me.autoWallMode.AutoSize = True
        Me.autoWallMode.Location = New System.Drawing.Point(186, 7)
        Me.autoWallMode.Name = "autoWallMode"
        Me.autoWallMode.Size = New System.Drawing.Size(167, 17)
        Me.autoWallMode.TabIndex = 10
        Me.autoWallMode.Text = "Automatic Wallpaper Changer"
        Me.autoWallMode.UseVisualStyleBackColor = True
        '
        'a_Timertxt
        '
        Me.a_Timertxt.AutoSize = True
        Me.a_Timertxt.Location = New System.Drawing.Point(3, 1)
        Me.a_Timertxt.Name = "a_Timertxt"
        Me.a_Timertxt.Size = New System.Drawing.Size(148, 13)
        Me.a_Timertxt.TabIndex = 0
        Me.a_Timertxt.Text = "Change Wallpaper after every"
        '
        'a_minutes
        '
        Me.a_minutes.Location = New System.Drawing.Point(6, 19)
        Me.a_minutes.Maximum = New Decimal(New Integer() {1440, 0, 0, 0})
        Me.a_minutes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.a_minutes.Name = "a_minutes"
        Me.a_minutes.Size = New System.Drawing.Size(46, 20)
        Me.a_minutes.TabIndex = 1
        Me.a_minutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.a_minutes.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'a_minutestxt
        '
        Me.a_minutestxt.AutoSize = True
        Me.a_minutestxt.Location = New System.Drawing.Point(58, 21)
        Me.a_minutestxt.Name = "a_minutestxt"
        Me.a_minutestxt.Size = New System.Drawing.Size(49, 13)
        Me.a_minutestxt.TabIndex = 2
        Me.a_minutestxt.Text = "minute(s)"
        '
        'timeSet
        '
        Me.timeSet.BackColor = System.Drawing.Color.Transparent
        Me.timeSet.Controls.Add(Me.a_Timertxt)
        Me.timeSet.Controls.Add(Me.a_minutestxt)
        Me.timeSet.Controls.Add(Me.a_minutes)
        Me.timeSet.Location = New System.Drawing.Point(186, 79)
        Me.timeSet.Name = "timeSet"
        Me.timeSet.Size = New System.Drawing.Size(170, 40)
        Me.timeSet.TabIndex = 12
        '
        'chooseMode
        '
        Me.chooseMode.BackColor = System.Drawing.Color.Transparent
        Me.chooseMode.Controls.Add(Me.amazeMe)
        Me.chooseMode.Controls.Add(Me.eachDay)
        Me.chooseMode.Location = New System.Drawing.Point(186, 21)
        Me.chooseMode.Name = "chooseMode"
        Me.chooseMode.Size = New System.Drawing.Size(170, 53)
        Me.chooseMode.TabIndex = 11
        '
        'amazeMe
        '
        Me.amazeMe.AutoSize = True
        Me.amazeMe.Location = New System.Drawing.Point(6, 32)
        Me.amazeMe.Name = "amazeMe"
        Me.amazeMe.Size = New System.Drawing.Size(133, 17)
        Me.amazeMe.TabIndex = 1
        Me.amazeMe.TabStop = True
        Me.amazeMe.Text = "Use Amaze Me feature"
        Me.amazeMe.UseVisualStyleBackColor = True
        '
        'eachDay
        '
        Me.eachDay.Location = New System.Drawing.Point(6, 4)
        Me.eachDay.Name = "eachDay"
        Me.eachDay.Size = New System.Drawing.Size(111, 31)
        Me.eachDay.TabIndex = 0
        Me.eachDay.TabStop = True
        Me.eachDay.Text = "Each Day with Differerent Image"
        Me.eachDay.UseVisualStyleBackColor = True
        '
        'setWallpaperMode
        '
        Me.setWallpaperMode.Items.Add("Stretch")
        Me.setWallpaperMode.Items.Add("Center")
        Me.setWallpaperMode.Items.Add("Tile")
        Me.setWallpaperMode.Location = New System.Drawing.Point(186, 125)
        Me.setWallpaperMode.Name = "setWallpaperMode"
        Me.setWallpaperMode.ReadOnly = True
        Me.setWallpaperMode.Size = New System.Drawing.Size(170, 20)
        Me.setWallpaperMode.TabIndex = 13
        Me.setWallpaperMode.Text = "Select Wallpaper Mode"
        '
        'viewDonate
        '
        Me.viewDonate.AutoSize = True
        Me.viewDonate.Location = New System.Drawing.Point(186, 154)
        Me.viewDonate.Name = "viewDonate"
        Me.viewDonate.Size = New System.Drawing.Size(137, 17)
        Me.viewDonate.TabIndex = 14
        Me.viewDonate.Text = "View Donation Info Box"
        Me.viewDonate.UseVisualStyleBackColor = True
        '
        'nextWallUpdate
        '
        Me.nextWallUpdate.Location = New System.Drawing.Point(12, 155)
        Me.nextWallUpdate.Name = "nextWallUpdate"
        Me.nextWallUpdate.Size = New System.Drawing.Size(168, 43)
        Me.nextWallUpdate.TabIndex = 9
        Me.nextWallUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'setLang
        '
        Me.setLang.FormattingEnabled = True
        Me.setLang.Items.AddRange(New Object() {"en,English", "af,Afrikaans", "sq,Albanian", "ar,Arabic", "hy,Armenian", "az,Azerbaijani", "eu,Basque", "be,Belarusian", "bn,Bengali", "bg,Bulgarian", "ca,Catalan", "zh-CN,Chinese (Simplified)", "zh-TW,Chinese (Traditional)", "hr,Croatian", "cs,Czech", "da,Danish", "nl,Dutch", "eo,Esperanto", "et,Estonian", "tl,Filipino", "fi,Finnish", "fr,French", "gl,Galician", "ka,Georgian", "de,German", "el,Greek", "gu,Gujarati", "ht,Haitian Creole", "iw,Hebrew", "hi,Hindi", "hu,Hungarian", "is,Icelandic", "id,Indonesian", "ga,Irish", "it,Italian", "ja,Japanese", "kn,Kannada", "ko,Korean", "la,Latin", "lv,Latvian", "lt,Lithuanian", "mk,Macedonian", "ms,Malay", "mt,Maltese", "no,Norwegian", "fa,Persian", "pl,Polish", "pt,Portuguese", "ro,Romanian", "ru,Russian", "sr,Serbian", "sk,Slovak", "sl,Slovenian", "es,Spanish", "sw,Swahili", "sv,Swedish", "ta,Tamil", "te,Telugu", "th,Thai", "tr,Turkish", "uk,Ukrainian", "ur,Urdu", "vi,Vietnamese", "cy,Welsh", "yi,Yiddish"})
        Me.setLang.Location = New System.Drawing.Point(186, 177)
        Me.setLang.Name = "setLang"
        Me.setLang.Size = New System.Drawing.Size(167, 21)
        Me.setLang.TabIndex = 15
        Me.setLang.Text = "Select Language"
        '
        'regButton
        '
        Me.regButton.Location = New System.Drawing.Point(12, 204)
        Me.regButton.Name = "regButton"
        Me.regButton.Size = New System.Drawing.Size(168, 36)
        Me.regButton.TabIndex = 16
        Me.regButton.Text = "Click Here to Register, and get Support for Free"
        Me.regButton.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 252)
        Me.Controls.Add(Me.regButton)
        Me.Controls.Add(Me.setLang)
        Me.Controls.Add(Me.nextWallUpdate)
        Me.Controls.Add(Me.viewDonate)
        Me.Controls.Add(Me.setWallpaperMode)
        Me.Controls.Add(Me.chooseMode)
        Me.Controls.Add(Me.timeSet)
        Me.Controls.Add(Me.autoWallMode)
        Me.Controls.Add(Me.a_height)
        Me.Controls.Add(Me.a_width)
        Me.Controls.Add(Me.a_heighttxt)
        Me.Controls.Add(Me.a_widthtxt)
        Me.Controls.Add(Me.a_opacitytxt)
        Me.Controls.Add(Me.a_opacity)
        Me.Controls.Add(Me.toTray)
        Me.Controls.Add(Me.a_topmost)
        Me.Controls.Add(Me.startup)
        Me.Controls.Add(Me.a_cancel)
        Me.Controls.Add(Me.saveSettings)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Settings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APoD - Settings"
        CType(Me.a_opacity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_height, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.a_minutes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.timeSet.ResumeLayout(False)
        Me.timeSet.PerformLayout()
        Me.chooseMode.ResumeLayout(False)
        Me.chooseMode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents saveSettings As System.Windows.Forms.Button
    Friend WithEvents a_cancel As System.Windows.Forms.Button
    Friend WithEvents startup As System.Windows.Forms.CheckBox
    Friend WithEvents a_topmost As System.Windows.Forms.CheckBox
    Friend WithEvents toTray As System.Windows.Forms.CheckBox
    Friend WithEvents a_opacity As System.Windows.Forms.NumericUpDown
    Friend WithEvents a_opacitytxt As System.Windows.Forms.Label
    Friend WithEvents a_widthtxt As System.Windows.Forms.Label
    Friend WithEvents a_heighttxt As System.Windows.Forms.Label
    Friend WithEvents a_width As System.Windows.Forms.NumericUpDown
    Friend WithEvents a_height As System.Windows.Forms.NumericUpDown
    Friend WithEvents autoWallMode As System.Windows.Forms.CheckBox
    Friend WithEvents a_Timertxt As System.Windows.Forms.Label
    Friend WithEvents a_minutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents a_minutestxt As System.Windows.Forms.Label
    Friend WithEvents timeSet As System.Windows.Forms.Panel
    Friend WithEvents chooseMode As System.Windows.Forms.Panel
    Friend WithEvents amazeMe As System.Windows.Forms.RadioButton
    Friend WithEvents eachDay As System.Windows.Forms.RadioButton
    Friend WithEvents setWallpaperMode As System.Windows.Forms.DomainUpDown
    Friend WithEvents viewDonate As System.Windows.Forms.CheckBox
    Friend WithEvents nextWallUpdate As System.Windows.Forms.Label
    Friend WithEvents settingsTip As System.Windows.Forms.ToolTip
    Friend WithEvents setLang As System.Windows.Forms.ComboBox
    Friend WithEvents regButton As System.Windows.Forms.Button
End Class
