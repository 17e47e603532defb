<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class APoD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(APoD))
        Me.a_pb = New System.Windows.Forms.ProgressBar
        Me.a_Previous = New System.Windows.Forms.Label
        Me.a_next = New System.Windows.Forms.Label
        Me.wbrWebSite = New System.Windows.Forms.WebBrowser
        Me.tipFileName = New System.Windows.Forms.ToolTip(Me.components)
        Me.a_donate = New System.Windows.Forms.Panel
        Me.a_closeDonate = New System.Windows.Forms.Label
        Me.a_search = New System.Windows.Forms.Label
        Me.a_care2 = New System.Windows.Forms.Label
        Me.a_head = New System.Windows.Forms.Panel
        Me.a_about = New System.Windows.Forms.Label
        Me.a_move = New System.Windows.Forms.Label
        Me.a_settings = New System.Windows.Forms.Label
        Me.a_minimize = New System.Windows.Forms.Label
        Me.a_close = New System.Windows.Forms.Label
        Me.a_MainTitle = New System.Windows.Forms.PictureBox
        Me.a_wallpaper = New System.Windows.Forms.Label
        Me.wallpaperStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StretchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.a_amaze = New System.Windows.Forms.Label
        Me.a_fullscreen = New System.Windows.Forms.Label
        Me.a_save = New System.Windows.Forms.Label
        Me.a_goDate = New System.Windows.Forms.Button
        Me.a_dtPicker = New System.Windows.Forms.DateTimePicker
        Me.a_Title = New System.Windows.Forms.Label
        Me.sysTray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.sysTrayStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenAPoDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.wallTimer = New System.Windows.Forms.Timer(Me.components)
        Me.a_panel = New System.Windows.Forms.Panel
        Me.a_savepanel = New System.Windows.Forms.Panel
        Me.a_info = New System.Windows.Forms.WebBrowser
        Me.mainPic = New System.Windows.Forms.PictureBox
        Me.a_donate.SuspendLayout()
        Me.a_head.SuspendLayout()
        CType(Me.a_MainTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wallpaperStrip.SuspendLayout()
        Me.sysTrayStrip.SuspendLayout()
        Me.a_panel.SuspendLayout()
        Me.a_savepanel.SuspendLayout()
        CType(Me.mainPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'a_pb
        '
        Me.a_pb.Dock = System.Windows.Forms.DockStyle.Top
        Me.a_pb.Location = New System.Drawing.Point(0, 0)
        Me.a_pb.Name = "a_pb"
        Me.a_pb.Size = New System.Drawing.Size(800, 10)
        Me.a_pb.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.a_pb.TabIndex = 0
        Me.a_pb.TabStop = False
        Me.tipFileName.SetToolTip(Me.a_pb, "Please Wait.. Loading Image..")
        '
        'a_Previous
        '
        Me.a_Previous.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.a_Previous.BackColor = System.Drawing.Color.Black
        Me.a_Previous.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_Previous.ForeColor = System.Drawing.Color.White
        Me.a_Previous.Location = New System.Drawing.Point(0, 300)
        Me.a_Previous.Name = "a_Previous"
        Me.a_Previous.Size = New System.Drawing.Size(30, 30)
        Me.a_Previous.TabIndex = 3
        Me.a_Previous.Text = "<"
        Me.a_Previous.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_Previous, "Click to Load Previous Image or Press LEFT ARROW key")
        '
        'a_next
        '
        Me.a_next.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_next.BackColor = System.Drawing.Color.Black
        Me.a_next.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_next.ForeColor = System.Drawing.Color.White
        Me.a_next.Location = New System.Drawing.Point(770, 300)
        Me.a_next.Name = "a_next"
        Me.a_next.Size = New System.Drawing.Size(30, 30)
        Me.a_next.TabIndex = 4
        Me.a_next.Text = ">"
        Me.a_next.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_next, "Click to Load Next Image or Press RIGHT ARROW key")
        '
        'wbrWebSite
        '
        Me.wbrWebSite.AllowWebBrowserDrop = False
        Me.wbrWebSite.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.wbrWebSite.CausesValidation = False
        Me.wbrWebSite.IsWebBrowserContextMenuEnabled = False
        Me.wbrWebSite.Location = New System.Drawing.Point(0, 85)
        Me.wbrWebSite.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbrWebSite.Name = "wbrWebSite"
        Me.wbrWebSite.ScriptErrorsSuppressed = True
        Me.wbrWebSite.Size = New System.Drawing.Size(200, 200)
        Me.wbrWebSite.TabIndex = 2
        Me.wbrWebSite.Visible = False
        Me.wbrWebSite.WebBrowserShortcutsEnabled = False
        '
        'tipFileName
        '
        Me.tipFileName.AutoPopDelay = 3000
        Me.tipFileName.InitialDelay = 500
        Me.tipFileName.ReshowDelay = 100
        '
        'a_donate
        '
        Me.a_donate.BackgroundImage = My.Resources.Resources.donate
        Me.a_donate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a_donate.Controls.Add(Me.a_closeDonate)
        Me.a_donate.Controls.Add(Me.a_search)
        Me.a_donate.Controls.Add(Me.a_care2)
        Me.a_donate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.a_donate.Location = New System.Drawing.Point(0, 330)
        Me.a_donate.Name = "a_donate"
        Me.a_donate.Size = New System.Drawing.Size(800, 100)
        Me.a_donate.TabIndex = 5
        Me.tipFileName.SetToolTip(Me.a_donate, "Please Manually add these links to your homepage to support.." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.searchkind" & _
                "ly.org/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.care2.com/click-to-donate/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Just Clicks and Searches wil" & _
                "l donate... Nothing to pay... :-)")
        '
        'a_closeDonate
        '
        Me.a_closeDonate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_closeDonate.BackColor = System.Drawing.Color.Black
        Me.a_closeDonate.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_closeDonate.ForeColor = System.Drawing.Color.White
        Me.a_closeDonate.Location = New System.Drawing.Point(634, 47)
        Me.a_closeDonate.Name = "a_closeDonate"
        Me.a_closeDonate.Size = New System.Drawing.Size(163, 50)
        Me.a_closeDonate.TabIndex = 2
        Me.a_closeDonate.Text = "Click to Close this Donation Info Box"
        Me.a_closeDonate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_closeDonate, "Click to Close this Donation Info..")
        '
        'a_search
        '
        Me.a_search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_search.BackColor = System.Drawing.Color.Transparent
        Me.a_search.ForeColor = System.Drawing.Color.White
        Me.a_search.Location = New System.Drawing.Point(545, 0)
        Me.a_search.Name = "a_search"
        Me.a_search.Size = New System.Drawing.Size(250, 50)
        Me.a_search.TabIndex = 0
        Me.tipFileName.SetToolTip(Me.a_search, "Click to copy the following link.." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.searchkindly.org/")
        '
        'a_care2
        '
        Me.a_care2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_care2.BackColor = System.Drawing.Color.Transparent
        Me.a_care2.ForeColor = System.Drawing.Color.White
        Me.a_care2.Location = New System.Drawing.Point(415, 50)
        Me.a_care2.Name = "a_care2"
        Me.a_care2.Size = New System.Drawing.Size(385, 45)
        Me.a_care2.TabIndex = 1
        Me.tipFileName.SetToolTip(Me.a_care2, "Click to copy the following link.." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "http://www.care2.com/click-to-donate/")
        '
        'a_head
        '
        Me.a_head.BackgroundImage = My.Resources.Resources.gradient
        Me.a_head.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a_head.Controls.Add(Me.a_about)
        Me.a_head.Controls.Add(Me.a_move)
        Me.a_head.Controls.Add(Me.a_settings)
        Me.a_head.Controls.Add(Me.a_minimize)
        Me.a_head.Controls.Add(Me.a_close)
        Me.a_head.Controls.Add(Me.a_MainTitle)
        Me.a_head.Dock = System.Windows.Forms.DockStyle.Top
        Me.a_head.Location = New System.Drawing.Point(0, 10)
        Me.a_head.Name = "a_head"
        Me.a_head.Size = New System.Drawing.Size(800, 37)
        Me.a_head.TabIndex = 1
        Me.tipFileName.SetToolTip(Me.a_head, "Minimize")
        '
        'a_about
        '
        Me.a_about.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_about.BackColor = System.Drawing.Color.Transparent
        Me.a_about.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_about.ForeColor = System.Drawing.Color.White
        Me.a_about.Location = New System.Drawing.Point(632, 5)
        Me.a_about.Name = "a_about"
        Me.a_about.Size = New System.Drawing.Size(35, 25)
        Me.a_about.TabIndex = 0
        Me.a_about.Text = "?"
        Me.a_about.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_about, "About")
        '
        'a_move
        '
        Me.a_move.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_move.BackColor = System.Drawing.Color.Transparent
        Me.a_move.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_move.ForeColor = System.Drawing.Color.White
        Me.a_move.Location = New System.Drawing.Point(667, 3)
        Me.a_move.Name = "a_move"
        Me.a_move.Size = New System.Drawing.Size(35, 25)
        Me.a_move.TabIndex = 1
        Me.a_move.Text = ":::"
        Me.a_move.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_move, "Move")
        '
        'a_settings
        '
        Me.a_settings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_settings.BackColor = System.Drawing.Color.Transparent
        Me.a_settings.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_settings.ForeColor = System.Drawing.Color.White
        Me.a_settings.Location = New System.Drawing.Point(708, 5)
        Me.a_settings.Name = "a_settings"
        Me.a_settings.Size = New System.Drawing.Size(25, 25)
        Me.a_settings.TabIndex = 2
        Me.a_settings.Text = "S"
        Me.a_settings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_settings, "Settings")
        '
        'a_minimize
        '
        Me.a_minimize.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_minimize.BackColor = System.Drawing.Color.Transparent
        Me.a_minimize.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_minimize.ForeColor = System.Drawing.Color.White
        Me.a_minimize.Location = New System.Drawing.Point(739, -3)
        Me.a_minimize.Name = "a_minimize"
        Me.a_minimize.Size = New System.Drawing.Size(25, 25)
        Me.a_minimize.TabIndex = 3
        Me.a_minimize.Text = "_"
        Me.a_minimize.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'a_close
        '
        Me.a_close.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.a_close.BackColor = System.Drawing.Color.Transparent
        Me.a_close.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_close.ForeColor = System.Drawing.Color.White
        Me.a_close.Location = New System.Drawing.Point(770, 5)
        Me.a_close.Name = "a_close"
        Me.a_close.Size = New System.Drawing.Size(25, 25)
        Me.a_close.TabIndex = 4
        Me.a_close.Text = "X"
        Me.a_close.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_close, "Exit")
        '
        'a_MainTitle
        '
        Me.a_MainTitle.BackColor = System.Drawing.Color.Transparent
        Me.a_MainTitle.Image = My.Resources.Resources.Title
        Me.a_MainTitle.Location = New System.Drawing.Point(0, 0)
        Me.a_MainTitle.Name = "a_MainTitle"
        Me.a_MainTitle.Size = New System.Drawing.Size(404, 49)
        Me.a_MainTitle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.a_MainTitle.TabIndex = 0
        Me.a_MainTitle.TabStop = False
        Me.tipFileName.SetToolTip(Me.a_MainTitle, "Developed By: TorbeRen Zaltenia")
        '
        'a_wallpaper
        '
        Me.a_wallpaper.BackColor = System.Drawing.Color.Transparent
        Me.a_wallpaper.ContextMenuStrip = Me.wallpaperStrip
        Me.a_wallpaper.Dock = System.Windows.Forms.DockStyle.Right
        Me.a_wallpaper.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_wallpaper.ForeColor = System.Drawing.Color.White
        Me.a_wallpaper.Location = New System.Drawing.Point(28, 0)
        Me.a_wallpaper.Name = "a_wallpaper"
        Me.a_wallpaper.Size = New System.Drawing.Size(114, 20)
        Me.a_wallpaper.TabIndex = 0
        Me.a_wallpaper.Text = "Set Wallpaper"
        Me.a_wallpaper.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_wallpaper, "Right-Click, to set Image as Wallpaper," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and also choose the Desired Wallpape" & _
                "r Mode.")
        '
        'wallpaperStrip
        '
        Me.wallpaperStrip.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.wallpaperStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TileToolStripMenuItem, Me.CenterToolStripMenuItem, Me.StretchToolStripMenuItem, Me.FitToolStripMenuItem, Me.FillToolStripMenuItem})
        Me.wallpaperStrip.Name = "wallpaperStrip"
        Me.wallpaperStrip.ShowImageMargin = False
        Me.wallpaperStrip.Size = New System.Drawing.Size(128, 146)
        '
        'TileToolStripMenuItem
        '
        Me.TileToolStripMenuItem.AutoSize = False
        Me.TileToolStripMenuItem.AutoToolTip = True
        Me.TileToolStripMenuItem.Name = "TileToolStripMenuItem"
        Me.TileToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
        Me.TileToolStripMenuItem.Text = "Tile"
        Me.TileToolStripMenuItem.ToolTipText = "The image is tiled."
        '
        'CenterToolStripMenuItem
        '
        Me.CenterToolStripMenuItem.AutoSize = False
        Me.CenterToolStripMenuItem.AutoToolTip = True
        Me.CenterToolStripMenuItem.Name = "CenterToolStripMenuItem"
        Me.CenterToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
        Me.CenterToolStripMenuItem.Text = "Center"
        Me.CenterToolStripMenuItem.ToolTipText = "The image is centered."
        '
        'StretchToolStripMenuItem
        '
        Me.StretchToolStripMenuItem.AutoSize = False
        Me.StretchToolStripMenuItem.AutoToolTip = True
        Me.StretchToolStripMenuItem.Name = "StretchToolStripMenuItem"
        Me.StretchToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
        Me.StretchToolStripMenuItem.Text = "Stretch"
        Me.StretchToolStripMenuItem.ToolTipText = "The image is stretched to fill the screen."
        '
        'FitToolStripMenuItem
        '
        Me.FitToolStripMenuItem.AutoSize = False
        Me.FitToolStripMenuItem.AutoToolTip = True
        Me.FitToolStripMenuItem.Name = "FitToolStripMenuItem"
        Me.FitToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
        Me.FitToolStripMenuItem.Text = "Fit"
        Me.FitToolStripMenuItem.ToolTipText = "The image is resized to fit the screen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "while maintaining the aspect ratio."
        '
        'FillToolStripMenuItem
        '
        Me.FillToolStripMenuItem.AutoSize = False
        Me.FillToolStripMenuItem.AutoToolTip = True
        Me.FillToolStripMenuItem.Name = "FillToolStripMenuItem"
        Me.FillToolStripMenuItem.Size = New System.Drawing.Size(127, 24)
        Me.FillToolStripMenuItem.Text = "Fill"
        Me.FillToolStripMenuItem.ToolTipText = "The image is resized and cropped to fill the screen," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "while maintaini" & _
            "ng the aspect ratio."
        '
        'a_amaze
        '
        Me.a_amaze.BackColor = System.Drawing.Color.Transparent
        Me.a_amaze.Dock = System.Windows.Forms.DockStyle.Right
        Me.a_amaze.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_amaze.ForeColor = System.Drawing.Color.White
        Me.a_amaze.Location = New System.Drawing.Point(142, 0)
        Me.a_amaze.Name = "a_amaze"
        Me.a_amaze.Size = New System.Drawing.Size(84, 20)
        Me.a_amaze.TabIndex = 1
        Me.a_amaze.Text = "Amaze Me"
        Me.a_amaze.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_amaze, "Click Here, to load a Random Image from APoD")
        '
        'a_fullscreen
        '
        Me.a_fullscreen.BackColor = System.Drawing.Color.Transparent
        Me.a_fullscreen.Dock = System.Windows.Forms.DockStyle.Right
        Me.a_fullscreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_fullscreen.ForeColor = System.Drawing.Color.White
        Me.a_fullscreen.Location = New System.Drawing.Point(226, 0)
        Me.a_fullscreen.Name = "a_fullscreen"
        Me.a_fullscreen.Size = New System.Drawing.Size(124, 20)
        Me.a_fullscreen.TabIndex = 2
        Me.a_fullscreen.Text = "View Fullscreen"
        Me.a_fullscreen.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_fullscreen, "Click Here, to view Image in Full Screen")
        '
        'a_save
        '
        Me.a_save.BackColor = System.Drawing.Color.Transparent
        Me.a_save.Dock = System.Windows.Forms.DockStyle.Right
        Me.a_save.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_save.ForeColor = System.Drawing.Color.White
        Me.a_save.Location = New System.Drawing.Point(350, 0)
        Me.a_save.Name = "a_save"
        Me.a_save.Size = New System.Drawing.Size(151, 20)
        Me.a_save.TabIndex = 3
        Me.a_save.Text = "Save Current Image"
        Me.a_save.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_save, "Click Here, to Save the Current Image to My Pictures Folder")
        '
        'a_goDate
        '
        Me.a_goDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_goDate.Location = New System.Drawing.Point(125, 0)
        Me.a_goDate.Name = "a_goDate"
        Me.a_goDate.Size = New System.Drawing.Size(35, 20)
        Me.a_goDate.TabIndex = 1
        Me.a_goDate.Text = "GO"
        Me.tipFileName.SetToolTip(Me.a_goDate, "Click to Sumbit Date")
        Me.a_goDate.UseVisualStyleBackColor = True
        '
        'a_dtPicker
        '
        Me.a_dtPicker.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.a_dtPicker.Location = New System.Drawing.Point(0, 0)
        Me.a_dtPicker.MinDate = New Date(1995, 6, 20, 0, 0, 0, 0)
        Me.a_dtPicker.Name = "a_dtPicker"
        Me.a_dtPicker.Size = New System.Drawing.Size(125, 20)
        Me.a_dtPicker.TabIndex = 0
        Me.tipFileName.SetToolTip(Me.a_dtPicker, "Select Custom Image Date")
        '
        'a_Title
        '
        Me.a_Title.BackColor = System.Drawing.Color.Transparent
        Me.a_Title.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.a_Title.Font = New System.Drawing.Font("Times New Roman", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.a_Title.ForeColor = System.Drawing.Color.White
        Me.a_Title.Location = New System.Drawing.Point(0, 20)
        Me.a_Title.Name = "a_Title"
        Me.a_Title.Size = New System.Drawing.Size(800, 30)
        Me.a_Title.TabIndex = 2
        Me.a_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.tipFileName.SetToolTip(Me.a_Title, "Click Here, to copy Image Link to clipboard")
        '
        'sysTray
        '
        Me.sysTray.ContextMenuStrip = Me.sysTrayStrip
        Me.sysTray.Icon = CType(resources.GetObject("sysTray.Icon"), System.Drawing.Icon)
        Me.sysTray.Text = "APoD - IxveMex"
        Me.sysTray.Visible = True
        '
        'sysTrayStrip
        '
        Me.sysTrayStrip.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sysTrayStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenAPoDToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.sysTrayStrip.Name = "sysTrayStrip"
        Me.sysTrayStrip.ShowImageMargin = False
        Me.sysTrayStrip.ShowItemToolTips = False
        Me.sysTrayStrip.Size = New System.Drawing.Size(114, 48)
        '
        'OpenAPoDToolStripMenuItem
        '
        Me.OpenAPoDToolStripMenuItem.Name = "OpenAPoDToolStripMenuItem"
        Me.OpenAPoDToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.OpenAPoDToolStripMenuItem.Text = "Open APoD"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'wallTimer
        '
        Me.wallTimer.Interval = 999999999
        '
        'a_panel
        '
        Me.a_panel.BackgroundImage = My.Resources.Resources.gradient
        Me.a_panel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a_panel.Controls.Add(Me.a_savepanel)
        Me.a_panel.Controls.Add(Me.a_goDate)
        Me.a_panel.Controls.Add(Me.a_dtPicker)
        Me.a_panel.Controls.Add(Me.a_Title)
        Me.a_panel.Controls.Add(Me.a_info)
        Me.a_panel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.a_panel.Location = New System.Drawing.Point(0, 430)
        Me.a_panel.Name = "a_panel"
        Me.a_panel.Size = New System.Drawing.Size(800, 170)
        Me.a_panel.TabIndex = 6
        Me.a_panel.Visible = False
        '
        'a_savepanel
        '
        Me.a_savepanel.BackColor = System.Drawing.Color.Transparent
        Me.a_savepanel.Controls.Add(Me.a_wallpaper)
        Me.a_savepanel.Controls.Add(Me.a_amaze)
        Me.a_savepanel.Controls.Add(Me.a_fullscreen)
        Me.a_savepanel.Controls.Add(Me.a_save)
        Me.a_savepanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.a_savepanel.Enabled = False
        Me.a_savepanel.Location = New System.Drawing.Point(299, 0)
        Me.a_savepanel.Name = "a_savepanel"
        Me.a_savepanel.Size = New System.Drawing.Size(501, 20)
        Me.a_savepanel.TabIndex = 1
        '
        'a_info
        '
        Me.a_info.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.a_info.Location = New System.Drawing.Point(0, 50)
        Me.a_info.MinimumSize = New System.Drawing.Size(20, 20)
        Me.a_info.Name = "a_info"
        Me.a_info.ScriptErrorsSuppressed = True
        Me.a_info.Size = New System.Drawing.Size(800, 120)
        Me.a_info.TabIndex = 3
        Me.a_info.WebBrowserShortcutsEnabled = False
        '
        'mainPic
        '
        Me.mainPic.BackColor = System.Drawing.Color.Transparent
        Me.mainPic.Location = New System.Drawing.Point(0, 0)
        Me.mainPic.Name = "mainPic"
        Me.mainPic.Size = New System.Drawing.Size(800, 430)
        Me.mainPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.mainPic.TabIndex = 0
        Me.mainPic.TabStop = False
        '
        'APoD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MistyRose
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.a_donate)
        Me.Controls.Add(Me.a_head)
        Me.Controls.Add(Me.wbrWebSite)
        Me.Controls.Add(Me.a_next)
        Me.Controls.Add(Me.a_Previous)
        Me.Controls.Add(Me.a_panel)
        Me.Controls.Add(Me.a_pb)
        Me.Controls.Add(Me.mainPic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "APoD"
        Me.Opacity = 0.9
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "APoD"
        Me.TransparencyKey = System.Drawing.Color.MistyRose
        Me.a_donate.ResumeLayout(False)
        Me.a_head.ResumeLayout(False)
        CType(Me.a_MainTitle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wallpaperStrip.ResumeLayout(False)
        Me.sysTrayStrip.ResumeLayout(False)
        Me.a_panel.ResumeLayout(False)
        Me.a_savepanel.ResumeLayout(False)
        CType(Me.mainPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents mainPic As System.Windows.Forms.PictureBox
    Friend WithEvents a_pb As System.Windows.Forms.ProgressBar
    Friend WithEvents a_panel As System.Windows.Forms.Panel
    Friend WithEvents a_info As System.Windows.Forms.WebBrowser
    Friend WithEvents a_goDate As System.Windows.Forms.Button
    Friend WithEvents a_dtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents a_Title As System.Windows.Forms.Label
    Friend WithEvents a_Previous As System.Windows.Forms.Label
    Friend WithEvents a_next As System.Windows.Forms.Label
    Friend WithEvents wbrWebSite As System.Windows.Forms.WebBrowser
    Friend WithEvents tipFileName As System.Windows.Forms.ToolTip
    Friend WithEvents a_head As System.Windows.Forms.Panel
    Friend WithEvents a_move As System.Windows.Forms.Label
    Friend WithEvents a_settings As System.Windows.Forms.Label
    Friend WithEvents a_minimize As System.Windows.Forms.Label
    Friend WithEvents a_close As System.Windows.Forms.Label
    Friend WithEvents a_MainTitle As System.Windows.Forms.PictureBox
    Friend WithEvents a_about As System.Windows.Forms.Label
    Friend WithEvents a_save As System.Windows.Forms.Label
    Friend WithEvents a_savepanel As System.Windows.Forms.Panel
    Friend WithEvents a_fullscreen As System.Windows.Forms.Label
    Friend WithEvents a_amaze As System.Windows.Forms.Label
    Friend WithEvents a_wallpaper As System.Windows.Forms.Label
    Friend WithEvents wallpaperStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StretchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sysTray As System.Windows.Forms.NotifyIcon
    Friend WithEvents wallTimer As System.Windows.Forms.Timer
    Friend WithEvents sysTrayStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OpenAPoDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents a_donate As System.Windows.Forms.Panel
    Friend WithEvents a_closeDonate As System.Windows.Forms.Label
    Friend WithEvents a_search As System.Windows.Forms.Label
    Friend WithEvents a_care2 As System.Windows.Forms.Label

End Class
