Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports AxSHDocVw
Imports System.Math


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.TreeContext = New System.Windows.Forms.ContextMenu
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.L_games_found = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.L_variations_found = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.BackCoverButton = New System.Windows.Forms.Button
        Me.BoxImage1 = New System.Windows.Forms.PictureBox
        Me.BoxContext = New System.Windows.Forms.ContextMenu
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem20 = New System.Windows.Forms.MenuItem
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.IndexImage = New System.Windows.Forms.PictureBox
        Me.IndexContent = New System.Windows.Forms.ContextMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.CartImage = New System.Windows.Forms.PictureBox
        Me.CartContext = New System.Windows.Forms.ContextMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.LaunchManualButton = New System.Windows.Forms.Button
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.CopyScreenshotsButton = New System.Windows.Forms.Button
        Me.S2Label = New System.Windows.Forms.Label
        Me.S1Label = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.S_Current_Page = New System.Windows.Forms.Label
        Me.S_Forward = New System.Windows.Forms.Button
        Me.S_Prev = New System.Windows.Forms.Button
        Me.S_Pages = New System.Windows.Forms.Label
        Me.I_Screenshot2 = New System.Windows.Forms.PictureBox
        Me.Screencontext2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.I_Screenshot1 = New System.Windows.Forms.PictureBox
        Me.Screencontext1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.E2Label = New System.Windows.Forms.Label
        Me.E1Label = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.E_Pages = New System.Windows.Forms.Label
        Me.E_Current_Page = New System.Windows.Forms.Label
        Me.E_Forward = New System.Windows.Forms.Button
        Me.E_Prev = New System.Windows.Forms.Button
        Me.I_ExtraPic2 = New System.Windows.Forms.PictureBox
        Me.ExtraContext2 = New System.Windows.Forms.ContextMenu
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.I_ExtraPic1 = New System.Windows.Forms.PictureBox
        Me.ExtraContext1 = New System.Windows.Forms.ContextMenu
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.WebLaunchExtern = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.WebSearchButton = New System.Windows.Forms.Button
        Me.AxWebBrowser2 = New AxSHDocVw.AxWebBrowser
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.CRCBox = New System.Windows.Forms.TextBox
        Me.ScoreTypeBox = New System.Windows.Forms.TextBox
        Me.ScoreAdrBox = New System.Windows.Forms.TextBox
        Me.ScoreAdressLabel = New System.Windows.Forms.Label
        Me.ScoreTypeLabel = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.ManualLabel = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.CopyCollButton = New System.Windows.Forms.Button
        Me.CopyDesButton = New System.Windows.Forms.Button
        Me.CRC_Label = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.isinbox = New System.Windows.Forms.ComboBox
        Me.isinlabel = New System.Windows.Forms.Label
        Me.SaveColl = New System.Windows.Forms.Button
        Me.SaveDes = New System.Windows.Forms.Button
        Me.collbox = New System.Windows.Forms.TextBox
        Me.DescriptionBox = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.binarylabel = New System.Windows.Forms.Label
        Me.barcodebox = New System.Windows.Forms.TextBox
        Me.instrbox = New System.Windows.Forms.TextBox
        Me.LastEbayBox = New System.Windows.Forms.TextBox
        Me.LastEbayLabel = New System.Windows.Forms.Label
        Me.UKBox = New System.Windows.Forms.TextBox
        Me.UKLabel = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.ManuCombo = New System.Windows.Forms.ComboBox
        Me.ManuLabel = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ReleaseCombo = New System.Windows.Forms.ComboBox
        Me.ReleaseLabel = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.RarityCombo = New System.Windows.Forms.ComboBox
        Me.RarityLabel = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.BoxTypeCombo = New System.Windows.Forms.ComboBox
        Me.BoxTypeLabel = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.HScoreBox = New System.Windows.Forms.TextBox
        Me.HScoreLabel = New System.Windows.Forms.Label
        Me.instrlabel = New System.Windows.Forms.Label
        Me.barcodelabel = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.ExpertButton = New System.Windows.Forms.Button
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.total_games_label = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.SortCombo2 = New System.Windows.Forms.ComboBox
        Me.hidden_lang = New System.Windows.Forms.Label
        Me.LangCombo = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.fav_radio = New System.Windows.Forms.RadioButton
        Me.all_games_radio = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.SortCombo = New System.Windows.Forms.ComboBox
        Me.EditFavButton = New System.Windows.Forms.Button
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.G7000_RESUME = New System.Windows.Forms.CheckBox
        Me.G7000_LIMIT = New System.Windows.Forms.CheckBox
        Me.G7000_DEBUG = New System.Windows.Forms.CheckBox
        Me.G7000_ScanLines = New System.Windows.Forms.CheckBox
        Me.G7000_FullScreen = New System.Windows.Forms.CheckBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RunDirectButton = New System.Windows.Forms.Button
        Me.Kill_O2 = New System.Windows.Forms.Button
        Me.SizeLabel = New System.Windows.Forms.Label
        Me.SpeedLabel = New System.Windows.Forms.Label
        Me.MusicLabel = New System.Windows.Forms.Label
        Me.VoiceLabel = New System.Windows.Forms.Label
        Me.ShotFileType = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.G7000_SPEED = New System.Windows.Forms.TrackBar
        Me.G7000_VVolume = New System.Windows.Forms.TrackBar
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.G7000_Volume = New System.Windows.Forms.TrackBar
        Me.G7000_WSize = New System.Windows.Forms.TrackBar
        Me.DebugBox = New System.Windows.Forms.TextBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.G7000_BIOSC52 = New System.Windows.Forms.RadioButton
        Me.G7000_BIOSJOPAC = New System.Windows.Forms.RadioButton
        Me.G7000_BIOS7400 = New System.Windows.Forms.RadioButton
        Me.G7000_BIOS7000 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.P2Define_Button = New System.Windows.Forms.Button
        Me.P2_User = New System.Windows.Forms.RadioButton
        Me.P2_Joy = New System.Windows.Forms.RadioButton
        Me.P2_Left = New System.Windows.Forms.RadioButton
        Me.P2_Right = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.P1_User = New System.Windows.Forms.RadioButton
        Me.P1Define_Button = New System.Windows.Forms.Button
        Me.P1_Joy = New System.Windows.Forms.RadioButton
        Me.P1_Left = New System.Windows.Forms.RadioButton
        Me.P1_Right = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.Screenshot_Path = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Media_Path = New System.Windows.Forms.TextBox
        Me.O2EM_Path = New System.Windows.Forms.TextBox
        Me.SaveSettingsButton = New System.Windows.Forms.Button
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TVB_LOGO = New System.Windows.Forms.PictureBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.LaunchGameButton = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.hidden_new_game = New System.Windows.Forms.Label
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog
        Me.CollapseAllButton = New System.Windows.Forms.Button
        Me.ExpandAllButton = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.XLS_Button = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.ChangeDBButton = New System.Windows.Forms.Button
        Me.OpenFileDialog3 = New System.Windows.Forms.OpenFileDialog
        Me.Label42 = New System.Windows.Forms.Label
        Me.scan_result_label = New System.Windows.Forms.Label
        Me.file_count_label = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.dis_flat_radio = New System.Windows.Forms.RadioButton
        Me.dis_hier_radio = New System.Windows.Forms.RadioButton
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.CheckBox7 = New System.Windows.Forms.CheckBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.ExportButton = New System.Windows.Forms.Button
        Me.RecordsImport_Check = New System.Windows.Forms.CheckBox
        Me.ManualImport_Check = New System.Windows.Forms.CheckBox
        Me.ImportButton = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Radio800 = New System.Windows.Forms.RadioButton
        Me.Radio1024 = New System.Windows.Forms.RadioButton
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.o2emversion_box = New System.Windows.Forms.TextBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.AxWebBrowser2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.G7000_SPEED, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G7000_VVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G7000_Volume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.G7000_WSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView1
        '
        Me.TreeView1.ContextMenu = Me.TreeContext
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = -1
        Me.TreeView1.Location = New System.Drawing.Point(8, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = -1
        Me.TreeView1.Size = New System.Drawing.Size(264, 488)
        Me.TreeView1.TabIndex = 0
        '
        'TreeContext
        '
        Me.TreeContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem16, Me.MenuItem19, Me.MenuItem17, Me.MenuItem18})
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 0
        Me.MenuItem16.Text = "Add Game"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 1
        Me.MenuItem19.Text = "Add Variation"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 2
        Me.MenuItem17.Text = "Delete Game"
        '
        'MenuItem18
        '
        Me.MenuItem18.Index = 3
        Me.MenuItem18.Text = "Rename Game"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Games"
        '
        'L_games_found
        '
        Me.L_games_found.Location = New System.Drawing.Point(8, 16)
        Me.L_games_found.Name = "L_games_found"
        Me.L_games_found.Size = New System.Drawing.Size(32, 16)
        Me.L_games_found.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(40, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Variations"
        '
        'L_variations_found
        '
        Me.L_variations_found.Location = New System.Drawing.Point(8, 32)
        Me.L_variations_found.Name = "L_variations_found"
        Me.L_variations_found.Size = New System.Drawing.Size(32, 16)
        Me.L_variations_found.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(280, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(432, 520)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.BackCoverButton)
        Me.TabPage1.Controls.Add(Me.BoxImage1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(424, 494)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cover"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(328, 8)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 24)
        Me.Button6.TabIndex = 2
        Me.Button6.Text = "XLS TEST"
        Me.Button6.Visible = False
        '
        'BackCoverButton
        '
        Me.BackCoverButton.Location = New System.Drawing.Point(344, 464)
        Me.BackCoverButton.Name = "BackCoverButton"
        Me.BackCoverButton.Size = New System.Drawing.Size(72, 24)
        Me.BackCoverButton.TabIndex = 1
        Me.BackCoverButton.Text = "BackCover"
        Me.BackCoverButton.Visible = False
        '
        'BoxImage1
        '
        Me.BoxImage1.ContextMenu = Me.BoxContext
        Me.BoxImage1.Location = New System.Drawing.Point(8, 8)
        Me.BoxImage1.Name = "BoxImage1"
        Me.BoxImage1.Size = New System.Drawing.Size(408, 480)
        Me.BoxImage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.BoxImage1.TabIndex = 0
        Me.BoxImage1.TabStop = False
        '
        'BoxContext
        '
        Me.BoxContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem2, Me.MenuItem20})
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 0
        Me.MenuItem2.Text = "Change FrontCover"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 1
        Me.MenuItem20.Text = "Add BackCover"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.IndexImage)
        Me.TabPage2.Controls.Add(Me.CartImage)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(424, 494)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cartridge"
        '
        'IndexImage
        '
        Me.IndexImage.ContextMenu = Me.IndexContent
        Me.IndexImage.Location = New System.Drawing.Point(72, 424)
        Me.IndexImage.Name = "IndexImage"
        Me.IndexImage.Size = New System.Drawing.Size(288, 64)
        Me.IndexImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.IndexImage.TabIndex = 1
        Me.IndexImage.TabStop = False
        '
        'IndexContent
        '
        Me.IndexContent.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.Text = "Change Pic"
        '
        'CartImage
        '
        Me.CartImage.ContextMenu = Me.CartContext
        Me.CartImage.Location = New System.Drawing.Point(72, 8)
        Me.CartImage.Name = "CartImage"
        Me.CartImage.Size = New System.Drawing.Size(288, 416)
        Me.CartImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CartImage.TabIndex = 0
        Me.CartImage.TabStop = False
        '
        'CartContext
        '
        Me.CartContext.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3})
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "Change Pic"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.LaunchManualButton)
        Me.TabPage8.Controls.Add(Me.AxWebBrowser1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(424, 494)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Manual"
        '
        'LaunchManualButton
        '
        Me.LaunchManualButton.Location = New System.Drawing.Point(8, 469)
        Me.LaunchManualButton.Name = "LaunchManualButton"
        Me.LaunchManualButton.Size = New System.Drawing.Size(408, 24)
        Me.LaunchManualButton.TabIndex = 1
        Me.LaunchManualButton.Text = "View it external"
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.ContainingControl = Me
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(8, 8)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(408, 552)
        Me.AxWebBrowser1.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.CopyScreenshotsButton)
        Me.TabPage4.Controls.Add(Me.S2Label)
        Me.TabPage4.Controls.Add(Me.S1Label)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.S_Current_Page)
        Me.TabPage4.Controls.Add(Me.S_Forward)
        Me.TabPage4.Controls.Add(Me.S_Prev)
        Me.TabPage4.Controls.Add(Me.S_Pages)
        Me.TabPage4.Controls.Add(Me.I_Screenshot2)
        Me.TabPage4.Controls.Add(Me.I_Screenshot1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(424, 494)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "ScrShot"
        '
        'CopyScreenshotsButton
        '
        Me.CopyScreenshotsButton.Location = New System.Drawing.Point(320, 464)
        Me.CopyScreenshotsButton.Name = "CopyScreenshotsButton"
        Me.CopyScreenshotsButton.Size = New System.Drawing.Size(88, 24)
        Me.CopyScreenshotsButton.TabIndex = 9
        Me.CopyScreenshotsButton.Text = "Copy from top"
        '
        'S2Label
        '
        Me.S2Label.Location = New System.Drawing.Point(16, 320)
        Me.S2Label.Name = "S2Label"
        Me.S2Label.Size = New System.Drawing.Size(40, 32)
        Me.S2Label.TabIndex = 8
        Me.S2Label.Visible = False
        '
        'S1Label
        '
        Me.S1Label.Location = New System.Drawing.Point(16, 112)
        Me.S1Label.Name = "S1Label"
        Me.S1Label.Size = New System.Drawing.Size(40, 32)
        Me.S1Label.TabIndex = 7
        Me.S1Label.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(200, 464)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(16, 24)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "/"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'S_Current_Page
        '
        Me.S_Current_Page.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.S_Current_Page.Location = New System.Drawing.Point(176, 464)
        Me.S_Current_Page.Name = "S_Current_Page"
        Me.S_Current_Page.Size = New System.Drawing.Size(24, 24)
        Me.S_Current_Page.TabIndex = 5
        Me.S_Current_Page.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'S_Forward
        '
        Me.S_Forward.Location = New System.Drawing.Point(240, 464)
        Me.S_Forward.Name = "S_Forward"
        Me.S_Forward.Size = New System.Drawing.Size(24, 24)
        Me.S_Forward.TabIndex = 4
        Me.S_Forward.Text = ">"
        '
        'S_Prev
        '
        Me.S_Prev.Location = New System.Drawing.Point(152, 464)
        Me.S_Prev.Name = "S_Prev"
        Me.S_Prev.Size = New System.Drawing.Size(24, 24)
        Me.S_Prev.TabIndex = 3
        Me.S_Prev.Text = "<"
        '
        'S_Pages
        '
        Me.S_Pages.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.S_Pages.Location = New System.Drawing.Point(216, 464)
        Me.S_Pages.Name = "S_Pages"
        Me.S_Pages.Size = New System.Drawing.Size(24, 24)
        Me.S_Pages.TabIndex = 2
        Me.S_Pages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'I_Screenshot2
        '
        Me.I_Screenshot2.ContextMenu = Me.Screencontext2
        Me.I_Screenshot2.Location = New System.Drawing.Point(72, 232)
        Me.I_Screenshot2.Name = "I_Screenshot2"
        Me.I_Screenshot2.Size = New System.Drawing.Size(288, 216)
        Me.I_Screenshot2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.I_Screenshot2.TabIndex = 1
        Me.I_Screenshot2.TabStop = False
        '
        'Screencontext2
        '
        Me.Screencontext2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem5, Me.MenuItem10, Me.MenuItem11})
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 0
        Me.MenuItem5.Text = "Change Pic"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 1
        Me.MenuItem10.Text = "Add Pic"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "Remove Pic"
        '
        'I_Screenshot1
        '
        Me.I_Screenshot1.ContextMenu = Me.Screencontext1
        Me.I_Screenshot1.Location = New System.Drawing.Point(72, 8)
        Me.I_Screenshot1.Name = "I_Screenshot1"
        Me.I_Screenshot1.Size = New System.Drawing.Size(288, 216)
        Me.I_Screenshot1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.I_Screenshot1.TabIndex = 0
        Me.I_Screenshot1.TabStop = False
        '
        'Screencontext1
        '
        Me.Screencontext1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem4, Me.MenuItem8, Me.MenuItem9})
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 0
        Me.MenuItem4.Text = "Change Pic"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "Add Pic"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 2
        Me.MenuItem9.Text = "Remove Pic"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.E2Label)
        Me.TabPage3.Controls.Add(Me.E1Label)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.E_Pages)
        Me.TabPage3.Controls.Add(Me.E_Current_Page)
        Me.TabPage3.Controls.Add(Me.E_Forward)
        Me.TabPage3.Controls.Add(Me.E_Prev)
        Me.TabPage3.Controls.Add(Me.I_ExtraPic2)
        Me.TabPage3.Controls.Add(Me.I_ExtraPic1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(424, 494)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "Extra Pics"
        '
        'E2Label
        '
        Me.E2Label.Location = New System.Drawing.Point(8, 336)
        Me.E2Label.Name = "E2Label"
        Me.E2Label.Size = New System.Drawing.Size(48, 40)
        Me.E2Label.TabIndex = 10
        Me.E2Label.Visible = False
        '
        'E1Label
        '
        Me.E1Label.Location = New System.Drawing.Point(8, 96)
        Me.E1Label.Name = "E1Label"
        Me.E1Label.Size = New System.Drawing.Size(48, 40)
        Me.E1Label.TabIndex = 9
        Me.E1Label.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(200, 464)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 24)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "/"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'E_Pages
        '
        Me.E_Pages.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_Pages.Location = New System.Drawing.Point(216, 464)
        Me.E_Pages.Name = "E_Pages"
        Me.E_Pages.Size = New System.Drawing.Size(24, 24)
        Me.E_Pages.TabIndex = 7
        Me.E_Pages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'E_Current_Page
        '
        Me.E_Current_Page.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.E_Current_Page.Location = New System.Drawing.Point(176, 464)
        Me.E_Current_Page.Name = "E_Current_Page"
        Me.E_Current_Page.Size = New System.Drawing.Size(24, 24)
        Me.E_Current_Page.TabIndex = 6
        Me.E_Current_Page.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'E_Forward
        '
        Me.E_Forward.Location = New System.Drawing.Point(240, 464)
        Me.E_Forward.Name = "E_Forward"
        Me.E_Forward.Size = New System.Drawing.Size(24, 24)
        Me.E_Forward.TabIndex = 4
        Me.E_Forward.Text = ">"
        '
        'E_Prev
        '
        Me.E_Prev.Location = New System.Drawing.Point(152, 464)
        Me.E_Prev.Name = "E_Prev"
        Me.E_Prev.Size = New System.Drawing.Size(24, 24)
        Me.E_Prev.TabIndex = 3
        Me.E_Prev.Text = "<"
        '
        'I_ExtraPic2
        '
        Me.I_ExtraPic2.ContextMenu = Me.ExtraContext2
        Me.I_ExtraPic2.Location = New System.Drawing.Point(72, 232)
        Me.I_ExtraPic2.Name = "I_ExtraPic2"
        Me.I_ExtraPic2.Size = New System.Drawing.Size(288, 216)
        Me.I_ExtraPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.I_ExtraPic2.TabIndex = 2
        Me.I_ExtraPic2.TabStop = False
        '
        'ExtraContext2
        '
        Me.ExtraContext2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem14, Me.MenuItem15})
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.Text = "Change Pic"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 1
        Me.MenuItem14.Text = "Add Pic"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "Remove Pic"
        '
        'I_ExtraPic1
        '
        Me.I_ExtraPic1.ContextMenu = Me.ExtraContext1
        Me.I_ExtraPic1.Location = New System.Drawing.Point(72, 8)
        Me.I_ExtraPic1.Name = "I_ExtraPic1"
        Me.I_ExtraPic1.Size = New System.Drawing.Size(288, 216)
        Me.I_ExtraPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.I_ExtraPic1.TabIndex = 1
        Me.I_ExtraPic1.TabStop = False
        '
        'ExtraContext1
        '
        Me.ExtraContext1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem6, Me.MenuItem12, Me.MenuItem13})
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 0
        Me.MenuItem6.Text = "Change Pic"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 1
        Me.MenuItem12.Text = "Add Pic"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 2
        Me.MenuItem13.Text = "Remove Pic"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.WebLaunchExtern)
        Me.TabPage9.Controls.Add(Me.Button5)
        Me.TabPage9.Controls.Add(Me.WebSearchButton)
        Me.TabPage9.Controls.Add(Me.AxWebBrowser2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(424, 494)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Web"
        '
        'WebLaunchExtern
        '
        Me.WebLaunchExtern.Location = New System.Drawing.Point(280, 464)
        Me.WebLaunchExtern.Name = "WebLaunchExtern"
        Me.WebLaunchExtern.Size = New System.Drawing.Size(136, 24)
        Me.WebLaunchExtern.TabIndex = 5
        Me.WebLaunchExtern.Text = "Open in browser"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(8, 464)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(136, 24)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "videopac.org Infos"
        '
        'WebSearchButton
        '
        Me.WebSearchButton.Location = New System.Drawing.Point(144, 464)
        Me.WebSearchButton.Name = "WebSearchButton"
        Me.WebSearchButton.Size = New System.Drawing.Size(136, 24)
        Me.WebSearchButton.TabIndex = 3
        Me.WebSearchButton.Text = "WebSearch"
        '
        'AxWebBrowser2
        '
        Me.AxWebBrowser2.ContainingControl = Me
        Me.AxWebBrowser2.Enabled = True
        Me.AxWebBrowser2.Location = New System.Drawing.Point(8, 8)
        Me.AxWebBrowser2.OcxState = CType(resources.GetObject("AxWebBrowser2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser2.Size = New System.Drawing.Size(408, 448)
        Me.AxWebBrowser2.TabIndex = 2
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.CRCBox)
        Me.TabPage6.Controls.Add(Me.ScoreTypeBox)
        Me.TabPage6.Controls.Add(Me.ScoreAdrBox)
        Me.TabPage6.Controls.Add(Me.ScoreAdressLabel)
        Me.TabPage6.Controls.Add(Me.ScoreTypeLabel)
        Me.TabPage6.Controls.Add(Me.Label40)
        Me.TabPage6.Controls.Add(Me.Label39)
        Me.TabPage6.Controls.Add(Me.ManualLabel)
        Me.TabPage6.Controls.Add(Me.Label38)
        Me.TabPage6.Controls.Add(Me.CopyCollButton)
        Me.TabPage6.Controls.Add(Me.CopyDesButton)
        Me.TabPage6.Controls.Add(Me.CRC_Label)
        Me.TabPage6.Controls.Add(Me.Label34)
        Me.TabPage6.Controls.Add(Me.isinbox)
        Me.TabPage6.Controls.Add(Me.isinlabel)
        Me.TabPage6.Controls.Add(Me.SaveColl)
        Me.TabPage6.Controls.Add(Me.SaveDes)
        Me.TabPage6.Controls.Add(Me.collbox)
        Me.TabPage6.Controls.Add(Me.DescriptionBox)
        Me.TabPage6.Controls.Add(Me.Label19)
        Me.TabPage6.Controls.Add(Me.Label6)
        Me.TabPage6.Controls.Add(Me.binarylabel)
        Me.TabPage6.Controls.Add(Me.barcodebox)
        Me.TabPage6.Controls.Add(Me.instrbox)
        Me.TabPage6.Controls.Add(Me.LastEbayBox)
        Me.TabPage6.Controls.Add(Me.LastEbayLabel)
        Me.TabPage6.Controls.Add(Me.UKBox)
        Me.TabPage6.Controls.Add(Me.UKLabel)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.Label16)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.Label14)
        Me.TabPage6.Controls.Add(Me.Label13)
        Me.TabPage6.Controls.Add(Me.ManuCombo)
        Me.TabPage6.Controls.Add(Me.ManuLabel)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Controls.Add(Me.ReleaseCombo)
        Me.TabPage6.Controls.Add(Me.ReleaseLabel)
        Me.TabPage6.Controls.Add(Me.Label11)
        Me.TabPage6.Controls.Add(Me.RarityCombo)
        Me.TabPage6.Controls.Add(Me.RarityLabel)
        Me.TabPage6.Controls.Add(Me.Label10)
        Me.TabPage6.Controls.Add(Me.BoxTypeCombo)
        Me.TabPage6.Controls.Add(Me.BoxTypeLabel)
        Me.TabPage6.Controls.Add(Me.Label3)
        Me.TabPage6.Controls.Add(Me.HScoreBox)
        Me.TabPage6.Controls.Add(Me.HScoreLabel)
        Me.TabPage6.Controls.Add(Me.instrlabel)
        Me.TabPage6.Controls.Add(Me.barcodelabel)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(424, 494)
        Me.TabPage6.TabIndex = 4
        Me.TabPage6.Text = "Misc"
        '
        'CRCBox
        '
        Me.CRCBox.Location = New System.Drawing.Point(296, 104)
        Me.CRCBox.Name = "CRCBox"
        Me.CRCBox.Size = New System.Drawing.Size(64, 20)
        Me.CRCBox.TabIndex = 52
        Me.CRCBox.Text = ""
        Me.CRCBox.Visible = False
        '
        'ScoreTypeBox
        '
        Me.ScoreTypeBox.Location = New System.Drawing.Point(296, 232)
        Me.ScoreTypeBox.Name = "ScoreTypeBox"
        Me.ScoreTypeBox.Size = New System.Drawing.Size(96, 20)
        Me.ScoreTypeBox.TabIndex = 51
        Me.ScoreTypeBox.Text = ""
        Me.ScoreTypeBox.Visible = False
        '
        'ScoreAdrBox
        '
        Me.ScoreAdrBox.Location = New System.Drawing.Point(96, 232)
        Me.ScoreAdrBox.Name = "ScoreAdrBox"
        Me.ScoreAdrBox.Size = New System.Drawing.Size(96, 20)
        Me.ScoreAdrBox.TabIndex = 50
        Me.ScoreAdrBox.Text = ""
        Me.ScoreAdrBox.Visible = False
        '
        'ScoreAdressLabel
        '
        Me.ScoreAdressLabel.Location = New System.Drawing.Point(96, 232)
        Me.ScoreAdressLabel.Name = "ScoreAdressLabel"
        Me.ScoreAdressLabel.Size = New System.Drawing.Size(80, 24)
        Me.ScoreAdressLabel.TabIndex = 49
        Me.ScoreAdressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ScoreTypeLabel
        '
        Me.ScoreTypeLabel.Location = New System.Drawing.Point(296, 232)
        Me.ScoreTypeLabel.Name = "ScoreTypeLabel"
        Me.ScoreTypeLabel.Size = New System.Drawing.Size(96, 24)
        Me.ScoreTypeLabel.TabIndex = 48
        Me.ScoreTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(8, 232)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 24)
        Me.Label40.TabIndex = 47
        Me.Label40.Text = "Score adress :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(232, 232)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(72, 24)
        Me.Label39.TabIndex = 46
        Me.Label39.Text = "SType :"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ManualLabel
        '
        Me.ManualLabel.Location = New System.Drawing.Point(296, 200)
        Me.ManualLabel.Name = "ManualLabel"
        Me.ManualLabel.Size = New System.Drawing.Size(120, 24)
        Me.ManualLabel.TabIndex = 45
        Me.ManualLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(232, 200)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(64, 24)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "Manual :"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CopyCollButton
        '
        Me.CopyCollButton.Location = New System.Drawing.Point(8, 456)
        Me.CopyCollButton.Name = "CopyCollButton"
        Me.CopyCollButton.Size = New System.Drawing.Size(88, 24)
        Me.CopyCollButton.TabIndex = 43
        Me.CopyCollButton.Text = "Copy from top"
        '
        'CopyDesButton
        '
        Me.CopyDesButton.Location = New System.Drawing.Point(8, 352)
        Me.CopyDesButton.Name = "CopyDesButton"
        Me.CopyDesButton.Size = New System.Drawing.Size(88, 24)
        Me.CopyDesButton.TabIndex = 42
        Me.CopyDesButton.Text = "Copy from top"
        '
        'CRC_Label
        '
        Me.CRC_Label.Location = New System.Drawing.Point(296, 104)
        Me.CRC_Label.Name = "CRC_Label"
        Me.CRC_Label.Size = New System.Drawing.Size(96, 24)
        Me.CRC_Label.TabIndex = 41
        Me.CRC_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(232, 104)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 24)
        Me.Label34.TabIndex = 40
        Me.Label34.Text = "CRC :"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'isinbox
        '
        Me.isinbox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.isinbox.Location = New System.Drawing.Point(96, 200)
        Me.isinbox.Name = "isinbox"
        Me.isinbox.Size = New System.Drawing.Size(72, 21)
        Me.isinbox.TabIndex = 39
        Me.isinbox.Visible = False
        '
        'isinlabel
        '
        Me.isinlabel.Location = New System.Drawing.Point(96, 200)
        Me.isinlabel.Name = "isinlabel"
        Me.isinlabel.Size = New System.Drawing.Size(96, 24)
        Me.isinlabel.TabIndex = 38
        Me.isinlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SaveColl
        '
        Me.SaveColl.Location = New System.Drawing.Point(8, 432)
        Me.SaveColl.Name = "SaveColl"
        Me.SaveColl.Size = New System.Drawing.Size(88, 24)
        Me.SaveColl.TabIndex = 37
        Me.SaveColl.Text = "Save"
        Me.SaveColl.Visible = False
        '
        'SaveDes
        '
        Me.SaveDes.Location = New System.Drawing.Point(8, 328)
        Me.SaveDes.Name = "SaveDes"
        Me.SaveDes.Size = New System.Drawing.Size(88, 24)
        Me.SaveDes.TabIndex = 36
        Me.SaveDes.Text = "Save"
        Me.SaveDes.Visible = False
        '
        'collbox
        '
        Me.collbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.collbox.Location = New System.Drawing.Point(104, 384)
        Me.collbox.Multiline = True
        Me.collbox.Name = "collbox"
        Me.collbox.ReadOnly = True
        Me.collbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.collbox.Size = New System.Drawing.Size(312, 96)
        Me.collbox.TabIndex = 35
        Me.collbox.Text = ""
        '
        'DescriptionBox
        '
        Me.DescriptionBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DescriptionBox.Location = New System.Drawing.Point(104, 276)
        Me.DescriptionBox.Multiline = True
        Me.DescriptionBox.Name = "DescriptionBox"
        Me.DescriptionBox.ReadOnly = True
        Me.DescriptionBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DescriptionBox.Size = New System.Drawing.Size(312, 100)
        Me.DescriptionBox.TabIndex = 34
        Me.DescriptionBox.Text = ""
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(8, 376)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 24)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "Collecting :"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Description :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'binarylabel
        '
        Me.binarylabel.Location = New System.Drawing.Point(96, 104)
        Me.binarylabel.Name = "binarylabel"
        Me.binarylabel.Size = New System.Drawing.Size(112, 24)
        Me.binarylabel.TabIndex = 29
        Me.binarylabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'barcodebox
        '
        Me.barcodebox.Location = New System.Drawing.Point(296, 168)
        Me.barcodebox.Name = "barcodebox"
        Me.barcodebox.Size = New System.Drawing.Size(96, 20)
        Me.barcodebox.TabIndex = 27
        Me.barcodebox.Text = ""
        Me.barcodebox.Visible = False
        '
        'instrbox
        '
        Me.instrbox.Location = New System.Drawing.Point(96, 168)
        Me.instrbox.Name = "instrbox"
        Me.instrbox.Size = New System.Drawing.Size(128, 20)
        Me.instrbox.TabIndex = 25
        Me.instrbox.Text = ""
        Me.instrbox.Visible = False
        '
        'LastEbayBox
        '
        Me.LastEbayBox.Location = New System.Drawing.Point(296, 136)
        Me.LastEbayBox.Name = "LastEbayBox"
        Me.LastEbayBox.Size = New System.Drawing.Size(96, 20)
        Me.LastEbayBox.TabIndex = 24
        Me.LastEbayBox.Text = ""
        Me.LastEbayBox.Visible = False
        '
        'LastEbayLabel
        '
        Me.LastEbayLabel.Location = New System.Drawing.Point(296, 136)
        Me.LastEbayLabel.Name = "LastEbayLabel"
        Me.LastEbayLabel.Size = New System.Drawing.Size(96, 24)
        Me.LastEbayLabel.TabIndex = 23
        Me.LastEbayLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UKBox
        '
        Me.UKBox.Location = New System.Drawing.Point(96, 136)
        Me.UKBox.Name = "UKBox"
        Me.UKBox.Size = New System.Drawing.Size(80, 20)
        Me.UKBox.TabIndex = 22
        Me.UKBox.Text = ""
        Me.UKBox.Visible = False
        '
        'UKLabel
        '
        Me.UKLabel.Location = New System.Drawing.Point(96, 136)
        Me.UKLabel.Name = "UKLabel"
        Me.UKLabel.Size = New System.Drawing.Size(120, 24)
        Me.UKLabel.TabIndex = 21
        Me.UKLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 200)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 24)
        Me.Label18.TabIndex = 20
        Me.Label18.Text = "In collection :"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(232, 168)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 24)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "Barcode :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(8, 168)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 24)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Product Nr .:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(232, 136)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 24)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Ebay :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(8, 136)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 24)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "UK Guide :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(8, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 24)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Binary :"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ManuCombo
        '
        Me.ManuCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ManuCombo.Location = New System.Drawing.Point(96, 72)
        Me.ManuCombo.Name = "ManuCombo"
        Me.ManuCombo.Size = New System.Drawing.Size(112, 21)
        Me.ManuCombo.TabIndex = 14
        Me.ManuCombo.Visible = False
        '
        'ManuLabel
        '
        Me.ManuLabel.Location = New System.Drawing.Point(96, 72)
        Me.ManuLabel.Name = "ManuLabel"
        Me.ManuLabel.Size = New System.Drawing.Size(104, 24)
        Me.ManuLabel.TabIndex = 13
        Me.ManuLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 24)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Company :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReleaseCombo
        '
        Me.ReleaseCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ReleaseCombo.Location = New System.Drawing.Point(296, 72)
        Me.ReleaseCombo.Name = "ReleaseCombo"
        Me.ReleaseCombo.Size = New System.Drawing.Size(56, 21)
        Me.ReleaseCombo.TabIndex = 11
        Me.ReleaseCombo.Visible = False
        '
        'ReleaseLabel
        '
        Me.ReleaseLabel.Location = New System.Drawing.Point(296, 72)
        Me.ReleaseLabel.Name = "ReleaseLabel"
        Me.ReleaseLabel.Size = New System.Drawing.Size(56, 24)
        Me.ReleaseLabel.TabIndex = 10
        Me.ReleaseLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(232, 72)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 24)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "Release :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RarityCombo
        '
        Me.RarityCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RarityCombo.Location = New System.Drawing.Point(96, 40)
        Me.RarityCombo.Name = "RarityCombo"
        Me.RarityCombo.Size = New System.Drawing.Size(112, 21)
        Me.RarityCombo.TabIndex = 8
        Me.RarityCombo.Visible = False
        '
        'RarityLabel
        '
        Me.RarityLabel.Location = New System.Drawing.Point(96, 40)
        Me.RarityLabel.Name = "RarityLabel"
        Me.RarityLabel.Size = New System.Drawing.Size(88, 24)
        Me.RarityLabel.TabIndex = 7
        Me.RarityLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(8, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 24)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Rarity :"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BoxTypeCombo
        '
        Me.BoxTypeCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.BoxTypeCombo.Location = New System.Drawing.Point(8, 8)
        Me.BoxTypeCombo.Name = "BoxTypeCombo"
        Me.BoxTypeCombo.Size = New System.Drawing.Size(408, 21)
        Me.BoxTypeCombo.TabIndex = 4
        Me.BoxTypeCombo.Visible = False
        '
        'BoxTypeLabel
        '
        Me.BoxTypeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxTypeLabel.Location = New System.Drawing.Point(8, 8)
        Me.BoxTypeLabel.Name = "BoxTypeLabel"
        Me.BoxTypeLabel.Size = New System.Drawing.Size(408, 32)
        Me.BoxTypeLabel.TabIndex = 3
        Me.BoxTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(232, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Highscore :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HScoreBox
        '
        Me.HScoreBox.Location = New System.Drawing.Point(296, 40)
        Me.HScoreBox.Name = "HScoreBox"
        Me.HScoreBox.Size = New System.Drawing.Size(56, 20)
        Me.HScoreBox.TabIndex = 0
        Me.HScoreBox.Text = ""
        Me.HScoreBox.Visible = False
        '
        'HScoreLabel
        '
        Me.HScoreLabel.Location = New System.Drawing.Point(296, 40)
        Me.HScoreLabel.Name = "HScoreLabel"
        Me.HScoreLabel.Size = New System.Drawing.Size(56, 24)
        Me.HScoreLabel.TabIndex = 2
        Me.HScoreLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'instrlabel
        '
        Me.instrlabel.Location = New System.Drawing.Point(96, 168)
        Me.instrlabel.Name = "instrlabel"
        Me.instrlabel.Size = New System.Drawing.Size(128, 24)
        Me.instrlabel.TabIndex = 26
        Me.instrlabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'barcodelabel
        '
        Me.barcodelabel.Location = New System.Drawing.Point(296, 168)
        Me.barcodelabel.Name = "barcodelabel"
        Me.barcodelabel.Size = New System.Drawing.Size(96, 24)
        Me.barcodelabel.TabIndex = 28
        Me.barcodelabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Controls.Add(Me.GroupBox2)
        Me.TabPage5.Controls.Add(Me.GroupBox1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(424, 494)
        Me.TabPage5.TabIndex = 5
        Me.TabPage5.Text = "Settings"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.ExpertButton)
        Me.GroupBox7.Controls.Add(Me.GroupBox10)
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.EditFavButton)
        Me.GroupBox7.Controls.Add(Me.LogoBox)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(408, 168)
        Me.GroupBox7.TabIndex = 9
        Me.GroupBox7.TabStop = False
        '
        'ExpertButton
        '
        Me.ExpertButton.Location = New System.Drawing.Point(368, 16)
        Me.ExpertButton.Name = "ExpertButton"
        Me.ExpertButton.Size = New System.Drawing.Size(32, 40)
        Me.ExpertButton.TabIndex = 13
        Me.ExpertButton.Text = ">>>"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.total_games_label)
        Me.GroupBox10.Controls.Add(Me.Label33)
        Me.GroupBox10.Controls.Add(Me.Label32)
        Me.GroupBox10.Controls.Add(Me.L_games_found)
        Me.GroupBox10.Controls.Add(Me.Label2)
        Me.GroupBox10.Controls.Add(Me.L_variations_found)
        Me.GroupBox10.Controls.Add(Me.Label1)
        Me.GroupBox10.Location = New System.Drawing.Point(264, 56)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(136, 80)
        Me.GroupBox10.TabIndex = 12
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Statistics"
        '
        'total_games_label
        '
        Me.total_games_label.Location = New System.Drawing.Point(8, 56)
        Me.total_games_label.Name = "total_games_label"
        Me.total_games_label.Size = New System.Drawing.Size(32, 16)
        Me.total_games_label.TabIndex = 7
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(40, 56)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(64, 16)
        Me.Label33.TabIndex = 6
        Me.Label33.Text = "Total"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(8, 48)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(120, 1)
        Me.Label32.TabIndex = 5
        Me.Label32.Text = "Label32"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.SortCombo2)
        Me.GroupBox9.Controls.Add(Me.hidden_lang)
        Me.GroupBox9.Controls.Add(Me.LangCombo)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.fav_radio)
        Me.GroupBox9.Controls.Add(Me.all_games_radio)
        Me.GroupBox9.Controls.Add(Me.Label25)
        Me.GroupBox9.Controls.Add(Me.SortCombo)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(248, 104)
        Me.GroupBox9.TabIndex = 8
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Display"
        '
        'SortCombo2
        '
        Me.SortCombo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortCombo2.Items.AddRange(New Object() {"Ascending", "Descending"})
        Me.SortCombo2.Location = New System.Drawing.Point(144, 48)
        Me.SortCombo2.Name = "SortCombo2"
        Me.SortCombo2.Size = New System.Drawing.Size(88, 21)
        Me.SortCombo2.TabIndex = 11
        '
        'hidden_lang
        '
        Me.hidden_lang.Location = New System.Drawing.Point(200, 16)
        Me.hidden_lang.Name = "hidden_lang"
        Me.hidden_lang.Size = New System.Drawing.Size(40, 8)
        Me.hidden_lang.TabIndex = 10
        Me.hidden_lang.Visible = False
        '
        'LangCombo
        '
        Me.LangCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LangCombo.Location = New System.Drawing.Point(48, 16)
        Me.LangCombo.Name = "LangCombo"
        Me.LangCombo.Size = New System.Drawing.Size(72, 21)
        Me.LangCombo.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 24)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Titles :"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 72)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 24)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "Show :"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fav_radio
        '
        Me.fav_radio.Location = New System.Drawing.Point(152, 80)
        Me.fav_radio.Name = "fav_radio"
        Me.fav_radio.Size = New System.Drawing.Size(80, 16)
        Me.fav_radio.TabIndex = 1
        Me.fav_radio.Text = "Favorites"
        '
        'all_games_radio
        '
        Me.all_games_radio.Checked = True
        Me.all_games_radio.Location = New System.Drawing.Point(64, 80)
        Me.all_games_radio.Name = "all_games_radio"
        Me.all_games_radio.Size = New System.Drawing.Size(80, 16)
        Me.all_games_radio.TabIndex = 0
        Me.all_games_radio.TabStop = True
        Me.all_games_radio.Text = "All games"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(16, 48)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 24)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Sort :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SortCombo
        '
        Me.SortCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SortCombo.Items.AddRange(New Object() {"Title", "Year", "Manufacturer"})
        Me.SortCombo.Location = New System.Drawing.Point(48, 48)
        Me.SortCombo.Name = "SortCombo"
        Me.SortCombo.Size = New System.Drawing.Size(88, 21)
        Me.SortCombo.TabIndex = 6
        '
        'EditFavButton
        '
        Me.EditFavButton.Location = New System.Drawing.Point(264, 136)
        Me.EditFavButton.Name = "EditFavButton"
        Me.EditFavButton.Size = New System.Drawing.Size(136, 24)
        Me.EditFavButton.TabIndex = 7
        Me.EditFavButton.Text = "Edit Favorites"
        '
        'LogoBox
        '
        Me.LogoBox.Image = CType(resources.GetObject("LogoBox.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(8, 8)
        Me.LogoBox.Name = "LogoBox"
        Me.LogoBox.Size = New System.Drawing.Size(152, 48)
        Me.LogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoBox.TabIndex = 10
        Me.LogoBox.TabStop = False
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(160, 40)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 16)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "V.0.87RC9"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.GroupBox6)
        Me.GroupBox2.Controls.Add(Me.GroupBox5)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(408, 232)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "O2EM"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.G7000_RESUME)
        Me.GroupBox8.Controls.Add(Me.G7000_LIMIT)
        Me.GroupBox8.Controls.Add(Me.G7000_DEBUG)
        Me.GroupBox8.Controls.Add(Me.G7000_ScanLines)
        Me.GroupBox8.Controls.Add(Me.G7000_FullScreen)
        Me.GroupBox8.Location = New System.Drawing.Point(288, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(112, 104)
        Me.GroupBox8.TabIndex = 9
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Misc"
        '
        'G7000_RESUME
        '
        Me.G7000_RESUME.Location = New System.Drawing.Point(8, 80)
        Me.G7000_RESUME.Name = "G7000_RESUME"
        Me.G7000_RESUME.Size = New System.Drawing.Size(80, 16)
        Me.G7000_RESUME.TabIndex = 9
        Me.G7000_RESUME.Text = "Resume"
        '
        'G7000_LIMIT
        '
        Me.G7000_LIMIT.Checked = True
        Me.G7000_LIMIT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.G7000_LIMIT.Location = New System.Drawing.Point(8, 48)
        Me.G7000_LIMIT.Name = "G7000_LIMIT"
        Me.G7000_LIMIT.Size = New System.Drawing.Size(96, 16)
        Me.G7000_LIMIT.TabIndex = 8
        Me.G7000_LIMIT.Text = "Speed Limiter"
        '
        'G7000_DEBUG
        '
        Me.G7000_DEBUG.Location = New System.Drawing.Point(8, 64)
        Me.G7000_DEBUG.Name = "G7000_DEBUG"
        Me.G7000_DEBUG.Size = New System.Drawing.Size(80, 16)
        Me.G7000_DEBUG.TabIndex = 7
        Me.G7000_DEBUG.Text = "Debug"
        '
        'G7000_ScanLines
        '
        Me.G7000_ScanLines.Location = New System.Drawing.Point(8, 32)
        Me.G7000_ScanLines.Name = "G7000_ScanLines"
        Me.G7000_ScanLines.Size = New System.Drawing.Size(80, 16)
        Me.G7000_ScanLines.TabIndex = 6
        Me.G7000_ScanLines.Text = "ScanLines"
        '
        'G7000_FullScreen
        '
        Me.G7000_FullScreen.Location = New System.Drawing.Point(8, 16)
        Me.G7000_FullScreen.Name = "G7000_FullScreen"
        Me.G7000_FullScreen.Size = New System.Drawing.Size(80, 16)
        Me.G7000_FullScreen.TabIndex = 5
        Me.G7000_FullScreen.Text = "FullScreen"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RunDirectButton)
        Me.GroupBox6.Controls.Add(Me.Kill_O2)
        Me.GroupBox6.Controls.Add(Me.SizeLabel)
        Me.GroupBox6.Controls.Add(Me.SpeedLabel)
        Me.GroupBox6.Controls.Add(Me.MusicLabel)
        Me.GroupBox6.Controls.Add(Me.VoiceLabel)
        Me.GroupBox6.Controls.Add(Me.ShotFileType)
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.G7000_SPEED)
        Me.GroupBox6.Controls.Add(Me.G7000_VVolume)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label9)
        Me.GroupBox6.Controls.Add(Me.G7000_Volume)
        Me.GroupBox6.Controls.Add(Me.G7000_WSize)
        Me.GroupBox6.Controls.Add(Me.DebugBox)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 120)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(392, 104)
        Me.GroupBox6.TabIndex = 8
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Settings"
        '
        'RunDirectButton
        '
        Me.RunDirectButton.Location = New System.Drawing.Point(200, 72)
        Me.RunDirectButton.Name = "RunDirectButton"
        Me.RunDirectButton.Size = New System.Drawing.Size(88, 24)
        Me.RunDirectButton.TabIndex = 22
        Me.RunDirectButton.Text = "Run file"
        '
        'Kill_O2
        '
        Me.Kill_O2.Location = New System.Drawing.Point(296, 72)
        Me.Kill_O2.Name = "Kill_O2"
        Me.Kill_O2.Size = New System.Drawing.Size(88, 24)
        Me.Kill_O2.TabIndex = 10
        Me.Kill_O2.Text = "KILL O2EM"
        '
        'SizeLabel
        '
        Me.SizeLabel.Location = New System.Drawing.Point(328, 16)
        Me.SizeLabel.Name = "SizeLabel"
        Me.SizeLabel.Size = New System.Drawing.Size(32, 24)
        Me.SizeLabel.TabIndex = 21
        Me.SizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SpeedLabel
        '
        Me.SpeedLabel.Location = New System.Drawing.Point(328, 40)
        Me.SpeedLabel.Name = "SpeedLabel"
        Me.SpeedLabel.Size = New System.Drawing.Size(40, 24)
        Me.SpeedLabel.TabIndex = 18
        Me.SpeedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MusicLabel
        '
        Me.MusicLabel.Location = New System.Drawing.Point(136, 16)
        Me.MusicLabel.Name = "MusicLabel"
        Me.MusicLabel.Size = New System.Drawing.Size(40, 24)
        Me.MusicLabel.TabIndex = 19
        Me.MusicLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'VoiceLabel
        '
        Me.VoiceLabel.Location = New System.Drawing.Point(136, 40)
        Me.VoiceLabel.Name = "VoiceLabel"
        Me.VoiceLabel.Size = New System.Drawing.Size(40, 24)
        Me.VoiceLabel.TabIndex = 20
        Me.VoiceLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ShotFileType
        '
        Me.ShotFileType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ShotFileType.Items.AddRange(New Object() {"bmp", "pcx", "tga"})
        Me.ShotFileType.Location = New System.Drawing.Point(104, 72)
        Me.ShotFileType.Name = "ShotFileType"
        Me.ShotFileType.Size = New System.Drawing.Size(88, 21)
        Me.ShotFileType.TabIndex = 14
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 72)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(96, 24)
        Me.Label24.TabIndex = 15
        Me.Label24.Text = "Screenshot Type :"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'G7000_SPEED
        '
        Me.G7000_SPEED.LargeChange = 10
        Me.G7000_SPEED.Location = New System.Drawing.Point(240, 40)
        Me.G7000_SPEED.Maximum = 200
        Me.G7000_SPEED.Name = "G7000_SPEED"
        Me.G7000_SPEED.Size = New System.Drawing.Size(96, 45)
        Me.G7000_SPEED.TabIndex = 16
        Me.G7000_SPEED.TickFrequency = 10
        Me.G7000_SPEED.TickStyle = System.Windows.Forms.TickStyle.None
        Me.G7000_SPEED.Value = 100
        '
        'G7000_VVolume
        '
        Me.G7000_VVolume.LargeChange = 10
        Me.G7000_VVolume.Location = New System.Drawing.Point(48, 40)
        Me.G7000_VVolume.Maximum = 100
        Me.G7000_VVolume.Name = "G7000_VVolume"
        Me.G7000_VVolume.Size = New System.Drawing.Size(96, 45)
        Me.G7000_VVolume.TabIndex = 3
        Me.G7000_VVolume.TickFrequency = 10
        Me.G7000_VVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.G7000_VVolume.Value = 50
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(192, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(48, 24)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Speed :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(200, 16)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(40, 24)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Size :"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(40, 24)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Voice :"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 24)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Music :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'G7000_Volume
        '
        Me.G7000_Volume.LargeChange = 10
        Me.G7000_Volume.Location = New System.Drawing.Point(48, 16)
        Me.G7000_Volume.Maximum = 100
        Me.G7000_Volume.Name = "G7000_Volume"
        Me.G7000_Volume.Size = New System.Drawing.Size(96, 45)
        Me.G7000_Volume.TabIndex = 2
        Me.G7000_Volume.TickFrequency = 10
        Me.G7000_Volume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.G7000_Volume.Value = 50
        '
        'G7000_WSize
        '
        Me.G7000_WSize.LargeChange = 1
        Me.G7000_WSize.Location = New System.Drawing.Point(240, 16)
        Me.G7000_WSize.Maximum = 4
        Me.G7000_WSize.Minimum = 1
        Me.G7000_WSize.Name = "G7000_WSize"
        Me.G7000_WSize.Size = New System.Drawing.Size(96, 45)
        Me.G7000_WSize.TabIndex = 6
        Me.G7000_WSize.TickStyle = System.Windows.Forms.TickStyle.None
        Me.G7000_WSize.Value = 3
        '
        'DebugBox
        '
        Me.DebugBox.Location = New System.Drawing.Point(128, 8)
        Me.DebugBox.Name = "DebugBox"
        Me.DebugBox.Size = New System.Drawing.Size(160, 20)
        Me.DebugBox.TabIndex = 9
        Me.DebugBox.Text = ""
        Me.DebugBox.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.G7000_BIOSC52)
        Me.GroupBox5.Controls.Add(Me.G7000_BIOSJOPAC)
        Me.GroupBox5.Controls.Add(Me.G7000_BIOS7400)
        Me.GroupBox5.Controls.Add(Me.G7000_BIOS7000)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(72, 104)
        Me.GroupBox5.TabIndex = 7
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Machine"
        '
        'G7000_BIOSC52
        '
        Me.G7000_BIOSC52.Location = New System.Drawing.Point(8, 64)
        Me.G7000_BIOSC52.Name = "G7000_BIOSC52"
        Me.G7000_BIOSC52.Size = New System.Drawing.Size(48, 16)
        Me.G7000_BIOSC52.TabIndex = 3
        Me.G7000_BIOSC52.Text = "C52"
        '
        'G7000_BIOSJOPAC
        '
        Me.G7000_BIOSJOPAC.Location = New System.Drawing.Point(8, 48)
        Me.G7000_BIOSJOPAC.Name = "G7000_BIOSJOPAC"
        Me.G7000_BIOSJOPAC.Size = New System.Drawing.Size(56, 16)
        Me.G7000_BIOSJOPAC.TabIndex = 2
        Me.G7000_BIOSJOPAC.Text = "Jopac"
        '
        'G7000_BIOS7400
        '
        Me.G7000_BIOS7400.Checked = True
        Me.G7000_BIOS7400.Location = New System.Drawing.Point(8, 32)
        Me.G7000_BIOS7400.Name = "G7000_BIOS7400"
        Me.G7000_BIOS7400.Size = New System.Drawing.Size(56, 16)
        Me.G7000_BIOS7400.TabIndex = 1
        Me.G7000_BIOS7400.TabStop = True
        Me.G7000_BIOS7400.Text = "G7400"
        '
        'G7000_BIOS7000
        '
        Me.G7000_BIOS7000.Location = New System.Drawing.Point(8, 16)
        Me.G7000_BIOS7000.Name = "G7000_BIOS7000"
        Me.G7000_BIOS7000.Size = New System.Drawing.Size(56, 16)
        Me.G7000_BIOS7000.TabIndex = 0
        Me.G7000_BIOS7000.Text = "G7000"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.P2Define_Button)
        Me.GroupBox4.Controls.Add(Me.P2_User)
        Me.GroupBox4.Controls.Add(Me.P2_Joy)
        Me.GroupBox4.Controls.Add(Me.P2_Left)
        Me.GroupBox4.Controls.Add(Me.P2_Right)
        Me.GroupBox4.Location = New System.Drawing.Point(184, 16)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(104, 104)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Player 2"
        '
        'P2Define_Button
        '
        Me.P2Define_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2Define_Button.Location = New System.Drawing.Point(8, 80)
        Me.P2Define_Button.Name = "P2Define_Button"
        Me.P2Define_Button.Size = New System.Drawing.Size(88, 16)
        Me.P2Define_Button.TabIndex = 4
        Me.P2Define_Button.Text = "Define"
        '
        'P2_User
        '
        Me.P2_User.Location = New System.Drawing.Point(8, 64)
        Me.P2_User.Name = "P2_User"
        Me.P2_User.Size = New System.Drawing.Size(88, 16)
        Me.P2_User.TabIndex = 3
        Me.P2_User.Text = "User defined"
        '
        'P2_Joy
        '
        Me.P2_Joy.Location = New System.Drawing.Point(8, 48)
        Me.P2_Joy.Name = "P2_Joy"
        Me.P2_Joy.Size = New System.Drawing.Size(64, 16)
        Me.P2_Joy.TabIndex = 2
        Me.P2_Joy.Text = "Joystick"
        '
        'P2_Left
        '
        Me.P2_Left.Checked = True
        Me.P2_Left.Location = New System.Drawing.Point(8, 32)
        Me.P2_Left.Name = "P2_Left"
        Me.P2_Left.Size = New System.Drawing.Size(72, 16)
        Me.P2_Left.TabIndex = 1
        Me.P2_Left.TabStop = True
        Me.P2_Left.Text = "Left Keys"
        '
        'P2_Right
        '
        Me.P2_Right.Location = New System.Drawing.Point(8, 16)
        Me.P2_Right.Name = "P2_Right"
        Me.P2_Right.Size = New System.Drawing.Size(80, 16)
        Me.P2_Right.TabIndex = 0
        Me.P2_Right.Text = "Right Keys"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.P1_User)
        Me.GroupBox3.Controls.Add(Me.P1Define_Button)
        Me.GroupBox3.Controls.Add(Me.P1_Joy)
        Me.GroupBox3.Controls.Add(Me.P1_Left)
        Me.GroupBox3.Controls.Add(Me.P1_Right)
        Me.GroupBox3.Location = New System.Drawing.Point(80, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(104, 104)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Player 1"
        '
        'P1_User
        '
        Me.P1_User.Location = New System.Drawing.Point(8, 64)
        Me.P1_User.Name = "P1_User"
        Me.P1_User.Size = New System.Drawing.Size(88, 16)
        Me.P1_User.TabIndex = 4
        Me.P1_User.Text = "User defined"
        '
        'P1Define_Button
        '
        Me.P1Define_Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1Define_Button.Location = New System.Drawing.Point(8, 80)
        Me.P1Define_Button.Name = "P1Define_Button"
        Me.P1Define_Button.Size = New System.Drawing.Size(88, 16)
        Me.P1Define_Button.TabIndex = 3
        Me.P1Define_Button.Text = "Define"
        '
        'P1_Joy
        '
        Me.P1_Joy.Location = New System.Drawing.Point(8, 48)
        Me.P1_Joy.Name = "P1_Joy"
        Me.P1_Joy.Size = New System.Drawing.Size(64, 16)
        Me.P1_Joy.TabIndex = 2
        Me.P1_Joy.Text = "Joystick"
        '
        'P1_Left
        '
        Me.P1_Left.Location = New System.Drawing.Point(8, 32)
        Me.P1_Left.Name = "P1_Left"
        Me.P1_Left.Size = New System.Drawing.Size(72, 16)
        Me.P1_Left.TabIndex = 1
        Me.P1_Left.Text = "Left Keys"
        '
        'P1_Right
        '
        Me.P1_Right.Checked = True
        Me.P1_Right.Location = New System.Drawing.Point(8, 16)
        Me.P1_Right.Name = "P1_Right"
        Me.P1_Right.Size = New System.Drawing.Size(80, 16)
        Me.P1_Right.TabIndex = 0
        Me.P1_Right.TabStop = True
        Me.P1_Right.Text = "Right Keys"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Screenshot_Path)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Media_Path)
        Me.GroupBox1.Controls.Add(Me.O2EM_Path)
        Me.GroupBox1.Controls.Add(Me.SaveSettingsButton)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 400)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(408, 88)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Paths"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(324, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 20)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = ".."
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(16, 64)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 16)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "Screenshots"
        '
        'Screenshot_Path
        '
        Me.Screenshot_Path.Location = New System.Drawing.Point(88, 60)
        Me.Screenshot_Path.Name = "Screenshot_Path"
        Me.Screenshot_Path.Size = New System.Drawing.Size(228, 20)
        Me.Screenshot_Path.TabIndex = 15
        Me.Screenshot_Path.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Media"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "O2EM"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(324, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 20)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = ".."
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(324, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 20)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = ".."
        '
        'Media_Path
        '
        Me.Media_Path.Location = New System.Drawing.Point(88, 36)
        Me.Media_Path.Name = "Media_Path"
        Me.Media_Path.Size = New System.Drawing.Size(228, 20)
        Me.Media_Path.TabIndex = 8
        Me.Media_Path.Text = ""
        '
        'O2EM_Path
        '
        Me.O2EM_Path.Location = New System.Drawing.Point(88, 12)
        Me.O2EM_Path.Name = "O2EM_Path"
        Me.O2EM_Path.Size = New System.Drawing.Size(228, 20)
        Me.O2EM_Path.TabIndex = 7
        Me.O2EM_Path.Text = ""
        '
        'SaveSettingsButton
        '
        Me.SaveSettingsButton.Location = New System.Drawing.Point(360, 12)
        Me.SaveSettingsButton.Name = "SaveSettingsButton"
        Me.SaveSettingsButton.Size = New System.Drawing.Size(40, 68)
        Me.SaveSettingsButton.TabIndex = 3
        Me.SaveSettingsButton.Text = "Save"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.Label47)
        Me.TabPage7.Controls.Add(Me.Label46)
        Me.TabPage7.Controls.Add(Me.Label45)
        Me.TabPage7.Controls.Add(Me.LinkLabel4)
        Me.TabPage7.Controls.Add(Me.PictureBox4)
        Me.TabPage7.Controls.Add(Me.Label41)
        Me.TabPage7.Controls.Add(Me.LinkLabel3)
        Me.TabPage7.Controls.Add(Me.PictureBox3)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.LinkLabel1)
        Me.TabPage7.Controls.Add(Me.Label37)
        Me.TabPage7.Controls.Add(Me.Label36)
        Me.TabPage7.Controls.Add(Me.Label35)
        Me.TabPage7.Controls.Add(Me.LinkLabel2)
        Me.TabPage7.Controls.Add(Me.Label30)
        Me.TabPage7.Controls.Add(Me.Label29)
        Me.TabPage7.Controls.Add(Me.PictureBox2)
        Me.TabPage7.Controls.Add(Me.PictureBox1)
        Me.TabPage7.Controls.Add(Me.TVB_LOGO)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(424, 494)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "About"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Location = New System.Drawing.Point(8, 232)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(408, 3)
        Me.Label47.TabIndex = 24
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(160, 400)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(136, 16)
        Me.Label46.TabIndex = 23
        Me.Label46.Text = "O2/Videopac Archive"
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(88, 384)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(280, 16)
        Me.Label45.TabIndex = 22
        Me.Label45.Text = "Original manual text used with permission from Archivist's"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.Location = New System.Drawing.Point(160, 464)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(112, 16)
        Me.LinkLabel4.TabIndex = 21
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "http://www.archive.example"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(32, 416)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(350, 46)
        Me.PictureBox4.TabIndex = 20
        Me.PictureBox4.TabStop = False
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(56, 256)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(104, 16)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "This front-end uses:"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Location = New System.Drawing.Point(32, 344)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(144, 16)
        Me.LinkLabel3.TabIndex = 18
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "http://o2em.sourceforge.net"
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 296)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(184, 44)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 17
        Me.PictureBox3.TabStop = False
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(232, 272)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(168, 16)
        Me.Label31.TabIndex = 16
        Me.Label31.Text = "(for videopac infos and pictures)"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(248, 344)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(128, 16)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.videopac.org"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(136, 136)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(248, 16)
        Me.Label37.TabIndex = 14
        Me.Label37.Text = "V.0.87RC9 / 12.3.2007"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(136, 120)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(240, 16)
        Me.Label36.TabIndex = 13
        Me.Label36.Text = "Jan Example"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(48, 136)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(72, 16)
        Me.Label35.TabIndex = 12
        Me.Label35.Text = "Release:"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(144, 208)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(144, 16)
        Me.LinkLabel2.TabIndex = 11
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "http://www.tvb-home.example/tvb"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(48, 120)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 16)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Developed by:"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(232, 256)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(176, 16)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Special thanks to Tom Sample"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(8, 160)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(408, 42)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(200, 296)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(215, 44)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'TVB_LOGO
        '
        Me.TVB_LOGO.Image = CType(resources.GetObject("TVB_LOGO.Image"), System.Drawing.Image)
        Me.TVB_LOGO.Location = New System.Drawing.Point(48, 16)
        Me.TVB_LOGO.Name = "TVB_LOGO"
        Me.TVB_LOGO.Size = New System.Drawing.Size(328, 102)
        Me.TVB_LOGO.TabIndex = 3
        Me.TVB_LOGO.TabStop = False
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'LaunchGameButton
        '
        Me.LaunchGameButton.Location = New System.Drawing.Point(8, 496)
        Me.LaunchGameButton.Name = "LaunchGameButton"
        Me.LaunchGameButton.Size = New System.Drawing.Size(216, 32)
        Me.LaunchGameButton.TabIndex = 6
        Me.LaunchGameButton.Text = "Launch Game"
        '
        'hidden_new_game
        '
        Me.hidden_new_game.Location = New System.Drawing.Point(16, 16)
        Me.hidden_new_game.Name = "hidden_new_game"
        Me.hidden_new_game.Size = New System.Drawing.Size(88, 16)
        Me.hidden_new_game.TabIndex = 7
        Me.hidden_new_game.Text = "no"
        Me.hidden_new_game.Visible = False
        '
        'CollapseAllButton
        '
        Me.CollapseAllButton.Location = New System.Drawing.Point(224, 496)
        Me.CollapseAllButton.Name = "CollapseAllButton"
        Me.CollapseAllButton.Size = New System.Drawing.Size(24, 32)
        Me.CollapseAllButton.TabIndex = 8
        Me.CollapseAllButton.Text = "<"
        '
        'ExpandAllButton
        '
        Me.ExpandAllButton.Location = New System.Drawing.Point(248, 496)
        Me.ExpandAllButton.Name = "ExpandAllButton"
        Me.ExpandAllButton.Size = New System.Drawing.Size(24, 32)
        Me.ExpandAllButton.TabIndex = 9
        Me.ExpandAllButton.Text = ">"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.XLS_Button)
        Me.GroupBox11.Controls.Add(Me.Button4)
        Me.GroupBox11.Controls.Add(Me.ChangeDBButton)
        Me.GroupBox11.Location = New System.Drawing.Point(720, 40)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(192, 80)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Options"
        '
        'XLS_Button
        '
        Me.XLS_Button.Location = New System.Drawing.Point(16, 48)
        Me.XLS_Button.Name = "XLS_Button"
        Me.XLS_Button.Size = New System.Drawing.Size(160, 24)
        Me.XLS_Button.TabIndex = 2
        Me.XLS_Button.Text = "Create Excel Sheet"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(88, 16)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(88, 24)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Scan binaries"
        '
        'ChangeDBButton
        '
        Me.ChangeDBButton.Location = New System.Drawing.Point(16, 16)
        Me.ChangeDBButton.Name = "ChangeDBButton"
        Me.ChangeDBButton.Size = New System.Drawing.Size(72, 24)
        Me.ChangeDBButton.TabIndex = 0
        Me.ChangeDBButton.Text = "Change DB"
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(728, 8)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(184, 24)
        Me.Label42.TabIndex = 11
        Me.Label42.Text = "Expert Settings"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'scan_result_label
        '
        Me.scan_result_label.Location = New System.Drawing.Point(96, 32)
        Me.scan_result_label.Name = "scan_result_label"
        Me.scan_result_label.Size = New System.Drawing.Size(56, 16)
        Me.scan_result_label.TabIndex = 2
        '
        'file_count_label
        '
        Me.file_count_label.Location = New System.Drawing.Point(96, 16)
        Me.file_count_label.Name = "file_count_label"
        Me.file_count_label.Size = New System.Drawing.Size(56, 16)
        Me.file_count_label.TabIndex = 3
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(16, 16)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 16)
        Me.Label43.TabIndex = 4
        Me.Label43.Text = "Files:"
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(16, 32)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(64, 16)
        Me.Label44.TabIndex = 5
        Me.Label44.Text = "CRC found:"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.Label44)
        Me.GroupBox12.Controls.Add(Me.file_count_label)
        Me.GroupBox12.Controls.Add(Me.scan_result_label)
        Me.GroupBox12.Location = New System.Drawing.Point(720, 472)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox12.TabIndex = 12
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Scan result"
        Me.GroupBox12.Visible = False
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.dis_flat_radio)
        Me.GroupBox13.Controls.Add(Me.dis_hier_radio)
        Me.GroupBox13.Location = New System.Drawing.Point(720, 296)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox13.TabIndex = 13
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Extended Display Options"
        '
        'dis_flat_radio
        '
        Me.dis_flat_radio.Location = New System.Drawing.Point(16, 32)
        Me.dis_flat_radio.Name = "dis_flat_radio"
        Me.dis_flat_radio.Size = New System.Drawing.Size(112, 16)
        Me.dis_flat_radio.TabIndex = 1
        Me.dis_flat_radio.Text = "Flat style"
        '
        'dis_hier_radio
        '
        Me.dis_hier_radio.Checked = True
        Me.dis_hier_radio.Location = New System.Drawing.Point(16, 16)
        Me.dis_hier_radio.Name = "dis_hier_radio"
        Me.dis_hier_radio.Size = New System.Drawing.Size(112, 16)
        Me.dis_hier_radio.TabIndex = 0
        Me.dis_hier_radio.TabStop = True
        Me.dis_hier_radio.Text = "Hierarchical style"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.CheckBox7)
        Me.GroupBox14.Controls.Add(Me.CheckBox6)
        Me.GroupBox14.Controls.Add(Me.CheckBox5)
        Me.GroupBox14.Controls.Add(Me.CheckBox4)
        Me.GroupBox14.Controls.Add(Me.CheckBox3)
        Me.GroupBox14.Controls.Add(Me.CheckBox2)
        Me.GroupBox14.Controls.Add(Me.CheckBox1)
        Me.GroupBox14.Controls.Add(Me.ExportButton)
        Me.GroupBox14.Controls.Add(Me.RecordsImport_Check)
        Me.GroupBox14.Controls.Add(Me.ManualImport_Check)
        Me.GroupBox14.Controls.Add(Me.ImportButton)
        Me.GroupBox14.Location = New System.Drawing.Point(720, 120)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(192, 176)
        Me.GroupBox14.TabIndex = 14
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Database Import / Export"
        '
        'CheckBox7
        '
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Location = New System.Drawing.Point(104, 96)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox7.TabIndex = 10
        Me.CheckBox7.Text = "Release"
        '
        'CheckBox6
        '
        Me.CheckBox6.Enabled = False
        Me.CheckBox6.Location = New System.Drawing.Point(104, 72)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox6.TabIndex = 9
        Me.CheckBox6.Text = "Rarity"
        '
        'CheckBox5
        '
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Location = New System.Drawing.Point(16, 120)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox5.TabIndex = 8
        Me.CheckBox5.Text = "Product Nr."
        '
        'CheckBox4
        '
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Location = New System.Drawing.Point(16, 96)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox4.TabIndex = 7
        Me.CheckBox4.Text = "Last Ebay"
        '
        'CheckBox3
        '
        Me.CheckBox3.Enabled = False
        Me.CheckBox3.Location = New System.Drawing.Point(16, 72)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox3.TabIndex = 6
        Me.CheckBox3.Text = "UK Guide"
        '
        'CheckBox2
        '
        Me.CheckBox2.Enabled = False
        Me.CheckBox2.Location = New System.Drawing.Point(104, 24)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Description"
        '
        'CheckBox1
        '
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(104, 48)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(80, 16)
        Me.CheckBox1.TabIndex = 4
        Me.CheckBox1.Text = "Collecting"
        '
        'ExportButton
        '
        Me.ExportButton.Enabled = False
        Me.ExportButton.Location = New System.Drawing.Point(96, 144)
        Me.ExportButton.Name = "ExportButton"
        Me.ExportButton.Size = New System.Drawing.Size(80, 24)
        Me.ExportButton.TabIndex = 3
        Me.ExportButton.Text = "Export"
        '
        'RecordsImport_Check
        '
        Me.RecordsImport_Check.Enabled = False
        Me.RecordsImport_Check.Location = New System.Drawing.Point(16, 48)
        Me.RecordsImport_Check.Name = "RecordsImport_Check"
        Me.RecordsImport_Check.Size = New System.Drawing.Size(80, 16)
        Me.RecordsImport_Check.TabIndex = 2
        Me.RecordsImport_Check.Text = "Highscore"
        '
        'ManualImport_Check
        '
        Me.ManualImport_Check.Location = New System.Drawing.Point(16, 24)
        Me.ManualImport_Check.Name = "ManualImport_Check"
        Me.ManualImport_Check.Size = New System.Drawing.Size(64, 16)
        Me.ManualImport_Check.TabIndex = 1
        Me.ManualImport_Check.Text = "Manual"
        '
        'ImportButton
        '
        Me.ImportButton.Location = New System.Drawing.Point(16, 144)
        Me.ImportButton.Name = "ImportButton"
        Me.ImportButton.Size = New System.Drawing.Size(80, 24)
        Me.ImportButton.TabIndex = 0
        Me.ImportButton.Text = "Import"
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Radio800)
        Me.GroupBox15.Controls.Add(Me.Radio1024)
        Me.GroupBox15.Location = New System.Drawing.Point(720, 352)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(192, 56)
        Me.GroupBox15.TabIndex = 15
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "TVB optimized for"
        '
        'Radio800
        '
        Me.Radio800.Location = New System.Drawing.Point(16, 32)
        Me.Radio800.Name = "Radio800"
        Me.Radio800.Size = New System.Drawing.Size(112, 16)
        Me.Radio800.TabIndex = 1
        Me.Radio800.Text = "800 x 600"
        '
        'Radio1024
        '
        Me.Radio1024.Checked = True
        Me.Radio1024.Location = New System.Drawing.Point(16, 16)
        Me.Radio1024.Name = "Radio1024"
        Me.Radio1024.Size = New System.Drawing.Size(112, 16)
        Me.Radio1024.TabIndex = 0
        Me.Radio1024.TabStop = True
        Me.Radio1024.Text = "1024 x 768"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.o2emversion_box)
        Me.GroupBox16.Location = New System.Drawing.Point(720, 416)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(192, 48)
        Me.GroupBox16.TabIndex = 16
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "O2EM Version"
        '
        'o2emversion_box
        '
        Me.o2emversion_box.Location = New System.Drawing.Point(8, 16)
        Me.o2emversion_box.Name = "o2emversion_box"
        Me.o2emversion_box.Size = New System.Drawing.Size(112, 20)
        Me.o2emversion_box.TabIndex = 0
        Me.o2emversion_box.Text = ""
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(919, 533)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.GroupBox15)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.ExpandAllButton)
        Me.Controls.Add(Me.CollapseAllButton)
        Me.Controls.Add(Me.hidden_new_game)
        Me.Controls.Add(Me.LaunchGameButton)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TreeView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.Text = "The Videopac Base"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        CType(Me.AxWebBrowser2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.G7000_SPEED, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G7000_VVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G7000_Volume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.G7000_WSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region


End Class
