Partial Class FrmDuoMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDuoMain))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.KuvasuhdeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkaalattuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlkuperäinenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenytettyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IrrotaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuljeTiedostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TiedostoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvaaTiedosto1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvaaTiedosto2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AvaaTallennuskansioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LopetaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MuokkaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AsetuksetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaappauslaitteetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PakkaaTallenteetLennostaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserInterfaceLanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NäytäToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NäytäKokonaanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PuolitaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToimintoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToistoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TallennusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MuokkausToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LähetysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerkkomediaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpettajaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MuuLähdeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OhjeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NäytäOhjeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TietojaOhjelmastaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TeknisiäTietojaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.LicensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoGrabber2 = New VidGrab.VideoGrabber()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkaalattuToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlkupToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.VenytettyToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KokoRuutuEscPalauttaaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuljeTiedostoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.chkSync = New System.Windows.Forms.CheckBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnOpenfile1 = New System.Windows.Forms.Button()
        Me.btnOpenfile2 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.lblDuration1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblDuration2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtnAV = New System.Windows.Forms.RadioButton()
        Me.rbtnVideo = New System.Windows.Forms.RadioButton()
        Me.rbtnAudio = New System.Windows.Forms.RadioButton()
        Me.chkSyncRec = New System.Windows.Forms.CheckBox()
        Me.VU1l = New System.Windows.Forms.Panel()
        Me.trkVol1 = New System.Windows.Forms.TrackBar()
        Me.trkVol2 = New System.Windows.Forms.TrackBar()
        Me.lblStreamURL = New System.Windows.Forms.Label()
        Me.rbtnStreamav = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnStreamv = New System.Windows.Forms.RadioButton()
        Me.rbtnStreama = New System.Windows.Forms.RadioButton()
        Me.lblClientcount = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkVisible = New System.Windows.Forms.CheckBox()
        Me.chkMirror = New System.Windows.Forms.CheckBox()
        Me.chkMixaudio = New System.Windows.Forms.CheckBox()
        Me.chkOverlay = New System.Windows.Forms.CheckBox()
        Me.trkVol1a = New System.Windows.Forms.TrackBar()
        Me.trkVol2a = New System.Windows.Forms.TrackBar()
        Me.trkPipsize = New System.Windows.Forms.TrackBar()
        Me.btnCleartext = New System.Windows.Forms.Button()
        Me.btnLopeta = New System.Windows.Forms.Button()
        Me.btnWincap = New System.Windows.Forms.Button()
        Me.chkPauseboth = New System.Windows.Forms.CheckBox()
        Me.textOverlay = New System.Windows.Forms.TextBox()
        Me.chkScreencapture = New System.Windows.Forms.CheckBox()
        Me.btnMute1 = New System.Windows.Forms.Button()
        Me.btnPlayslow1 = New System.Windows.Forms.Button()
        Me.btnPlay1 = New System.Windows.Forms.Button()
        Me.btnPause1 = New System.Windows.Forms.Button()
        Me.btnPlusv1 = New System.Windows.Forms.Button()
        Me.btnGotransmit = New System.Windows.Forms.Button()
        Me.btnStop1 = New System.Windows.Forms.Button()
        Me.btnMute2 = New System.Windows.Forms.Button()
        Me.btnPause2 = New System.Windows.Forms.Button()
        Me.btnPlusv2 = New System.Windows.Forms.Button()
        Me.btnPlay2 = New System.Windows.Forms.Button()
        Me.btnPlayslow2 = New System.Windows.Forms.Button()
        Me.btnStop2 = New System.Windows.Forms.Button()
        Me.btnMute2a = New System.Windows.Forms.Button()
        Me.btnPause2a = New System.Windows.Forms.Button()
        Me.btnPlusv2a = New System.Windows.Forms.Button()
        Me.btnPlay2a = New System.Windows.Forms.Button()
        Me.btnPlayslow2a = New System.Windows.Forms.Button()
        Me.btnStop2a = New System.Windows.Forms.Button()
        Me.btnMute1a = New System.Windows.Forms.Button()
        Me.btnCapture = New System.Windows.Forms.Button()
        Me.btnStoprec = New System.Windows.Forms.Button()
        Me.btnPauserec = New System.Windows.Forms.Button()
        Me.chkPip = New System.Windows.Forms.CheckBox()
        Me.btnPlaytrim = New System.Windows.Forms.Button()
        Me.btnPause = New System.Windows.Forms.Button()
        Me.btnStop = New System.Windows.Forms.Button()
        Me.btnPause2b = New System.Windows.Forms.Button()
        Me.btnPlay2b = New System.Windows.Forms.Button()
        Me.btnStop2b = New System.Windows.Forms.Button()
        Me.chkWindowcapture = New System.Windows.Forms.CheckBox()
        Me.chkPoistavideo = New System.Windows.Forms.CheckBox()
        Me.chkPoistaaanet = New System.Windows.Forms.CheckBox()
        Me.chkRechidden = New System.Windows.Forms.CheckBox()
        Me.pbMin = New System.Windows.Forms.PictureBox()
        Me.pbMax = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.btnPlayTransmit = New System.Windows.Forms.Button()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statuslabel1a = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuslabel1b = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.statuslabel2a = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuslabel2b = New System.Windows.Forms.ToolStripStatusLabel()
        Me.VideoGrabber1 = New VidGrab.VideoGrabber()
        Me.Tabcontrol1 = New System.Windows.Forms.TabControl()
        Me.tabPlay = New System.Windows.Forms.TabPage()
        Me.tabCapture = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblPipsize = New System.Windows.Forms.Label()
        Me.tabTrim = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnResTrim = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnTallenna = New System.Windows.Forms.Button()
        Me.lblKestoaika = New System.Windows.Forms.Label()
        Me.btnSetstart = New System.Windows.Forms.Button()
        Me.lblLoppuaika = New System.Windows.Forms.Label()
        Me.lblAlkuaika = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.tabSend = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbtnScreenSource = New System.Windows.Forms.RadioButton()
        Me.rbtnVideoSource = New System.Windows.Forms.RadioButton()
        Me.rbtnFileSource = New System.Windows.Forms.RadioButton()
        Me.textClients = New System.Windows.Forms.TextBox()
        Me.lblSaving = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.pictAudio1 = New System.Windows.Forms.PictureBox()
        Me.pictAudio = New System.Windows.Forms.PictureBox()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.panel6 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trkVol1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVol2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.trkVol1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkVol2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trkPipsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.Tabcontrol1.SuspendLayout()
        Me.tabPlay.SuspendLayout()
        Me.tabCapture.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabTrim.SuspendLayout()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSend.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pictAudio1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KuvasuhdeToolStripMenuItem, Me.IrrotaToolStripMenuItem, Me.SuljeTiedostoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(214, 70)
        '
        'KuvasuhdeToolStripMenuItem
        '
        Me.KuvasuhdeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkaalattuToolStripMenuItem, Me.AlkuperäinenToolStripMenuItem, Me.VenytettyToolStripMenuItem})
        Me.KuvasuhdeToolStripMenuItem.Name = "KuvasuhdeToolStripMenuItem"
        Me.KuvasuhdeToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.KuvasuhdeToolStripMenuItem.Text = "Kuvasuhde"
        '
        'SkaalattuToolStripMenuItem
        '
        Me.SkaalattuToolStripMenuItem.Checked = True
        Me.SkaalattuToolStripMenuItem.CheckOnClick = True
        Me.SkaalattuToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SkaalattuToolStripMenuItem.Name = "SkaalattuToolStripMenuItem"
        Me.SkaalattuToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.SkaalattuToolStripMenuItem.Text = "Skaalattu"
        '
        'AlkuperäinenToolStripMenuItem
        '
        Me.AlkuperäinenToolStripMenuItem.CheckOnClick = True
        Me.AlkuperäinenToolStripMenuItem.Name = "AlkuperäinenToolStripMenuItem"
        Me.AlkuperäinenToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.AlkuperäinenToolStripMenuItem.Text = "Alkuperäinen"
        '
        'VenytettyToolStripMenuItem
        '
        Me.VenytettyToolStripMenuItem.CheckOnClick = True
        Me.VenytettyToolStripMenuItem.Name = "VenytettyToolStripMenuItem"
        Me.VenytettyToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.VenytettyToolStripMenuItem.Text = "Venytetty"
        '
        'IrrotaToolStripMenuItem
        '
        Me.IrrotaToolStripMenuItem.Name = "IrrotaToolStripMenuItem"
        Me.IrrotaToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.IrrotaToolStripMenuItem.Text = "Koko ruutu (Esc palauttaa)"
        '
        'SuljeTiedostoToolStripMenuItem
        '
        Me.SuljeTiedostoToolStripMenuItem.Name = "SuljeTiedostoToolStripMenuItem"
        Me.SuljeTiedostoToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.SuljeTiedostoToolStripMenuItem.Text = "Sulje tiedosto"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackgroundImage = CType(resources.GetObject("MenuStrip1.BackgroundImage"), System.Drawing.Image)
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TiedostoToolStripMenuItem, Me.MuokkaaToolStripMenuItem, Me.NäytäToolStripMenuItem, Me.ToimintoToolStripMenuItem, Me.VerkkomediaToolStripMenuItem, Me.OhjeToolStripMenuItem})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(119, 2)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(6, 1, 0, 1)
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MenuStrip1.Size = New System.Drawing.Size(378, 19)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TiedostoToolStripMenuItem
        '
        Me.TiedostoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AvaaTiedosto1ToolStripMenuItem, Me.AvaaTiedosto2ToolStripMenuItem, Me.ToolStripSeparator2, Me.AvaaTallennuskansioToolStripMenuItem, Me.ToolStripSeparator3, Me.LopetaToolStripMenuItem})
        Me.TiedostoToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.TiedostoToolStripMenuItem.Name = "TiedostoToolStripMenuItem"
        Me.TiedostoToolStripMenuItem.Size = New System.Drawing.Size(63, 17)
        Me.TiedostoToolStripMenuItem.Text = "Tiedosto"
        '
        'AvaaTiedosto1ToolStripMenuItem
        '
        Me.AvaaTiedosto1ToolStripMenuItem.Name = "AvaaTiedosto1ToolStripMenuItem"
        Me.AvaaTiedosto1ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AvaaTiedosto1ToolStripMenuItem.Text = "Avaa tiedosto 1..."
        '
        'AvaaTiedosto2ToolStripMenuItem
        '
        Me.AvaaTiedosto2ToolStripMenuItem.Name = "AvaaTiedosto2ToolStripMenuItem"
        Me.AvaaTiedosto2ToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AvaaTiedosto2ToolStripMenuItem.Text = "Avaa tiedosto 2..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(194, 6)
        '
        'AvaaTallennuskansioToolStripMenuItem
        '
        Me.AvaaTallennuskansioToolStripMenuItem.Name = "AvaaTallennuskansioToolStripMenuItem"
        Me.AvaaTallennuskansioToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.AvaaTallennuskansioToolStripMenuItem.Text = "Näytä tallennuskansio..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(194, 6)
        '
        'LopetaToolStripMenuItem
        '
        Me.LopetaToolStripMenuItem.Name = "LopetaToolStripMenuItem"
        Me.LopetaToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.LopetaToolStripMenuItem.Text = "Lopeta"
        '
        'MuokkaaToolStripMenuItem
        '
        Me.MuokkaaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AsetuksetToolStripMenuItem, Me.KaappauslaitteetToolStripMenuItem, Me.PakkaaTallenteetLennostaToolStripMenuItem, Me.StopToolStripMenuItem, Me.UserInterfaceLanguageToolStripMenuItem})
        Me.MuokkaaToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.MuokkaaToolStripMenuItem.Name = "MuokkaaToolStripMenuItem"
        Me.MuokkaaToolStripMenuItem.Size = New System.Drawing.Size(67, 17)
        Me.MuokkaaToolStripMenuItem.Text = "Muokkaa"
        '
        'AsetuksetToolStripMenuItem
        '
        Me.AsetuksetToolStripMenuItem.Name = "AsetuksetToolStripMenuItem"
        Me.AsetuksetToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.AsetuksetToolStripMenuItem.Text = "Asetukset..."
        '
        'KaappauslaitteetToolStripMenuItem
        '
        Me.KaappauslaitteetToolStripMenuItem.Enabled = False
        Me.KaappauslaitteetToolStripMenuItem.Name = "KaappauslaitteetToolStripMenuItem"
        Me.KaappauslaitteetToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.KaappauslaitteetToolStripMenuItem.Text = "Kaappauslaitteet..."
        '
        'PakkaaTallenteetLennostaToolStripMenuItem
        '
        Me.PakkaaTallenteetLennostaToolStripMenuItem.Name = "PakkaaTallenteetLennostaToolStripMenuItem"
        Me.PakkaaTallenteetLennostaToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.PakkaaTallenteetLennostaToolStripMenuItem.Text = "Pakkaa tallenteet lennosta"
        '
        'StopToolStripMenuItem
        '
        Me.StopToolStripMenuItem.Name = "StopToolStripMenuItem"
        Me.StopToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.StopToolStripMenuItem.Text = "Stop!"
        '
        'UserInterfaceLanguageToolStripMenuItem
        '
        Me.UserInterfaceLanguageToolStripMenuItem.Name = "UserInterfaceLanguageToolStripMenuItem"
        Me.UserInterfaceLanguageToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.UserInterfaceLanguageToolStripMenuItem.Text = "User interface language"
        '
        'NäytäToolStripMenuItem
        '
        Me.NäytäToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NäytäKokonaanToolStripMenuItem, Me.PuolitaToolStripMenuItem})
        Me.NäytäToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.NäytäToolStripMenuItem.Name = "NäytäToolStripMenuItem"
        Me.NäytäToolStripMenuItem.Size = New System.Drawing.Size(48, 17)
        Me.NäytäToolStripMenuItem.Text = "Näytä"
        '
        'NäytäKokonaanToolStripMenuItem
        '
        Me.NäytäKokonaanToolStripMenuItem.Checked = True
        Me.NäytäKokonaanToolStripMenuItem.CheckOnClick = True
        Me.NäytäKokonaanToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NäytäKokonaanToolStripMenuItem.Name = "NäytäKokonaanToolStripMenuItem"
        Me.NäytäKokonaanToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.NäytäKokonaanToolStripMenuItem.Text = "Näytä kokonaan"
        '
        'PuolitaToolStripMenuItem
        '
        Me.PuolitaToolStripMenuItem.CheckOnClick = True
        Me.PuolitaToolStripMenuItem.Name = "PuolitaToolStripMenuItem"
        Me.PuolitaToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.PuolitaToolStripMenuItem.Text = "Näytä puoliksi"
        '
        'ToimintoToolStripMenuItem
        '
        Me.ToimintoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToistoToolStripMenuItem, Me.TallennusToolStripMenuItem, Me.MuokkausToolStripMenuItem, Me.LähetysToolStripMenuItem})
        Me.ToimintoToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.ToimintoToolStripMenuItem.Name = "ToimintoToolStripMenuItem"
        Me.ToimintoToolStripMenuItem.Size = New System.Drawing.Size(64, 17)
        Me.ToimintoToolStripMenuItem.Text = "Toiminto"
        '
        'ToistoToolStripMenuItem
        '
        Me.ToistoToolStripMenuItem.Checked = True
        Me.ToistoToolStripMenuItem.CheckOnClick = True
        Me.ToistoToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToistoToolStripMenuItem.Name = "ToistoToolStripMenuItem"
        Me.ToistoToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.ToistoToolStripMenuItem.Text = "Toisto"
        '
        'TallennusToolStripMenuItem
        '
        Me.TallennusToolStripMenuItem.CheckOnClick = True
        Me.TallennusToolStripMenuItem.Name = "TallennusToolStripMenuItem"
        Me.TallennusToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.TallennusToolStripMenuItem.Text = "Tallennus"
        '
        'MuokkausToolStripMenuItem
        '
        Me.MuokkausToolStripMenuItem.Name = "MuokkausToolStripMenuItem"
        Me.MuokkausToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.MuokkausToolStripMenuItem.Text = "Muokkaus"
        '
        'LähetysToolStripMenuItem
        '
        Me.LähetysToolStripMenuItem.CheckOnClick = True
        Me.LähetysToolStripMenuItem.Name = "LähetysToolStripMenuItem"
        Me.LähetysToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.LähetysToolStripMenuItem.Text = "Lähetys"
        '
        'VerkkomediaToolStripMenuItem
        '
        Me.VerkkomediaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpettajaToolStripMenuItem, Me.MuuLähdeToolStripMenuItem})
        Me.VerkkomediaToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.VerkkomediaToolStripMenuItem.Name = "VerkkomediaToolStripMenuItem"
        Me.VerkkomediaToolStripMenuItem.Size = New System.Drawing.Size(86, 17)
        Me.VerkkomediaToolStripMenuItem.Text = "Verkkomedia"
        '
        'OpettajaToolStripMenuItem
        '
        Me.OpettajaToolStripMenuItem.Name = "OpettajaToolStripMenuItem"
        Me.OpettajaToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.OpettajaToolStripMenuItem.Text = "Opettaja"
        '
        'MuuLähdeToolStripMenuItem
        '
        Me.MuuLähdeToolStripMenuItem.Name = "MuuLähdeToolStripMenuItem"
        Me.MuuLähdeToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.MuuLähdeToolStripMenuItem.Text = "Muu lähde..."
        '
        'OhjeToolStripMenuItem
        '
        Me.OhjeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NäytäOhjeToolStripMenuItem, Me.ToolStripSeparator1, Me.TietojaOhjelmastaToolStripMenuItem, Me.TeknisiäTietojaToolStripMenuItem, Me.ToolStripSeparator4, Me.LicensesToolStripMenuItem})
        Me.OhjeToolStripMenuItem.ForeColor = System.Drawing.Color.LightGray
        Me.OhjeToolStripMenuItem.Name = "OhjeToolStripMenuItem"
        Me.OhjeToolStripMenuItem.Size = New System.Drawing.Size(44, 17)
        Me.OhjeToolStripMenuItem.Text = "Ohje"
        '
        'NäytäOhjeToolStripMenuItem
        '
        Me.NäytäOhjeToolStripMenuItem.Name = "NäytäOhjeToolStripMenuItem"
        Me.NäytäOhjeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NäytäOhjeToolStripMenuItem.Text = "Näytä Ohje"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(148, 6)
        '
        'TietojaOhjelmastaToolStripMenuItem
        '
        Me.TietojaOhjelmastaToolStripMenuItem.Name = "TietojaOhjelmastaToolStripMenuItem"
        Me.TietojaOhjelmastaToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TietojaOhjelmastaToolStripMenuItem.Text = "Tietoja DUOsta"
        '
        'TeknisiäTietojaToolStripMenuItem
        '
        Me.TeknisiäTietojaToolStripMenuItem.Name = "TeknisiäTietojaToolStripMenuItem"
        Me.TeknisiäTietojaToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TeknisiäTietojaToolStripMenuItem.Text = "Teknisiä tietoja"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(148, 6)
        '
        'LicensesToolStripMenuItem
        '
        Me.LicensesToolStripMenuItem.Name = "LicensesToolStripMenuItem"
        Me.LicensesToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.LicensesToolStripMenuItem.Text = "Licenses..."
        '
        'VideoGrabber2
        '
        Me.VideoGrabber2.AdjustOverlayAspectRatio = True
        Me.VideoGrabber2.AdjustPixelAspectRatio = True
        Me.VideoGrabber2.Aero = VidGrab.TAero.Level0
        Me.VideoGrabber2.AnalogVideoStandard = -1
        Me.VideoGrabber2.ApplicationPriority = VidGrab.TApplicationPriority.Normal
        Me.VideoGrabber2.ASFAudioBitRate = -1
        Me.VideoGrabber2.ASFAudioChannels = -1
        Me.VideoGrabber2.ASFBufferWindow = -1
        Me.VideoGrabber2.ASFDeinterlaceMode = VidGrab.TASFDeinterlaceMode.Inverse_Telecine
        Me.VideoGrabber2.ASFFixedFrameRate = True
        Me.VideoGrabber2.ASFMediaServerPublishingPoint = ""
        Me.VideoGrabber2.ASFMediaServerRemovePublishingPointAfterDisconnect = False
        Me.VideoGrabber2.ASFMediaServerTemplatePublishingPoint = ""
        Me.VideoGrabber2.ASFNetworkMaxUsers = 35
        Me.VideoGrabber2.ASFNetworkPort = 0
        Me.VideoGrabber2.ASFProfile = -1
        Me.VideoGrabber2.ASFProfileFromCustomFile = ""
        Me.VideoGrabber2.ASFProfileVersion = VidGrab.TASFProfileVersion.Profile8
        Me.VideoGrabber2.ASFVideoBitRate = -1
        Me.VideoGrabber2.ASFVideoFrameRate = CType(0, Double)
        Me.VideoGrabber2.ASFVideoHeight = -1
        Me.VideoGrabber2.ASFVideoMaxKeyFrameSpacing = -1
        Me.VideoGrabber2.ASFVideoQuality = 80
        Me.VideoGrabber2.ASFVideoWidth = -1
        Me.VideoGrabber2.AspectRatioToUse = -1.0R
        Me.VideoGrabber2.AssociateAudioAndVideoDevices = False
        Me.VideoGrabber2.AudioBalance = 0
        Me.VideoGrabber2.AudioChannelRenderMode = VidGrab.TAudioChannelRenderMode.Mono
        Me.VideoGrabber2.AudioCompressor = 0
        Me.VideoGrabber2.AudioDevice = -1
        Me.VideoGrabber2.AudioDeviceRendering = False
        Me.VideoGrabber2.AudioFormat = VidGrab.TAudioFormat.slin_ulaw_8
        Me.VideoGrabber2.AudioInput = -1
        Me.VideoGrabber2.AudioInputBalance = 0
        Me.VideoGrabber2.AudioInputLevel = 65535
        Me.VideoGrabber2.AudioInputMono = False
        Me.VideoGrabber2.AudioPeakEvent = False
        Me.VideoGrabber2.AudioRecording = False
        Me.VideoGrabber2.AudioRenderer = -1
        Me.VideoGrabber2.AudioSource = VidGrab.TAudioSource.Capture
        Me.VideoGrabber2.AudioStreamNumber = -1
        Me.VideoGrabber2.AudioSyncAdjustment = 0
        Me.VideoGrabber2.AudioSyncAdjustmentEnabled = False
        Me.VideoGrabber2.AudioVolume = 32767
        Me.VideoGrabber2.AutoConnectRelatedPins = True
        Me.VideoGrabber2.AutoFileName = VidGrab.TAutoFileName.Auto_Increment_Six_Digits_Padded
        Me.VideoGrabber2.AutoFileNameMinDigits = 6
        Me.VideoGrabber2.AutoFilePrefix = "SignLab_"
        Me.VideoGrabber2.AutoRefreshPreview = False
        Me.VideoGrabber2.AutoStartPlayer = False
        Me.VideoGrabber2.AVIDurationUpdated = True
        Me.VideoGrabber2.AVIFormatOpenDML = True
        Me.VideoGrabber2.AVIFormatOpenDMLCompatibilityIndex = True
        Me.VideoGrabber2.BackColor = System.Drawing.Color.DarkGray
        Me.VideoGrabber2.BackgroundColor = 0
        Me.VideoGrabber2.BufferCount = -1
        Me.VideoGrabber2.BurstCount = 3
        Me.VideoGrabber2.BurstInterval = 0
        Me.VideoGrabber2.BurstMode = False
        Me.VideoGrabber2.BurstType = VidGrab.TFrameCaptureDest.memory_burst
        Me.VideoGrabber2.BusyCursor = VidGrab.TCursors.Starting_Cursor
        Me.VideoGrabber2.CameraControlSettings = True
        Me.VideoGrabber2.CaptureFileExt = ""
        Me.VideoGrabber2.ColorKey = 1048592
        Me.VideoGrabber2.ColorKeyEnabled = False
        Me.VideoGrabber2.CompressionMode = VidGrab.TCompressionMode.Windows_Media_One_Pass
        Me.VideoGrabber2.CompressionType = VidGrab.TCompressionType.One_Pass_VBR___Windows_Media_Video
        Me.VideoGrabber2.ContextMenuStrip = Me.ContextMenuStrip2
        Me.VideoGrabber2.Cropping_Enabled = False
        Me.VideoGrabber2.Cropping_Height = 120
        Me.VideoGrabber2.Cropping_Outbounds = True
        Me.VideoGrabber2.Cropping_Width = 160
        Me.VideoGrabber2.Cropping_X = 0
        Me.VideoGrabber2.Cropping_Y = 0
        Me.VideoGrabber2.Cropping_Zoom = 1.0R
        Me.VideoGrabber2.Display_Active = True
        Me.VideoGrabber2.Display_AlphaBlendEnabled = False
        Me.VideoGrabber2.Display_AlphaBlendValue = 180
        Me.VideoGrabber2.Display_AspectRatio = VidGrab.TAspectRatio.OriginalWithoutBlackBarsDetection
        Me.VideoGrabber2.Display_AutoSize = False
        Me.VideoGrabber2.Display_Embedded = True
        Me.VideoGrabber2.Display_FullScreen = False
        Me.VideoGrabber2.Display_Height = 240
        Me.VideoGrabber2.Display_Left = 10
        Me.VideoGrabber2.Display_Monitor = 0
        Me.VideoGrabber2.Display_MouseMovesWindow = True
        Me.VideoGrabber2.Display_PanScanRatio = 50
        Me.VideoGrabber2.Display_StayOnTop = False
        Me.VideoGrabber2.Display_Top = 10
        Me.VideoGrabber2.Display_TransparentColorEnabled = False
        Me.VideoGrabber2.Display_TransparentColorValue = 255
        Me.VideoGrabber2.Display_VideoPortEnabled = True
        Me.VideoGrabber2.Display_Visible = True
        Me.VideoGrabber2.Display_Width = 320
        Me.VideoGrabber2.DoubleBuffered = False
        Me.VideoGrabber2.DroppedFramesPollingInterval = -1
        Me.VideoGrabber2.DualDisplay_Active = False
        Me.VideoGrabber2.DualDisplay_AlphaBlendEnabled = False
        Me.VideoGrabber2.DualDisplay_AlphaBlendValue = 180
        Me.VideoGrabber2.DualDisplay_AspectRatio = VidGrab.TAspectRatio.Window_Size
        Me.VideoGrabber2.DualDisplay_AutoSize = False
        Me.VideoGrabber2.DualDisplay_Embedded = False
        Me.VideoGrabber2.DualDisplay_FullScreen = False
        Me.VideoGrabber2.DualDisplay_Height = 240
        Me.VideoGrabber2.DualDisplay_Left = 20
        Me.VideoGrabber2.DualDisplay_Monitor = 0
        Me.VideoGrabber2.DualDisplay_MouseMovesWindow = True
        Me.VideoGrabber2.DualDisplay_PanScanRatio = 50
        Me.VideoGrabber2.DualDisplay_StayOnTop = False
        Me.VideoGrabber2.DualDisplay_Top = 400
        Me.VideoGrabber2.DualDisplay_TransparentColorEnabled = False
        Me.VideoGrabber2.DualDisplay_TransparentColorValue = 255
        Me.VideoGrabber2.DualDisplay_VideoPortEnabled = False
        Me.VideoGrabber2.DualDisplay_Visible = True
        Me.VideoGrabber2.DualDisplay_Width = 320
        Me.VideoGrabber2.DVDateTimeEnabled = True
        Me.VideoGrabber2.DVDiscontinuityMinimumInterval = 3
        Me.VideoGrabber2.DVDTitle = 0
        Me.VideoGrabber2.DVEncoder_VideoFormat = VidGrab.TDVVideoFormat.DVSD
        Me.VideoGrabber2.DVEncoder_VideoResolution = VidGrab.TDVSize.DV_FULL
        Me.VideoGrabber2.DVEncoder_VideoStandard = VidGrab.TDVVideoStandard.NTSC
        Me.VideoGrabber2.DVRecordingInNativeFormatSeparatesStreams = False
        Me.VideoGrabber2.DVReduceFrameRate = False
        Me.VideoGrabber2.DVRgb219 = False
        Me.VideoGrabber2.DVTimeCodeEnabled = True
        Me.VideoGrabber2.EventNotificationSynchrone = True
        Me.VideoGrabber2.FixFlickerOrBlackCapture = False
        Me.VideoGrabber2.FrameCaptureHeight = -1
        Me.VideoGrabber2.FrameCaptureWidth = -1
        Me.VideoGrabber2.FrameCaptureWithoutOverlay = False
        Me.VideoGrabber2.FrameCaptureZoomSize = 100
        Me.VideoGrabber2.FrameGrabber = VidGrab.TFrameGrabber.SampleGrabber_Filter__v1
        Me.VideoGrabber2.FrameGrabberRGBFormat = VidGrab.TFrameGrabberRGBFormat.ARGB32_4bytes
        Me.VideoGrabber2.FrameNumberStartsFromZero = False
        Me.VideoGrabber2.FrameRate = CType(0, Double)
        Me.VideoGrabber2.HoldRecording = False
        Me.VideoGrabber2.ImageOverlay_AlphaBlend = False
        Me.VideoGrabber2.ImageOverlay_AlphaBlendValue = 180
        Me.VideoGrabber2.ImageOverlay_ChromaKey = False
        Me.VideoGrabber2.ImageOverlay_ChromaKeyLeewayPercent = 25
        Me.VideoGrabber2.ImageOverlay_ChromaKeyRGBColor = 0
        Me.VideoGrabber2.ImageOverlay_Height = -1
        Me.VideoGrabber2.ImageOverlay_LeftLocation = 10
        Me.VideoGrabber2.ImageOverlay_RotationAngle = CType(0, Double)
        Me.VideoGrabber2.ImageOverlay_StretchToVideoSize = False
        Me.VideoGrabber2.ImageOverlay_TopLocation = 10
        Me.VideoGrabber2.ImageOverlay_Transparent = False
        Me.VideoGrabber2.ImageOverlay_TransparentColorValue = 0
        Me.VideoGrabber2.ImageOverlay_UseTransparentColor = False
        Me.VideoGrabber2.ImageOverlay_Width = -1
        Me.VideoGrabber2.ImageOverlayEnabled = False
        Me.VideoGrabber2.ImageOverlaySelector = 0
        Me.VideoGrabber2.IPCameraURL = ""
        Me.VideoGrabber2.JPEGPerformance = VidGrab.TJPEGPerformance.Moderate
        Me.VideoGrabber2.JPEGProgressiveDisplay = False
        Me.VideoGrabber2.JPEGQuality = 100
        Me.VideoGrabber2.LicenseString = ""
        Me.VideoGrabber2.Location = New System.Drawing.Point(596, 34)
        Me.VideoGrabber2.LogoDisplayed = True
        Me.VideoGrabber2.LogoLayout = VidGrab.TLogoLayout.Default
        Me.VideoGrabber2.MixAudioSamples_CurrentSourceLevel = 100
        Me.VideoGrabber2.MixAudioSamples_ExternalSourceLevel = 100
        Me.VideoGrabber2.Mixer_MosaicColumns = 1
        Me.VideoGrabber2.Mixer_MosaicLines = 1
        Me.VideoGrabber2.MotionDetector_CompareBlue = True
        Me.VideoGrabber2.MotionDetector_CompareGreen = True
        Me.VideoGrabber2.MotionDetector_CompareRed = True
        Me.VideoGrabber2.MotionDetector_Enabled = False
        Me.VideoGrabber2.MotionDetector_GreyScale = False
        Me.VideoGrabber2.MotionDetector_Grid = "5555555555 5555555555 5555555555 5555555555 5555555555 5555555555 5555555555 55" & _
            "55555555 5555555555 5555555555"
        Me.VideoGrabber2.MotionDetector_MaxDetectionsPerSecond = CType(0, Double)
        Me.VideoGrabber2.MotionDetector_ReduceCPULoad = 1
        Me.VideoGrabber2.MotionDetector_ReduceVideoNoise = False
        Me.VideoGrabber2.MotionDetector_Triggered = False
        Me.VideoGrabber2.MouseWheelEventEnabled = False
        Me.VideoGrabber2.MpegStreamType = VidGrab.TMpegStreamType.system
        Me.VideoGrabber2.MultiplexedInputEmulation = True
        Me.VideoGrabber2.MultiplexedRole = VidGrab.TMultiplexedRole.None_Multiplexer_Filter
        Me.VideoGrabber2.MultiplexedStabilizationDelay = 100
        Me.VideoGrabber2.MultiplexedSwitchDelay = 0
        Me.VideoGrabber2.Multiplexer = -1
        Me.VideoGrabber2.MuteAudioRendering = False
        Me.VideoGrabber2.Name = "VideoGrabber2"
        Me.VideoGrabber2.NetworkStreaming = VidGrab.TNetworkStreaming.Archiving
        Me.VideoGrabber2.NetworkStreamingType = VidGrab.TNetworkStreamingType.HTTP
        Me.VideoGrabber2.NormalCursor = VidGrab.TCursors.Normal_Cursor
        Me.VideoGrabber2.NotificationMethod = VidGrab.TNotificationMethod.Timer
        Me.VideoGrabber2.NotificationPriority = VidGrab.TThreadPriority.Normal
        Me.VideoGrabber2.NotificationSleepTime = -1
        Me.VideoGrabber2.OverlayAfterTransform = False
        Me.VideoGrabber2.PlayerAudioRendering = True
        Me.VideoGrabber2.PlayerDuration = CType(1, Long)
        Me.VideoGrabber2.PlayerDVSize = VidGrab.TDVSize.DV_FULL
        Me.VideoGrabber2.PlayerFastSeekSpeedRatio = 4
        Me.VideoGrabber2.PlayerFileName = ""
        Me.VideoGrabber2.PlayerForcedCodec = ""
        Me.VideoGrabber2.PlayerFramePosition = CType(1, Long)
        Me.VideoGrabber2.PlayerRefreshPausedDisplay = False
        Me.VideoGrabber2.PlayerRefreshPausedDisplayFrameRate = CType(0, Double)
        Me.VideoGrabber2.PlayerSpeedRatio = 1.0R
        Me.VideoGrabber2.PlayerTimePosition = CType(0, Long)
        Me.VideoGrabber2.PlayerTrackBarSynchrone = True
        Me.VideoGrabber2.PlaylistIndex = 0
        Me.VideoGrabber2.PreallocCapFileCopiedAfterRecording = True
        Me.VideoGrabber2.PreallocCapFileEnabled = False
        Me.VideoGrabber2.PreallocCapFileName = ""
        Me.VideoGrabber2.PreallocCapFileSizeInMB = 100
        Me.VideoGrabber2.PreviewZoomSize = 100
        Me.VideoGrabber2.QuickDeviceInitialization = False
        Me.VideoGrabber2.RawAudioSampleCapture = False
        Me.VideoGrabber2.RawCaptureAsyncEvent = True
        Me.VideoGrabber2.RawSampleCaptureLocation = VidGrab.TRawSampleCaptureLocation.directly_after_capture_device
        Me.VideoGrabber2.RawVideoSampleCapture = False
        Me.VideoGrabber2.RecordingAudioBitRate = -1
        Me.VideoGrabber2.RecordingBacktimedFramesCount = 0
        Me.VideoGrabber2.RecordingCanPause = False
        Me.VideoGrabber2.RecordingFileName = ""
        Me.VideoGrabber2.RecordingInNativeFormat = True
        Me.VideoGrabber2.RecordingMethod = VidGrab.TRecordingMethod.Through_the_Use_of_Controls
        Me.VideoGrabber2.RecordingOnMotion_Enabled = False
        Me.VideoGrabber2.RecordingOnMotion_MotionThreshold = CType(0, Double)
        Me.VideoGrabber2.RecordingOnMotion_NoMotionPauseDelayMs = 5000
        Me.VideoGrabber2.RecordingPauseCreatesNewFile = False
        Me.VideoGrabber2.RecordingSize = VidGrab.TRecordingSize.Standardized_Recording_Size
        Me.VideoGrabber2.RecordingTimer = VidGrab.TRecordingTimer.Default
        Me.VideoGrabber2.RecordingTimerInterval = 0
        Me.VideoGrabber2.RecordingVideoBitRate = -1
        Me.VideoGrabber2.Reencoding_IncludeAudioStream = True
        Me.VideoGrabber2.Reencoding_IncludeVideoStream = True
        Me.VideoGrabber2.Reencoding_Method = VidGrab.TRecordingMethod.End_of_Chain__External
        Me.VideoGrabber2.Reencoding_NewVideoClip = ""
        Me.VideoGrabber2.Reencoding_SourceVideoClip = ""
        Me.VideoGrabber2.Reencoding_StartFrame = CType(-1, Long)
        Me.VideoGrabber2.Reencoding_StartTime = CType(-1, Long)
        Me.VideoGrabber2.Reencoding_StopFrame = CType(-1, Long)
        Me.VideoGrabber2.Reencoding_StopTime = CType(-1, Long)
        Me.VideoGrabber2.Reencoding_UseAudioCompressor = False
        Me.VideoGrabber2.Reencoding_UseFrameGrabber = True
        Me.VideoGrabber2.Reencoding_UseVideoCompressor = False
        Me.VideoGrabber2.Reencoding_WMVOutput = False
        Me.VideoGrabber2.ScreenRecordingLayeredWindows = False
        Me.VideoGrabber2.ScreenRecordingMonitor = 0
        Me.VideoGrabber2.ScreenRecordingNonVisibleWindows = False
        Me.VideoGrabber2.ScreenRecordingThroughClipboard = False
        Me.VideoGrabber2.ScreenRecordingWithCursor = True
        Me.VideoGrabber2.SendToDV_DeviceIndex = -1
        Me.VideoGrabber2.Size = New System.Drawing.Size(582, 327)
        Me.VideoGrabber2.SpeakerBalance = 0
        Me.VideoGrabber2.SpeakerControl = False
        Me.VideoGrabber2.SpeakerVolume = 65535
        Me.VideoGrabber2.StoragePath = "C:\Program Files (x86)\Microsoft Visual Studio 10.0\Common7\IDE"
        Me.VideoGrabber2.StoreDeviceSettingsInRegistry = True
        Me.VideoGrabber2.SyncCommands = True
        Me.VideoGrabber2.SynchronizationRole = VidGrab.TSynchronizationRole.Normal_Receiver
        Me.VideoGrabber2.Synchronized = False
        Me.VideoGrabber2.SyncPreview = VidGrab.TSyncPreview.Auto
        Me.VideoGrabber2.TabIndex = 2
        Me.VideoGrabber2.TextOverlay_Align = VidGrab.TTextOverlayAlign.Left
        Me.VideoGrabber2.TextOverlay_BkColor = 16777215
        Me.VideoGrabber2.TextOverlay_Enabled = False
        Me.VideoGrabber2.TextOverlay_FontColor = 16776960
        Me.VideoGrabber2.TextOverlay_Left = 0
        Me.VideoGrabber2.TextOverlay_Right = -1
        Me.VideoGrabber2.TextOverlay_Scrolling = False
        Me.VideoGrabber2.TextOverlay_ScrollingSpeed = 1
        Me.VideoGrabber2.TextOverlay_Selector = 0
        Me.VideoGrabber2.TextOverlay_Shadow = False
        Me.VideoGrabber2.TextOverlay_ShadowColor = 0
        Me.VideoGrabber2.TextOverlay_ShadowDirection = VidGrab.TCardinalDirection.BottomRight
        Me.VideoGrabber2.TextOverlay_String = resources.GetString("VideoGrabber2.TextOverlay_String")
        Me.VideoGrabber2.TextOverlay_Top = 0
        Me.VideoGrabber2.TextOverlay_Transparent = True
        Me.VideoGrabber2.ThirdPartyDeinterlacer = ""
        Me.VideoGrabber2.TranslateMouseCoordinates = True
        Me.VideoGrabber2.TunerFrequency = -1
        Me.VideoGrabber2.TunerMode = VidGrab.TTunerMode.Tuner_and_TV
        Me.VideoGrabber2.TVChannel = 0
        Me.VideoGrabber2.TVCountryCode = 0
        Me.VideoGrabber2.TVTunerInputType = VidGrab.TTunerInputType.TV
        Me.VideoGrabber2.TVUseFrequencyOverrides = False
        Me.VideoGrabber2.UseClock = True
        Me.VideoGrabber2.VCRHorizontalLocking = False
        Me.VideoGrabber2.Version = "v8.6.2.6 (build 4561) - September 10, 2012 - Copyright ©2012 Datastead"
        Me.VideoGrabber2.VideoCompression_DataRate = -1
        Me.VideoGrabber2.VideoCompression_KeyFrameRate = 15
        Me.VideoGrabber2.VideoCompression_PFramesPerKeyFrame = 0
        Me.VideoGrabber2.VideoCompression_Quality = CType(1, Double)
        Me.VideoGrabber2.VideoCompression_WindowSize = -1
        Me.VideoGrabber2.VideoCompressor = 0
        Me.VideoGrabber2.VideoControlSettings = True
        Me.VideoGrabber2.VideoCursor = VidGrab.TCursors.Normal_Cursor
        Me.VideoGrabber2.VideoDevice = -1
        Me.VideoGrabber2.VideoFormat = -1
        Me.VideoGrabber2.VideoFromImages_BitmapsSortedBy = VidGrab.TFileSort.By_name
        Me.VideoGrabber2.VideoFromImages_RepeatIndefinitely = False
        Me.VideoGrabber2.VideoFromImages_SourceDirectory = "C:\Program Files (x86)\Microsoft Visual Studio 10.0\Common7\IDE"
        Me.VideoGrabber2.VideoFromImages_TemporaryFile = "SetOfBitmaps01.dat"
        Me.VideoGrabber2.VideoInput = -1
        Me.VideoGrabber2.VideoProcessing_Brightness = 0
        Me.VideoGrabber2.VideoProcessing_Contrast = 0
        Me.VideoGrabber2.VideoProcessing_Deinterlacing = VidGrab.TVideoDeinterlacing.Disabled
        Me.VideoGrabber2.VideoProcessing_FlipHorizontal = False
        Me.VideoGrabber2.VideoProcessing_FlipVertical = False
        Me.VideoGrabber2.VideoProcessing_GrayScale = False
        Me.VideoGrabber2.VideoProcessing_Hue = 0
        Me.VideoGrabber2.VideoProcessing_InvertColors = False
        Me.VideoGrabber2.VideoProcessing_Pixellization = 1
        Me.VideoGrabber2.VideoProcessing_Rotation = VidGrab.TVideoRotation.None
        Me.VideoGrabber2.VideoProcessing_RotationCustomAngle = 45.5R
        Me.VideoGrabber2.VideoProcessing_Saturation = 0
        Me.VideoGrabber2.VideoQualitySettings = True
        Me.VideoGrabber2.VideoRenderer = VidGrab.TVideoRenderer.Direct_Draw
        Me.VideoGrabber2.VideoRendererExternal = VidGrab.TVideoRendererExternal.None
        Me.VideoGrabber2.VideoRendererExternalIndex = -1
        Me.VideoGrabber2.VideoSize = -1
        Me.VideoGrabber2.VideoSource = VidGrab.TVideoSource.vs_VideoCaptureDevice
        Me.VideoGrabber2.VideoSource_FileOrURL = ""
        Me.VideoGrabber2.VideoSource_FileOrURL_StartTime = CType(-1, Long)
        Me.VideoGrabber2.VideoSource_FileOrURL_StopTime = CType(-1, Long)
        Me.VideoGrabber2.VideoSubtype = -1
        Me.VideoGrabber2.VideoVisibleWhenStopped = False
        Me.VideoGrabber2.VirtualAudioStreamControl = -1
        Me.VideoGrabber2.VirtualVideoStreamControl = -1
        Me.VideoGrabber2.VuMeter = VidGrab.TVuMeter.On___Input_Before_Mute
        Me.VideoGrabber2.WebcamStillCaptureButton = VidGrab.TWebcamStillCaptureButton.Disabled
        Me.VideoGrabber2.ZoomCoeff = 1000
        Me.VideoGrabber2.ZoomXCenter = 0
        Me.VideoGrabber2.ZoomYCenter = 0
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.KokoRuutuEscPalauttaaToolStripMenuItem, Me.SuljeTiedostoToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(214, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkaalattuToolStripMenuItem2, Me.AlkupToolStripMenuItem3, Me.VenytettyToolStripMenuItem4})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.ToolStripMenuItem1.Text = "Kuvasuhde"
        '
        'SkaalattuToolStripMenuItem2
        '
        Me.SkaalattuToolStripMenuItem2.Checked = True
        Me.SkaalattuToolStripMenuItem2.CheckOnClick = True
        Me.SkaalattuToolStripMenuItem2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SkaalattuToolStripMenuItem2.Name = "SkaalattuToolStripMenuItem2"
        Me.SkaalattuToolStripMenuItem2.Size = New System.Drawing.Size(144, 22)
        Me.SkaalattuToolStripMenuItem2.Text = "Skaalattu"
        '
        'AlkupToolStripMenuItem3
        '
        Me.AlkupToolStripMenuItem3.CheckOnClick = True
        Me.AlkupToolStripMenuItem3.Name = "AlkupToolStripMenuItem3"
        Me.AlkupToolStripMenuItem3.Size = New System.Drawing.Size(144, 22)
        Me.AlkupToolStripMenuItem3.Text = "Alkuperäinen"
        '
        'VenytettyToolStripMenuItem4
        '
        Me.VenytettyToolStripMenuItem4.CheckOnClick = True
        Me.VenytettyToolStripMenuItem4.Name = "VenytettyToolStripMenuItem4"
        Me.VenytettyToolStripMenuItem4.Size = New System.Drawing.Size(144, 22)
        Me.VenytettyToolStripMenuItem4.Text = "Venytetty"
        '
        'KokoRuutuEscPalauttaaToolStripMenuItem
        '
        Me.KokoRuutuEscPalauttaaToolStripMenuItem.Name = "KokoRuutuEscPalauttaaToolStripMenuItem"
        Me.KokoRuutuEscPalauttaaToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.KokoRuutuEscPalauttaaToolStripMenuItem.Text = "Koko ruutu (Esc palauttaa)"
        '
        'SuljeTiedostoToolStripMenuItem1
        '
        Me.SuljeTiedostoToolStripMenuItem1.Name = "SuljeTiedostoToolStripMenuItem1"
        Me.SuljeTiedostoToolStripMenuItem1.Size = New System.Drawing.Size(213, 22)
        Me.SuljeTiedostoToolStripMenuItem1.Text = "Sulje tiedosto"
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(5, 364)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(582, 45)
        Me.TrackBar1.TabIndex = 3
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.TrackBar1, "Aikajana")
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(596, 364)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(582, 45)
        Me.TrackBar2.TabIndex = 4
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.TrackBar2, "Aikajana")
        '
        'chkSync
        '
        Me.chkSync.AutoSize = True
        Me.chkSync.Location = New System.Drawing.Point(173, 75)
        Me.chkSync.Name = "chkSync"
        Me.chkSync.Size = New System.Drawing.Size(101, 17)
        Me.chkSync.TabIndex = 7
        Me.chkSync.Text = "Synkronoi toisto"
        Me.ToolTip1.SetToolTip(Me.chkSync, "Yhdistää molempien toistimien ohjauksen säilyttäen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "nykyiset aika-arvot.")
        Me.chkSync.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(335, 67)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(68, 30)
        Me.btnReset.TabIndex = 8
        Me.btnReset.Text = "Nollaa"
        Me.ToolTip1.SetToolTip(Me.btnReset, "Palauttaa molemmat toistimet tiedoston alkuun." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Synkronointitilassa tiedoston 2 al" & _
                "oituskohta muistetaan.")
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnOpenfile1
        '
        Me.btnOpenfile1.BackColor = System.Drawing.Color.Black
        Me.btnOpenfile1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenfile1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenfile1.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnOpenfile1.Location = New System.Drawing.Point(10, 38)
        Me.btnOpenfile1.Name = "btnOpenfile1"
        Me.btnOpenfile1.Size = New System.Drawing.Size(120, 23)
        Me.btnOpenfile1.TabIndex = 1
        Me.btnOpenfile1.Text = "Avaa tiedosto 1"
        Me.btnOpenfile1.UseVisualStyleBackColor = False
        '
        'btnOpenfile2
        '
        Me.btnOpenfile2.BackColor = System.Drawing.Color.Black
        Me.btnOpenfile2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenfile2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenfile2.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnOpenfile2.Location = New System.Drawing.Point(600, 38)
        Me.btnOpenfile2.Name = "btnOpenfile2"
        Me.btnOpenfile2.Size = New System.Drawing.Size(120, 23)
        Me.btnOpenfile2.TabIndex = 2
        Me.btnOpenfile2.Text = "Avaa tiedosto 2"
        Me.btnOpenfile2.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'lblDuration1
        '
        Me.lblDuration1.BackColor = System.Drawing.SystemColors.Control
        Me.lblDuration1.Location = New System.Drawing.Point(488, 400)
        Me.lblDuration1.Name = "lblDuration1"
        Me.lblDuration1.Size = New System.Drawing.Size(100, 22)
        Me.lblDuration1.TabIndex = 28
        Me.lblDuration1.Text = "--/--"
        Me.lblDuration1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'lblDuration2
        '
        Me.lblDuration2.BackColor = System.Drawing.SystemColors.Control
        Me.lblDuration2.Location = New System.Drawing.Point(1078, 400)
        Me.lblDuration2.Name = "lblDuration2"
        Me.lblDuration2.Size = New System.Drawing.Size(100, 22)
        Me.lblDuration2.TabIndex = 29
        Me.lblDuration2.Text = "--/-- "
        Me.lblDuration2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnAV)
        Me.GroupBox1.Controls.Add(Me.rbtnVideo)
        Me.GroupBox1.Controls.Add(Me.rbtnAudio)
        Me.GroupBox1.Location = New System.Drawing.Point(262, 73)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 40)
        Me.GroupBox1.TabIndex = 12
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tallennusmuoto"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Tallennettavan tiedostomuodon valinta.")
        '
        'rbtnAV
        '
        Me.rbtnAV.AutoSize = True
        Me.rbtnAV.Checked = True
        Me.rbtnAV.Location = New System.Drawing.Point(10, 16)
        Me.rbtnAV.Name = "rbtnAV"
        Me.rbtnAV.Size = New System.Drawing.Size(92, 17)
        Me.rbtnAV.TabIndex = 0
        Me.rbtnAV.TabStop = True
        Me.rbtnAV.Text = "Audio ja video"
        Me.rbtnAV.UseVisualStyleBackColor = True
        '
        'rbtnVideo
        '
        Me.rbtnVideo.AutoSize = True
        Me.rbtnVideo.Location = New System.Drawing.Point(176, 16)
        Me.rbtnVideo.Name = "rbtnVideo"
        Me.rbtnVideo.Size = New System.Drawing.Size(52, 17)
        Me.rbtnVideo.TabIndex = 2
        Me.rbtnVideo.Text = "Video"
        Me.rbtnVideo.UseVisualStyleBackColor = True
        '
        'rbtnAudio
        '
        Me.rbtnAudio.AutoSize = True
        Me.rbtnAudio.Location = New System.Drawing.Point(112, 16)
        Me.rbtnAudio.Name = "rbtnAudio"
        Me.rbtnAudio.Size = New System.Drawing.Size(52, 17)
        Me.rbtnAudio.TabIndex = 1
        Me.rbtnAudio.Text = "Audio"
        Me.rbtnAudio.UseVisualStyleBackColor = True
        '
        'chkSyncRec
        '
        Me.chkSyncRec.AutoSize = True
        Me.chkSyncRec.Location = New System.Drawing.Point(6, 96)
        Me.chkSyncRec.Name = "chkSyncRec"
        Me.chkSyncRec.Size = New System.Drawing.Size(173, 17)
        Me.chkSyncRec.TabIndex = 7
        Me.chkSyncRec.Text = "Käynnistä toisto automaattisesti"
        Me.ToolTip1.SetToolTip(Me.chkSyncRec, "Käynnistää oikeanpuoleisen ruudun tiedoston toiston" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kun tallennus aloitetaan.")
        Me.chkSyncRec.UseVisualStyleBackColor = True
        '
        'VU1l
        '
        Me.VU1l.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.VU1l.Location = New System.Drawing.Point(100, 8)
        Me.VU1l.Name = "VU1l"
        Me.VU1l.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VU1l.Size = New System.Drawing.Size(61, 47)
        Me.VU1l.TabIndex = 35
        '
        'trkVol1
        '
        Me.trkVol1.LargeChange = 1
        Me.trkVol1.Location = New System.Drawing.Point(54, 4)
        Me.trkVol1.Name = "trkVol1"
        Me.trkVol1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trkVol1.Size = New System.Drawing.Size(45, 55)
        Me.trkVol1.TabIndex = 1
        Me.trkVol1.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.trkVol1, "Äänenvoimakkuus")
        Me.trkVol1.Value = 5
        '
        'trkVol2
        '
        Me.trkVol2.LargeChange = 1
        Me.trkVol2.Location = New System.Drawing.Point(634, 5)
        Me.trkVol2.Name = "trkVol2"
        Me.trkVol2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trkVol2.Size = New System.Drawing.Size(45, 55)
        Me.trkVol2.TabIndex = 10
        Me.trkVol2.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.trkVol2, "Äänenvoimakkuus")
        Me.trkVol2.Value = 5
        '
        'lblStreamURL
        '
        Me.lblStreamURL.AutoSize = True
        Me.lblStreamURL.Location = New System.Drawing.Point(760, 155)
        Me.lblStreamURL.Name = "lblStreamURL"
        Me.lblStreamURL.Size = New System.Drawing.Size(29, 13)
        Me.lblStreamURL.TabIndex = 51
        Me.lblStreamURL.Text = "URL"
        Me.ToolTip1.SetToolTip(Me.lblStreamURL, "Lähetysosoite")
        '
        'rbtnStreamav
        '
        Me.rbtnStreamav.AutoSize = True
        Me.rbtnStreamav.Checked = True
        Me.rbtnStreamav.Location = New System.Drawing.Point(6, 17)
        Me.rbtnStreamav.Name = "rbtnStreamav"
        Me.rbtnStreamav.Size = New System.Drawing.Size(92, 17)
        Me.rbtnStreamav.TabIndex = 0
        Me.rbtnStreamav.TabStop = True
        Me.rbtnStreamav.Text = "Audio ja video"
        Me.rbtnStreamav.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnStreamav)
        Me.GroupBox2.Controls.Add(Me.rbtnStreamv)
        Me.GroupBox2.Controls.Add(Me.rbtnStreama)
        Me.GroupBox2.Location = New System.Drawing.Point(758, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(321, 40)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Lähetysmuoto"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Lähetysmuoto")
        '
        'rbtnStreamv
        '
        Me.rbtnStreamv.AutoSize = True
        Me.rbtnStreamv.Location = New System.Drawing.Point(214, 17)
        Me.rbtnStreamv.Name = "rbtnStreamv"
        Me.rbtnStreamv.Size = New System.Drawing.Size(52, 17)
        Me.rbtnStreamv.TabIndex = 2
        Me.rbtnStreamv.Text = "Video"
        Me.rbtnStreamv.UseVisualStyleBackColor = True
        '
        'rbtnStreama
        '
        Me.rbtnStreama.AutoSize = True
        Me.rbtnStreama.Location = New System.Drawing.Point(109, 17)
        Me.rbtnStreama.Name = "rbtnStreama"
        Me.rbtnStreama.Size = New System.Drawing.Size(52, 17)
        Me.rbtnStreama.TabIndex = 1
        Me.rbtnStreama.Text = "Audio"
        Me.rbtnStreama.UseVisualStyleBackColor = True
        '
        'lblClientcount
        '
        Me.lblClientcount.AutoSize = True
        Me.lblClientcount.Location = New System.Drawing.Point(346, 8)
        Me.lblClientcount.Name = "lblClientcount"
        Me.lblClientcount.Size = New System.Drawing.Size(89, 13)
        Me.lblClientcount.TabIndex = 53
        Me.lblClientcount.Text = "0 asiakasyhteyttä"
        '
        'Timer2
        '
        Me.Timer2.Interval = 2000
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 7000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        '
        'chkVisible
        '
        Me.chkVisible.AutoSize = True
        Me.chkVisible.Location = New System.Drawing.Point(6, 119)
        Me.chkVisible.Name = "chkVisible"
        Me.chkVisible.Size = New System.Drawing.Size(202, 17)
        Me.chkVisible.TabIndex = 8
        Me.chkVisible.Text = "Piilota oma kuva tallennuksen aikana"
        Me.ToolTip1.SetToolTip(Me.chkVisible, "Esikatselukuvaa kamerasta ei näytetä kun tallennus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on käynnissä.")
        Me.chkVisible.UseVisualStyleBackColor = True
        '
        'chkMirror
        '
        Me.chkMirror.AutoSize = True
        Me.chkMirror.Location = New System.Drawing.Point(6, 73)
        Me.chkMirror.Name = "chkMirror"
        Me.chkMirror.Size = New System.Drawing.Size(69, 17)
        Me.chkMirror.TabIndex = 5
        Me.chkMirror.Text = "Peilikuva"
        Me.ToolTip1.SetToolTip(Me.chkMirror, "Kääntää kameran kuvan peilikuvaksi.")
        Me.chkMirror.UseVisualStyleBackColor = True
        '
        'chkMixaudio
        '
        Me.chkMixaudio.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkMixaudio.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "Enablepip", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkMixaudio.Enabled = My.MySettings.Default.Enablepip
        Me.chkMixaudio.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkMixaudio.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkMixaudio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMixaudio.Location = New System.Drawing.Point(10, 58)
        Me.chkMixaudio.Name = "chkMixaudio"
        Me.chkMixaudio.Size = New System.Drawing.Size(68, 23)
        Me.chkMixaudio.TabIndex = 23
        Me.chkMixaudio.Text = "Mix Audio"
        Me.ToolTip1.SetToolTip(Me.chkMixaudio, resources.GetString("chkMixaudio.ToolTip"))
        Me.chkMixaudio.UseVisualStyleBackColor = True
        '
        'chkOverlay
        '
        Me.chkOverlay.AutoSize = True
        Me.chkOverlay.Location = New System.Drawing.Point(6, 142)
        Me.chkOverlay.Name = "chkOverlay"
        Me.chkOverlay.Size = New System.Drawing.Size(79, 17)
        Me.chkOverlay.TabIndex = 9
        Me.chkOverlay.Text = "Kuvateksti:"
        Me.chkOverlay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkOverlay, "Videokuvaan lisättävä teksti. Näkyy myös tallenteessa.")
        Me.chkOverlay.UseVisualStyleBackColor = True
        '
        'trkVol1a
        '
        Me.trkVol1a.LargeChange = 1
        Me.trkVol1a.Location = New System.Drawing.Point(54, 4)
        Me.trkVol1a.Name = "trkVol1a"
        Me.trkVol1a.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trkVol1a.Size = New System.Drawing.Size(45, 55)
        Me.trkVol1a.TabIndex = 1
        Me.trkVol1a.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.trkVol1a, "Tallennusvoimakkuus")
        Me.trkVol1a.Value = 5
        '
        'trkVol2a
        '
        Me.trkVol2a.LargeChange = 1
        Me.trkVol2a.Location = New System.Drawing.Point(634, 5)
        Me.trkVol2a.Name = "trkVol2a"
        Me.trkVol2a.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.trkVol2a.Size = New System.Drawing.Size(45, 55)
        Me.trkVol2a.TabIndex = 14
        Me.trkVol2a.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.trkVol2a, "Äänenvoimakkuus")
        Me.trkVol2a.Value = 5
        '
        'trkPipsize
        '
        Me.trkPipsize.LargeChange = 1
        Me.trkPipsize.Location = New System.Drawing.Point(84, 22)
        Me.trkPipsize.Maximum = 3
        Me.trkPipsize.Name = "trkPipsize"
        Me.trkPipsize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.trkPipsize.Size = New System.Drawing.Size(64, 45)
        Me.trkPipsize.TabIndex = 21
        Me.trkPipsize.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.ToolTip1.SetToolTip(Me.trkPipsize, "PiP ikkunan koko")
        Me.trkPipsize.Value = 1
        '
        'btnCleartext
        '
        Me.btnCleartext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCleartext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCleartext.Location = New System.Drawing.Point(344, 140)
        Me.btnCleartext.Name = "btnCleartext"
        Me.btnCleartext.Size = New System.Drawing.Size(20, 20)
        Me.btnCleartext.TabIndex = 11
        Me.btnCleartext.Text = "X"
        Me.ToolTip1.SetToolTip(Me.btnCleartext, "Tyhjennä kuvateksti")
        Me.btnCleartext.UseVisualStyleBackColor = True
        '
        'btnLopeta
        '
        Me.btnLopeta.Enabled = False
        Me.btnLopeta.Location = New System.Drawing.Point(369, 23)
        Me.btnLopeta.Name = "btnLopeta"
        Me.btnLopeta.Size = New System.Drawing.Size(55, 30)
        Me.btnLopeta.TabIndex = 25
        Me.btnLopeta.Text = "Lopeta"
        Me.ToolTip1.SetToolTip(Me.btnLopeta, "Lopettaa ikkunan näyttämisen videoruudulla.")
        Me.btnLopeta.UseVisualStyleBackColor = True
        '
        'btnWincap
        '
        Me.btnWincap.Location = New System.Drawing.Point(183, 23)
        Me.btnWincap.Name = "btnWincap"
        Me.btnWincap.Size = New System.Drawing.Size(187, 30)
        Me.btnWincap.TabIndex = 24
        Me.btnWincap.Text = "Käytä lähteenä ohjelmaikkunaa"
        Me.ToolTip1.SetToolTip(Me.btnWincap, "Näyttää valitun ohjelmaikkunan videoruudussa." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ikkunan pitää olla näkyvissä jotta se näkyis" & _
                "i myös" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DUOssa oikein." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PiP-toiminto tukee myös ikkunanäkymää.")
        Me.btnWincap.UseVisualStyleBackColor = True
        '
        'chkPauseboth
        '
        Me.chkPauseboth.AutoSize = True
        Me.chkPauseboth.Location = New System.Drawing.Point(86, 74)
        Me.chkPauseboth.Name = "chkPauseboth"
        Me.chkPauseboth.Size = New System.Drawing.Size(131, 17)
        Me.chkPauseboth.TabIndex = 6
        Me.chkPauseboth.Text = "Autom. toiston tauotus"
        Me.ToolTip1.SetToolTip(Me.chkPauseboth, "Nauhoitustauko keskeyttää myös toiston.")
        Me.chkPauseboth.UseVisualStyleBackColor = True
        '
        'textOverlay
        '
        Me.textOverlay.BackColor = System.Drawing.SystemColors.Window
        Me.textOverlay.Location = New System.Drawing.Point(83, 140)
        Me.textOverlay.MaxLength = 50
        Me.textOverlay.Name = "textOverlay"
        Me.textOverlay.Size = New System.Drawing.Size(259, 20)
        Me.textOverlay.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.textOverlay, "Max. 50 merkkiä.")
        '
        'chkScreencapture
        '
        Me.chkScreencapture.AutoSize = True
        Me.chkScreencapture.Location = New System.Drawing.Point(357, 119)
        Me.chkScreencapture.Name = "chkScreencapture"
        Me.chkScreencapture.Size = New System.Drawing.Size(83, 17)
        Me.chkScreencapture.TabIndex = 37
        Me.chkScreencapture.Text = "Koko näyttö"
        Me.ToolTip1.SetToolTip(Me.chkScreencapture, "Kuvalähteenä Windowsin työpöytä." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video tallentuu puolitarkkuudella näytön todelliseen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "resoluutioon verra" & _
                "ttuna.")
        Me.chkScreencapture.UseVisualStyleBackColor = True
        '
        'btnMute1
        '
        Me.btnMute1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMute1.FlatAppearance.BorderSize = 0
        Me.btnMute1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMute1.Image = My.Resources.Resources.btnUnmute
        Me.btnMute1.Location = New System.Drawing.Point(3, 8)
        Me.btnMute1.Name = "btnMute1"
        Me.btnMute1.Size = New System.Drawing.Size(47, 47)
        Me.btnMute1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnMute1, "Mykistä/Poista mykistys")
        Me.btnMute1.UseVisualStyleBackColor = True
        '
        'btnPlayslow1
        '
        Me.btnPlayslow1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlayslow1.FlatAppearance.BorderSize = 0
        Me.btnPlayslow1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlayslow1.Image = My.Resources.Resources.btnSlow
        Me.btnPlayslow1.Location = New System.Drawing.Point(308, 8)
        Me.btnPlayslow1.Name = "btnPlayslow1"
        Me.btnPlayslow1.Size = New System.Drawing.Size(47, 47)
        Me.btnPlayslow1.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btnPlayslow1, "Hidastettu")
        Me.btnPlayslow1.UseVisualStyleBackColor = True
        '
        'btnPlay1
        '
        Me.btnPlay1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay1.FlatAppearance.BorderSize = 0
        Me.btnPlay1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlay1.Image = My.Resources.Resources.btnPlay
        Me.btnPlay1.Location = New System.Drawing.Point(165, 8)
        Me.btnPlay1.Name = "btnPlay1"
        Me.btnPlay1.Size = New System.Drawing.Size(47, 47)
        Me.btnPlay1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnPlay1, "Toista [space]")
        Me.btnPlay1.UseVisualStyleBackColor = True
        '
        'btnPause1
        '
        Me.btnPause1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause1.FlatAppearance.BorderSize = 0
        Me.btnPause1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause1.Image = My.Resources.Resources.btnPausePlay
        Me.btnPause1.Location = New System.Drawing.Point(216, 8)
        Me.btnPause1.Name = "btnPause1"
        Me.btnPause1.Size = New System.Drawing.Size(47, 47)
        Me.btnPause1.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnPause1, "Tauko [space]")
        Me.btnPause1.UseVisualStyleBackColor = True
        '
        'btnPlusv1
        '
        Me.btnPlusv1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlusv1.FlatAppearance.BorderSize = 0
        Me.btnPlusv1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlusv1.Image = My.Resources.Resources.btnFrame
        Me.btnPlusv1.Location = New System.Drawing.Point(262, 8)
        Me.btnPlusv1.Name = "btnPlusv1"
        Me.btnPlusv1.Size = New System.Drawing.Size(47, 47)
        Me.btnPlusv1.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnPlusv1, "Seuraava ruutu")
        Me.btnPlusv1.UseVisualStyleBackColor = True
        '
        'btnGotransmit
        '
        Me.btnGotransmit.Enabled = False
        Me.btnGotransmit.FlatAppearance.BorderSize = 0
        Me.btnGotransmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGotransmit.Image = My.Resources.Resources.btnGotransmit
        Me.btnGotransmit.Location = New System.Drawing.Point(1020, 8)
        Me.btnGotransmit.Name = "btnGotransmit"
        Me.btnGotransmit.Size = New System.Drawing.Size(47, 47)
        Me.btnGotransmit.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btnGotransmit, "Lähetä tämä tiedosto verkkoon valitusta aloituskohdasta")
        Me.btnGotransmit.UseVisualStyleBackColor = True
        '
        'btnStop1
        '
        Me.btnStop1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop1.FlatAppearance.BorderSize = 0
        Me.btnStop1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop1.Image = My.Resources.Resources.btnStop
        Me.btnStop1.Location = New System.Drawing.Point(359, 8)
        Me.btnStop1.Name = "btnStop1"
        Me.btnStop1.Size = New System.Drawing.Size(47, 47)
        Me.btnStop1.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btnStop1, "Pysäytä [S]")
        Me.btnStop1.UseVisualStyleBackColor = True
        '
        'btnMute2
        '
        Me.btnMute2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMute2.FlatAppearance.BorderSize = 0
        Me.btnMute2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMute2.Image = My.Resources.Resources.btnUnmute
        Me.btnMute2.Location = New System.Drawing.Point(583, 8)
        Me.btnMute2.Name = "btnMute2"
        Me.btnMute2.Size = New System.Drawing.Size(47, 47)
        Me.btnMute2.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnMute2, "Mykistä/Poista mykistys")
        Me.btnMute2.UseVisualStyleBackColor = True
        '
        'btnPause2
        '
        Me.btnPause2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause2.FlatAppearance.BorderSize = 0
        Me.btnPause2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause2.Image = My.Resources.Resources.btnPausePlay
        Me.btnPause2.Location = New System.Drawing.Point(809, 8)
        Me.btnPause2.Name = "btnPause2"
        Me.btnPause2.Size = New System.Drawing.Size(47, 47)
        Me.btnPause2.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btnPause2, "Tauko [num 0]")
        Me.btnPause2.UseVisualStyleBackColor = True
        '
        'btnPlusv2
        '
        Me.btnPlusv2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlusv2.FlatAppearance.BorderSize = 0
        Me.btnPlusv2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlusv2.Image = My.Resources.Resources.btnFrame
        Me.btnPlusv2.Location = New System.Drawing.Point(855, 8)
        Me.btnPlusv2.Name = "btnPlusv2"
        Me.btnPlusv2.Size = New System.Drawing.Size(47, 47)
        Me.btnPlusv2.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.btnPlusv2, "Seuraava ruutu")
        Me.btnPlusv2.UseVisualStyleBackColor = True
        '
        'btnPlay2
        '
        Me.btnPlay2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay2.FlatAppearance.BorderSize = 0
        Me.btnPlay2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlay2.Image = My.Resources.Resources.btnPlay
        Me.btnPlay2.Location = New System.Drawing.Point(758, 8)
        Me.btnPlay2.Name = "btnPlay2"
        Me.btnPlay2.Size = New System.Drawing.Size(47, 47)
        Me.btnPlay2.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btnPlay2, "Toista [num 0]")
        Me.btnPlay2.UseVisualStyleBackColor = True
        '
        'btnPlayslow2
        '
        Me.btnPlayslow2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlayslow2.FlatAppearance.BorderSize = 0
        Me.btnPlayslow2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlayslow2.Image = My.Resources.Resources.btnSlow
        Me.btnPlayslow2.Location = New System.Drawing.Point(901, 8)
        Me.btnPlayslow2.Name = "btnPlayslow2"
        Me.btnPlayslow2.Size = New System.Drawing.Size(47, 47)
        Me.btnPlayslow2.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.btnPlayslow2, "Hidastettu")
        Me.btnPlayslow2.UseVisualStyleBackColor = True
        '
        'btnStop2
        '
        Me.btnStop2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop2.FlatAppearance.BorderSize = 0
        Me.btnStop2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop2.Image = My.Resources.Resources.btnStop
        Me.btnStop2.Location = New System.Drawing.Point(952, 8)
        Me.btnStop2.Name = "btnStop2"
        Me.btnStop2.Size = New System.Drawing.Size(47, 47)
        Me.btnStop2.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btnStop2, "Pysäytä [num 1]")
        Me.btnStop2.UseVisualStyleBackColor = True
        '
        'btnMute2a
        '
        Me.btnMute2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMute2a.FlatAppearance.BorderSize = 0
        Me.btnMute2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMute2a.Image = My.Resources.Resources.btnUnmute
        Me.btnMute2a.Location = New System.Drawing.Point(583, 8)
        Me.btnMute2a.Name = "btnMute2a"
        Me.btnMute2a.Size = New System.Drawing.Size(47, 47)
        Me.btnMute2a.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.btnMute2a, "Mykistä/Poista mykistys")
        Me.btnMute2a.UseVisualStyleBackColor = True
        '
        'btnPause2a
        '
        Me.btnPause2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause2a.FlatAppearance.BorderSize = 0
        Me.btnPause2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause2a.Image = My.Resources.Resources.btnPausePlay
        Me.btnPause2a.Location = New System.Drawing.Point(809, 8)
        Me.btnPause2a.Name = "btnPause2a"
        Me.btnPause2a.Size = New System.Drawing.Size(47, 47)
        Me.btnPause2a.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btnPause2a, "Tauko [num 0]")
        Me.btnPause2a.UseVisualStyleBackColor = True
        '
        'btnPlusv2a
        '
        Me.btnPlusv2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlusv2a.FlatAppearance.BorderSize = 0
        Me.btnPlusv2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlusv2a.Image = My.Resources.Resources.btnFrame
        Me.btnPlusv2a.Location = New System.Drawing.Point(855, 8)
        Me.btnPlusv2a.Name = "btnPlusv2a"
        Me.btnPlusv2a.Size = New System.Drawing.Size(47, 47)
        Me.btnPlusv2a.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btnPlusv2a, "Seuraava ruutu")
        Me.btnPlusv2a.UseVisualStyleBackColor = True
        '
        'btnPlay2a
        '
        Me.btnPlay2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay2a.FlatAppearance.BorderSize = 0
        Me.btnPlay2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlay2a.Image = My.Resources.Resources.btnPlay
        Me.btnPlay2a.Location = New System.Drawing.Point(758, 8)
        Me.btnPlay2a.Name = "btnPlay2a"
        Me.btnPlay2a.Size = New System.Drawing.Size(47, 47)
        Me.btnPlay2a.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btnPlay2a, "Toista [num 0]")
        Me.btnPlay2a.UseVisualStyleBackColor = True
        '
        'btnPlayslow2a
        '
        Me.btnPlayslow2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlayslow2a.FlatAppearance.BorderSize = 0
        Me.btnPlayslow2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlayslow2a.Image = My.Resources.Resources.btnSlow
        Me.btnPlayslow2a.Location = New System.Drawing.Point(901, 8)
        Me.btnPlayslow2a.Name = "btnPlayslow2a"
        Me.btnPlayslow2a.Size = New System.Drawing.Size(47, 47)
        Me.btnPlayslow2a.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.btnPlayslow2a, "Hidastettu")
        Me.btnPlayslow2a.UseVisualStyleBackColor = True
        '
        'btnStop2a
        '
        Me.btnStop2a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop2a.FlatAppearance.BorderSize = 0
        Me.btnStop2a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop2a.Image = My.Resources.Resources.btnStop
        Me.btnStop2a.Location = New System.Drawing.Point(952, 8)
        Me.btnStop2a.Name = "btnStop2a"
        Me.btnStop2a.Size = New System.Drawing.Size(47, 47)
        Me.btnStop2a.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btnStop2a, "Pysäytä [num 1]")
        Me.btnStop2a.UseVisualStyleBackColor = True
        '
        'btnMute1a
        '
        Me.btnMute1a.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMute1a.FlatAppearance.BorderSize = 0
        Me.btnMute1a.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMute1a.Image = My.Resources.Resources.btnUnmute
        Me.btnMute1a.Location = New System.Drawing.Point(3, 8)
        Me.btnMute1a.Name = "btnMute1a"
        Me.btnMute1a.Size = New System.Drawing.Size(47, 47)
        Me.btnMute1a.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnMute1a, "Myötäkuuntelu päälle/pois")
        Me.btnMute1a.UseVisualStyleBackColor = True
        '
        'btnCapture
        '
        Me.btnCapture.BackColor = System.Drawing.SystemColors.Control
        Me.btnCapture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCapture.FlatAppearance.BorderSize = 0
        Me.btnCapture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapture.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnCapture.Image = My.Resources.Resources.btnRec
        Me.btnCapture.Location = New System.Drawing.Point(262, 8)
        Me.btnCapture.Name = "btnCapture"
        Me.btnCapture.Size = New System.Drawing.Size(47, 47)
        Me.btnCapture.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnCapture, "Tallenna")
        Me.btnCapture.UseVisualStyleBackColor = False
        '
        'btnStoprec
        '
        Me.btnStoprec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStoprec.FlatAppearance.BorderSize = 0
        Me.btnStoprec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStoprec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStoprec.Image = My.Resources.Resources.btnStoprec
        Me.btnStoprec.Location = New System.Drawing.Point(359, 8)
        Me.btnStoprec.Name = "btnStoprec"
        Me.btnStoprec.Size = New System.Drawing.Size(47, 47)
        Me.btnStoprec.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btnStoprec, "Pysäytä tallennus")
        Me.btnStoprec.UseVisualStyleBackColor = True
        '
        'btnPauserec
        '
        Me.btnPauserec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPauserec.FlatAppearance.BorderSize = 0
        Me.btnPauserec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPauserec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPauserec.Image = My.Resources.Resources.btnPauserec
        Me.btnPauserec.Location = New System.Drawing.Point(308, 8)
        Me.btnPauserec.Name = "btnPauserec"
        Me.btnPauserec.Size = New System.Drawing.Size(47, 47)
        Me.btnPauserec.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btnPauserec, "Keskeytä/jatka tallennusta")
        Me.btnPauserec.UseVisualStyleBackColor = True
        '
        'chkPip
        '
        Me.chkPip.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkPip.BackColor = System.Drawing.SystemColors.Control
        Me.chkPip.DataBindings.Add(New System.Windows.Forms.Binding("Enabled", My.MySettings.Default, "Enablepip", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkPip.Enabled = My.MySettings.Default.Enablepip
        Me.chkPip.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkPip.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.chkPip.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.chkPip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkPip.Image = My.Resources.Resources.btnPipsmall
        Me.chkPip.Location = New System.Drawing.Point(10, 22)
        Me.chkPip.Name = "chkPip"
        Me.chkPip.Size = New System.Drawing.Size(68, 30)
        Me.chkPip.TabIndex = 20
        Me.chkPip.Text = "PiP"
        Me.chkPip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.chkPip, "Näytä toistettava video kaappauskuvassa. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Joillakin tiedostoilla tämä " & _
                "toiminto ei ole mahdollinen.")
        Me.chkPip.UseVisualStyleBackColor = False
        '
        'btnPlaytrim
        '
        Me.btnPlaytrim.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlaytrim.FlatAppearance.BorderSize = 0
        Me.btnPlaytrim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlaytrim.Image = My.Resources.Resources.btnPlay
        Me.btnPlaytrim.Location = New System.Drawing.Point(992, 20)
        Me.btnPlaytrim.Name = "btnPlaytrim"
        Me.btnPlaytrim.Size = New System.Drawing.Size(47, 47)
        Me.btnPlaytrim.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btnPlaytrim, "Toista [space]")
        Me.btnPlaytrim.UseVisualStyleBackColor = True
        '
        'btnPause
        '
        Me.btnPause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause.FlatAppearance.BorderSize = 0
        Me.btnPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause.Image = My.Resources.Resources.btnPausePlay
        Me.btnPause.Location = New System.Drawing.Point(1038, 20)
        Me.btnPause.Name = "btnPause"
        Me.btnPause.Size = New System.Drawing.Size(47, 47)
        Me.btnPause.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnPause, "Tauko [space]")
        Me.btnPause.UseVisualStyleBackColor = True
        '
        'btnStop
        '
        Me.btnStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop.FlatAppearance.BorderSize = 0
        Me.btnStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop.Image = My.Resources.Resources.btnStop
        Me.btnStop.Location = New System.Drawing.Point(1083, 20)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Size = New System.Drawing.Size(47, 47)
        Me.btnStop.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btnStop, "Pysäytä [S]")
        Me.btnStop.UseVisualStyleBackColor = True
        '
        'btnPause2b
        '
        Me.btnPause2b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPause2b.Enabled = False
        Me.btnPause2b.FlatAppearance.BorderSize = 0
        Me.btnPause2b.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPause2b.Image = My.Resources.Resources.btnPausePlay
        Me.btnPause2b.Location = New System.Drawing.Point(914, 8)
        Me.btnPause2b.Name = "btnPause2b"
        Me.btnPause2b.Size = New System.Drawing.Size(47, 47)
        Me.btnPause2b.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btnPause2b, "Tauko")
        Me.btnPause2b.UseVisualStyleBackColor = True
        '
        'btnPlay2b
        '
        Me.btnPlay2b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlay2b.FlatAppearance.BorderSize = 0
        Me.btnPlay2b.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlay2b.Image = My.Resources.Resources.btnTransmit
        Me.btnPlay2b.Location = New System.Drawing.Point(758, 8)
        Me.btnPlay2b.Name = "btnPlay2b"
        Me.btnPlay2b.Size = New System.Drawing.Size(47, 47)
        Me.btnPlay2b.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btnPlay2b, "Aloita lähetys")
        Me.btnPlay2b.UseVisualStyleBackColor = True
        '
        'btnStop2b
        '
        Me.btnStop2b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStop2b.Enabled = False
        Me.btnStop2b.FlatAppearance.BorderSize = 0
        Me.btnStop2b.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStop2b.Image = My.Resources.Resources.btnStoptrans
        Me.btnStop2b.Location = New System.Drawing.Point(810, 8)
        Me.btnStop2b.Name = "btnStop2b"
        Me.btnStop2b.Size = New System.Drawing.Size(47, 47)
        Me.btnStop2b.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btnStop2b, "Pysäytä lähetys")
        Me.btnStop2b.UseVisualStyleBackColor = True
        '
        'chkWindowcapture
        '
        Me.chkWindowcapture.AutoSize = True
        Me.chkWindowcapture.Location = New System.Drawing.Point(438, 119)
        Me.chkWindowcapture.Name = "chkWindowcapture"
        Me.chkWindowcapture.Size = New System.Drawing.Size(59, 17)
        Me.chkWindowcapture.TabIndex = 38
        Me.chkWindowcapture.Text = "Ikkuna"
        Me.ToolTip1.SetToolTip(Me.chkWindowcapture, "Kuvalähteenä yksittäinen ohjelmaikkuna." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Video tallentuu käytetyn ikkunan ko" & _
                "koisena." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pidä ikkuna päällimmäisenä.")
        Me.chkWindowcapture.UseVisualStyleBackColor = True
        '
        'chkPoistavideo
        '
        Me.chkPoistavideo.AutoSize = True
        Me.chkPoistavideo.Enabled = False
        Me.chkPoistavideo.Location = New System.Drawing.Point(62, 116)
        Me.chkPoistavideo.Name = "chkPoistavideo"
        Me.chkPoistavideo.Size = New System.Drawing.Size(84, 17)
        Me.chkPoistavideo.TabIndex = 17
        Me.chkPoistavideo.Text = "Poista video"
        Me.ToolTip1.SetToolTip(Me.chkPoistavideo, "Tallentaa tiedoston mp3 audiomuotoon. Ei toimi" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kaikilla videoformaateilla. " & _
                "Toimivuus testattava" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tapauskohtaisesti.")
        Me.chkPoistavideo.UseVisualStyleBackColor = True
        '
        'chkPoistaaanet
        '
        Me.chkPoistaaanet.AutoSize = True
        Me.chkPoistaaanet.Enabled = False
        Me.chkPoistaaanet.Location = New System.Drawing.Point(62, 90)
        Me.chkPoistaaanet.Name = "chkPoistaaanet"
        Me.chkPoistaaanet.Size = New System.Drawing.Size(78, 17)
        Me.chkPoistaaanet.TabIndex = 16
        Me.chkPoistaaanet.Text = "Poista ääni"
        Me.ToolTip1.SetToolTip(Me.chkPoistaaanet, "Poistaa tallennettavasta videotiedostosta ääniraidan." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Toimii oik" & _
                "ein vain mikäli alkuperäisessä videossa on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ääniraita pakkaamattomassa muodossa. Toimivuus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "t" & _
                "estattava tapauskohtaisesti.")
        Me.chkPoistaaanet.UseVisualStyleBackColor = True
        '
        'chkRechidden
        '
        Me.chkRechidden.AutoSize = True
        Me.chkRechidden.Location = New System.Drawing.Point(183, 59)
        Me.chkRechidden.Name = "chkRechidden"
        Me.chkRechidden.Size = New System.Drawing.Size(178, 17)
        Me.chkRechidden.TabIndex = 39
        Me.chkRechidden.Text = "Lähteenä myös piilotetut ikkunat"
        Me.ToolTip1.SetToolTip(Me.chkRechidden, "Pyrkii näyttämään myös pienennettyjen ja piilotettujen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ikkunoiden sisäll" & _
                "ön. Saattaa aiheuttaa vilkkumista ja muita " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kuvahäiriöitä.")
        Me.chkRechidden.UseVisualStyleBackColor = True
        '
        'pbMin
        '
        Me.pbMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMin.Image = CType(resources.GetObject("pbMin.Image"), System.Drawing.Image)
        Me.pbMin.Location = New System.Drawing.Point(0, 0)
        Me.pbMin.Name = "pbMin"
        Me.pbMin.Size = New System.Drawing.Size(21, 21)
        Me.pbMin.TabIndex = 2
        Me.pbMin.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbMin, "Minimize")
        '
        'pbMax
        '
        Me.pbMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMax.Image = CType(resources.GetObject("pbMax.Image"), System.Drawing.Image)
        Me.pbMax.Location = New System.Drawing.Point(0, 0)
        Me.pbMax.Name = "pbMax"
        Me.pbMax.Size = New System.Drawing.Size(21, 21)
        Me.pbMax.TabIndex = 1
        Me.pbMax.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbMax, "Maximise / Restore")
        Me.pbMax.Visible = False
        '
        'pbClose
        '
        Me.pbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbClose.Image = CType(resources.GetObject("pbClose.Image"), System.Drawing.Image)
        Me.pbClose.Location = New System.Drawing.Point(21, 0)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(30, 21)
        Me.pbClose.TabIndex = 0
        Me.pbClose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbClose, "Close")
        '
        'btnPlayTransmit
        '
        Me.btnPlayTransmit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPlayTransmit.Enabled = False
        Me.btnPlayTransmit.FlatAppearance.BorderSize = 0
        Me.btnPlayTransmit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPlayTransmit.Image = My.Resources.Resources.btnPlay
        Me.btnPlayTransmit.Location = New System.Drawing.Point(862, 8)
        Me.btnPlayTransmit.Name = "btnPlayTransmit"
        Me.btnPlayTransmit.Size = New System.Drawing.Size(47, 47)
        Me.btnPlayTransmit.TabIndex = 59
        Me.btnPlayTransmit.UseVisualStyleBackColor = True
        '
        'Timer3
        '
        Me.Timer3.Interval = 500
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statuslabel1a, Me.statuslabel1b})
        Me.StatusStrip1.Location = New System.Drawing.Point(5, 616)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(585, 24)
        Me.StatusStrip1.TabIndex = 59
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statuslabel1a
        '
        Me.statuslabel1a.AutoSize = False
        Me.statuslabel1a.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.statuslabel1a.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabel1a.Name = "statuslabel1a"
        Me.statuslabel1a.Size = New System.Drawing.Size(415, 19)
        Me.statuslabel1a.Text = "Ei tiedostoa"
        Me.statuslabel1a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statuslabel1b
        '
        Me.statuslabel1b.AutoSize = False
        Me.statuslabel1b.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.statuslabel1b.Name = "statuslabel1b"
        Me.statuslabel1b.Size = New System.Drawing.Size(155, 19)
        Me.statuslabel1b.Spring = True
        Me.statuslabel1b.Text = "--"
        Me.statuslabel1b.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip2
        '
        Me.StatusStrip2.AutoSize = False
        Me.StatusStrip2.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statuslabel2a, Me.statuslabel2b})
        Me.StatusStrip2.Location = New System.Drawing.Point(596, 616)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.Size = New System.Drawing.Size(585, 24)
        Me.StatusStrip2.TabIndex = 61
        Me.StatusStrip2.Text = "StatusStrip2"
        '
        'statuslabel2a
        '
        Me.statuslabel2a.AutoSize = False
        Me.statuslabel2a.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.statuslabel2a.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabel2a.Name = "statuslabel2a"
        Me.statuslabel2a.Size = New System.Drawing.Size(415, 19)
        Me.statuslabel2a.Text = "Ei tiedostoa"
        Me.statuslabel2a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statuslabel2b
        '
        Me.statuslabel2b.AutoSize = False
        Me.statuslabel2b.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.statuslabel2b.Name = "statuslabel2b"
        Me.statuslabel2b.Size = New System.Drawing.Size(155, 19)
        Me.statuslabel2b.Spring = True
        Me.statuslabel2b.Text = "--"
        Me.statuslabel2b.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VideoGrabber1
        '
        Me.VideoGrabber1.AdjustOverlayAspectRatio = True
        Me.VideoGrabber1.AdjustPixelAspectRatio = True
        Me.VideoGrabber1.Aero = VidGrab.TAero.Level0
        Me.VideoGrabber1.AnalogVideoStandard = -1
        Me.VideoGrabber1.ApplicationPriority = VidGrab.TApplicationPriority.Normal
        Me.VideoGrabber1.ASFAudioBitRate = -1
        Me.VideoGrabber1.ASFAudioChannels = -1
        Me.VideoGrabber1.ASFBufferWindow = -1
        Me.VideoGrabber1.ASFDeinterlaceMode = VidGrab.TASFDeinterlaceMode.Inverse_Telecine
        Me.VideoGrabber1.ASFFixedFrameRate = True
        Me.VideoGrabber1.ASFMediaServerPublishingPoint = ""
        Me.VideoGrabber1.ASFMediaServerRemovePublishingPointAfterDisconnect = False
        Me.VideoGrabber1.ASFMediaServerTemplatePublishingPoint = ""
        Me.VideoGrabber1.ASFNetworkMaxUsers = 5
        Me.VideoGrabber1.ASFNetworkPort = 0
        Me.VideoGrabber1.ASFProfile = -1
        Me.VideoGrabber1.ASFProfileFromCustomFile = ""
        Me.VideoGrabber1.ASFProfileVersion = VidGrab.TASFProfileVersion.Profile8
        Me.VideoGrabber1.ASFVideoBitRate = -1
        Me.VideoGrabber1.ASFVideoFrameRate = CType(0, Double)
        Me.VideoGrabber1.ASFVideoHeight = -1
        Me.VideoGrabber1.ASFVideoMaxKeyFrameSpacing = -1
        Me.VideoGrabber1.ASFVideoQuality = 80
        Me.VideoGrabber1.ASFVideoWidth = -1
        Me.VideoGrabber1.AspectRatioToUse = -1.0R
        Me.VideoGrabber1.AssociateAudioAndVideoDevices = False
        Me.VideoGrabber1.AudioBalance = 0
        Me.VideoGrabber1.AudioChannelRenderMode = VidGrab.TAudioChannelRenderMode.Mono
        Me.VideoGrabber1.AudioCompressor = My.MySettings.Default.AudioCompressor1
        Me.VideoGrabber1.AudioDevice = My.MySettings.Default.AudioDevice1
        Me.VideoGrabber1.AudioDeviceRendering = True
        Me.VideoGrabber1.AudioFormat = My.MySettings.Default.Audioformat1
        Me.VideoGrabber1.AudioInput = -1
        Me.VideoGrabber1.AudioInputBalance = 0
        Me.VideoGrabber1.AudioInputLevel = 65535
        Me.VideoGrabber1.AudioInputMono = False
        Me.VideoGrabber1.AudioPeakEvent = True
        Me.VideoGrabber1.AudioRecording = True
        Me.VideoGrabber1.AudioRenderer = -1
        Me.VideoGrabber1.AudioSource = VidGrab.TAudioSource.Capture
        Me.VideoGrabber1.AudioStreamNumber = -1
        Me.VideoGrabber1.AudioSyncAdjustment = 0
        Me.VideoGrabber1.AudioSyncAdjustmentEnabled = False
        Me.VideoGrabber1.AudioVolume = 32767
        Me.VideoGrabber1.AutoConnectRelatedPins = True
        Me.VideoGrabber1.AutoFileName = VidGrab.TAutoFileName.Auto_Increment_Six_Digits_Padded
        Me.VideoGrabber1.AutoFileNameMinDigits = 6
        Me.VideoGrabber1.AutoFilePrefix = "SignLab_"
        Me.VideoGrabber1.AutoRefreshPreview = False
        Me.VideoGrabber1.AutoStartPlayer = False
        Me.VideoGrabber1.AVIDurationUpdated = True
        Me.VideoGrabber1.AVIFormatOpenDML = True
        Me.VideoGrabber1.AVIFormatOpenDMLCompatibilityIndex = True
        Me.VideoGrabber1.BackColor = System.Drawing.Color.DarkGray
        Me.VideoGrabber1.BackgroundColor = 0
        Me.VideoGrabber1.BufferCount = -1
        Me.VideoGrabber1.BurstCount = 3
        Me.VideoGrabber1.BurstInterval = 0
        Me.VideoGrabber1.BurstMode = False
        Me.VideoGrabber1.BurstType = VidGrab.TFrameCaptureDest.memory_burst
        Me.VideoGrabber1.BusyCursor = VidGrab.TCursors.Starting_Cursor
        Me.VideoGrabber1.CameraControlSettings = True
        Me.VideoGrabber1.CaptureFileExt = ""
        Me.VideoGrabber1.ColorKey = 1048592
        Me.VideoGrabber1.ColorKeyEnabled = False
        Me.VideoGrabber1.CompressionMode = VidGrab.TCompressionMode.Windows_Media_VBR
        Me.VideoGrabber1.CompressionType = VidGrab.TCompressionType.Two_Pass_VBR___Windows_Media_Video
        Me.VideoGrabber1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.VideoGrabber1.Cropping_Enabled = False
        Me.VideoGrabber1.Cropping_Height = 120
        Me.VideoGrabber1.Cropping_Outbounds = True
        Me.VideoGrabber1.Cropping_Width = 160
        Me.VideoGrabber1.Cropping_X = 0
        Me.VideoGrabber1.Cropping_Y = 0
        Me.VideoGrabber1.Cropping_Zoom = 1.0R
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("VideoDevice", My.MySettings.Default, "VideoDevice1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("AudioDevice", My.MySettings.Default, "AudioDevice1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("VideoSize", My.MySettings.Default, "Videosize1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("VideoSubtype", My.MySettings.Default, "Videosubtype1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("VideoFormat", My.MySettings.Default, "Videoformat1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("AudioFormat", My.MySettings.Default, "Audioformat1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("AudioCompressor", My.MySettings.Default, "AudioCompressor1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("RecordingMethod", My.MySettings.Default, "Recordingmethod1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("VideoCompressor", My.MySettings.Default, "Videocompressor1", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("StoragePath", My.MySettings.Default, "Storagepath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("RecordingTimerInterval", My.MySettings.Default, "Recordingtimer", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.DataBindings.Add(New System.Windows.Forms.Binding("FrameRate", My.MySettings.Default, "Framerate", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.VideoGrabber1.Display_Active = True
        Me.VideoGrabber1.Display_AlphaBlendEnabled = False
        Me.VideoGrabber1.Display_AlphaBlendValue = 180
        Me.VideoGrabber1.Display_AspectRatio = VidGrab.TAspectRatio.OriginalWithoutBlackBarsDetection
        Me.VideoGrabber1.Display_AutoSize = False
        Me.VideoGrabber1.Display_Embedded = True
        Me.VideoGrabber1.Display_FullScreen = False
        Me.VideoGrabber1.Display_Height = 240
        Me.VideoGrabber1.Display_Left = 10
        Me.VideoGrabber1.Display_Monitor = 0
        Me.VideoGrabber1.Display_MouseMovesWindow = True
        Me.VideoGrabber1.Display_PanScanRatio = 50
        Me.VideoGrabber1.Display_StayOnTop = False
        Me.VideoGrabber1.Display_Top = 10
        Me.VideoGrabber1.Display_TransparentColorEnabled = False
        Me.VideoGrabber1.Display_TransparentColorValue = 255
        Me.VideoGrabber1.Display_VideoPortEnabled = True
        Me.VideoGrabber1.Display_Visible = True
        Me.VideoGrabber1.Display_Width = 320
        Me.VideoGrabber1.DoubleBuffered = False
        Me.VideoGrabber1.DroppedFramesPollingInterval = -1
        Me.VideoGrabber1.DualDisplay_Active = False
        Me.VideoGrabber1.DualDisplay_AlphaBlendEnabled = False
        Me.VideoGrabber1.DualDisplay_AlphaBlendValue = 180
        Me.VideoGrabber1.DualDisplay_AspectRatio = VidGrab.TAspectRatio.Window_Size
        Me.VideoGrabber1.DualDisplay_AutoSize = False
        Me.VideoGrabber1.DualDisplay_Embedded = False
        Me.VideoGrabber1.DualDisplay_FullScreen = False
        Me.VideoGrabber1.DualDisplay_Height = 240
        Me.VideoGrabber1.DualDisplay_Left = 20
        Me.VideoGrabber1.DualDisplay_Monitor = 0
        Me.VideoGrabber1.DualDisplay_MouseMovesWindow = True
        Me.VideoGrabber1.DualDisplay_PanScanRatio = 50
        Me.VideoGrabber1.DualDisplay_StayOnTop = False
        Me.VideoGrabber1.DualDisplay_Top = 400
        Me.VideoGrabber1.DualDisplay_TransparentColorEnabled = False
        Me.VideoGrabber1.DualDisplay_TransparentColorValue = 255
        Me.VideoGrabber1.DualDisplay_VideoPortEnabled = False
        Me.VideoGrabber1.DualDisplay_Visible = True
        Me.VideoGrabber1.DualDisplay_Width = 320
        Me.VideoGrabber1.DVDateTimeEnabled = True
        Me.VideoGrabber1.DVDiscontinuityMinimumInterval = 3
        Me.VideoGrabber1.DVDTitle = 0
        Me.VideoGrabber1.DVEncoder_VideoFormat = VidGrab.TDVVideoFormat.DVSD
        Me.VideoGrabber1.DVEncoder_VideoResolution = VidGrab.TDVSize.DV_FULL
        Me.VideoGrabber1.DVEncoder_VideoStandard = VidGrab.TDVVideoStandard.NTSC
        Me.VideoGrabber1.DVRecordingInNativeFormatSeparatesStreams = False
        Me.VideoGrabber1.DVReduceFrameRate = False
        Me.VideoGrabber1.DVRgb219 = False
        Me.VideoGrabber1.DVTimeCodeEnabled = True
        Me.VideoGrabber1.EventNotificationSynchrone = True
        Me.VideoGrabber1.FixFlickerOrBlackCapture = False
        Me.VideoGrabber1.FrameCaptureHeight = -1
        Me.VideoGrabber1.FrameCaptureWidth = -1
        Me.VideoGrabber1.FrameCaptureWithoutOverlay = False
        Me.VideoGrabber1.FrameCaptureZoomSize = 100
        Me.VideoGrabber1.FrameGrabber = VidGrab.TFrameGrabber.Sample_Grabber__v2
        Me.VideoGrabber1.FrameGrabberRGBFormat = VidGrab.TFrameGrabberRGBFormat.ARGB32_4bytes
        Me.VideoGrabber1.FrameNumberStartsFromZero = False
        Me.VideoGrabber1.FrameRate = My.MySettings.Default.Framerate
        Me.VideoGrabber1.HoldRecording = True
        Me.VideoGrabber1.ImageOverlay_AlphaBlend = False
        Me.VideoGrabber1.ImageOverlay_AlphaBlendValue = 180
        Me.VideoGrabber1.ImageOverlay_ChromaKey = False
        Me.VideoGrabber1.ImageOverlay_ChromaKeyLeewayPercent = 25
        Me.VideoGrabber1.ImageOverlay_ChromaKeyRGBColor = 0
        Me.VideoGrabber1.ImageOverlay_Height = -1
        Me.VideoGrabber1.ImageOverlay_LeftLocation = 10
        Me.VideoGrabber1.ImageOverlay_RotationAngle = CType(0, Double)
        Me.VideoGrabber1.ImageOverlay_StretchToVideoSize = False
        Me.VideoGrabber1.ImageOverlay_TopLocation = 10
        Me.VideoGrabber1.ImageOverlay_Transparent = False
        Me.VideoGrabber1.ImageOverlay_TransparentColorValue = 0
        Me.VideoGrabber1.ImageOverlay_UseTransparentColor = False
        Me.VideoGrabber1.ImageOverlay_Width = -1
        Me.VideoGrabber1.ImageOverlayEnabled = False
        Me.VideoGrabber1.ImageOverlaySelector = 0
        Me.VideoGrabber1.IPCameraURL = ""
        Me.VideoGrabber1.JPEGPerformance = VidGrab.TJPEGPerformance.Moderate
        Me.VideoGrabber1.JPEGProgressiveDisplay = False
        Me.VideoGrabber1.JPEGQuality = 100
        Me.VideoGrabber1.LicenseString = ""
        Me.VideoGrabber1.Location = New System.Drawing.Point(6, 34)
        Me.VideoGrabber1.LogoDisplayed = True
        Me.VideoGrabber1.LogoLayout = VidGrab.TLogoLayout.Default
        Me.VideoGrabber1.MixAudioSamples_CurrentSourceLevel = 100
        Me.VideoGrabber1.MixAudioSamples_ExternalSourceLevel = 100
        Me.VideoGrabber1.Mixer_MosaicColumns = 1
        Me.VideoGrabber1.Mixer_MosaicLines = 1
        Me.VideoGrabber1.MotionDetector_CompareBlue = True
        Me.VideoGrabber1.MotionDetector_CompareGreen = True
        Me.VideoGrabber1.MotionDetector_CompareRed = True
        Me.VideoGrabber1.MotionDetector_Enabled = False
        Me.VideoGrabber1.MotionDetector_GreyScale = False
        Me.VideoGrabber1.MotionDetector_Grid = "5555555555 5555555555 5555555555 5555555555 5555555555 5555555555 5555555555 55" & _
            "55555555 5555555555 5555555555"
        Me.VideoGrabber1.MotionDetector_MaxDetectionsPerSecond = CType(0, Double)
        Me.VideoGrabber1.MotionDetector_ReduceCPULoad = 1
        Me.VideoGrabber1.MotionDetector_ReduceVideoNoise = False
        Me.VideoGrabber1.MotionDetector_Triggered = False
        Me.VideoGrabber1.MouseWheelEventEnabled = False
        Me.VideoGrabber1.MpegStreamType = VidGrab.TMpegStreamType.system
        Me.VideoGrabber1.MultiplexedInputEmulation = True
        Me.VideoGrabber1.MultiplexedRole = VidGrab.TMultiplexedRole.None_Multiplexer_Filter
        Me.VideoGrabber1.MultiplexedStabilizationDelay = 100
        Me.VideoGrabber1.MultiplexedSwitchDelay = 0
        Me.VideoGrabber1.Multiplexer = -1
        Me.VideoGrabber1.MuteAudioRendering = False
        Me.VideoGrabber1.Name = "VideoGrabber1"
        Me.VideoGrabber1.NetworkStreaming = VidGrab.TNetworkStreaming.Archiving
        Me.VideoGrabber1.NetworkStreamingType = VidGrab.TNetworkStreamingType.HTTP
        Me.VideoGrabber1.NormalCursor = VidGrab.TCursors.Normal_Cursor
        Me.VideoGrabber1.NotificationMethod = VidGrab.TNotificationMethod.Timer
        Me.VideoGrabber1.NotificationPriority = VidGrab.TThreadPriority.Normal
        Me.VideoGrabber1.NotificationSleepTime = -1
        Me.VideoGrabber1.OverlayAfterTransform = False
        Me.VideoGrabber1.PlayerAudioRendering = True
        Me.VideoGrabber1.PlayerDuration = CType(1, Long)
        Me.VideoGrabber1.PlayerDVSize = VidGrab.TDVSize.DV_FULL
        Me.VideoGrabber1.PlayerFastSeekSpeedRatio = 4
        Me.VideoGrabber1.PlayerFileName = ""
        Me.VideoGrabber1.PlayerForcedCodec = ""
        Me.VideoGrabber1.PlayerFramePosition = CType(1, Long)
        Me.VideoGrabber1.PlayerRefreshPausedDisplay = False
        Me.VideoGrabber1.PlayerRefreshPausedDisplayFrameRate = CType(0, Double)
        Me.VideoGrabber1.PlayerSpeedRatio = 1.0R
        Me.VideoGrabber1.PlayerTimePosition = CType(0, Long)
        Me.VideoGrabber1.PlayerTrackBarSynchrone = True
        Me.VideoGrabber1.PlaylistIndex = 0
        Me.VideoGrabber1.PreallocCapFileCopiedAfterRecording = True
        Me.VideoGrabber1.PreallocCapFileEnabled = False
        Me.VideoGrabber1.PreallocCapFileName = ""
        Me.VideoGrabber1.PreallocCapFileSizeInMB = 100
        Me.VideoGrabber1.PreviewZoomSize = 100
        Me.VideoGrabber1.QuickDeviceInitialization = False
        Me.VideoGrabber1.RawAudioSampleCapture = False
        Me.VideoGrabber1.RawCaptureAsyncEvent = True
        Me.VideoGrabber1.RawSampleCaptureLocation = VidGrab.TRawSampleCaptureLocation.directly_after_capture_device
        Me.VideoGrabber1.RawVideoSampleCapture = False
        Me.VideoGrabber1.RecordingAudioBitRate = -1
        Me.VideoGrabber1.RecordingBacktimedFramesCount = 0
        Me.VideoGrabber1.RecordingCanPause = True
        Me.VideoGrabber1.RecordingFileName = ""
        Me.VideoGrabber1.RecordingInNativeFormat = False
        Me.VideoGrabber1.RecordingMethod = My.MySettings.Default.Recordingmethod1
        Me.VideoGrabber1.RecordingOnMotion_Enabled = False
        Me.VideoGrabber1.RecordingOnMotion_MotionThreshold = CType(0, Double)
        Me.VideoGrabber1.RecordingOnMotion_NoMotionPauseDelayMs = 5000
        Me.VideoGrabber1.RecordingPauseCreatesNewFile = False
        Me.VideoGrabber1.RecordingSize = VidGrab.TRecordingSize.Standardized_Recording_Size
        Me.VideoGrabber1.RecordingTimer = VidGrab.TRecordingTimer.Timer_Control
        Me.VideoGrabber1.RecordingTimerInterval = My.MySettings.Default.Recordingtimer
        Me.VideoGrabber1.RecordingVideoBitRate = -1
        Me.VideoGrabber1.Reencoding_IncludeAudioStream = True
        Me.VideoGrabber1.Reencoding_IncludeVideoStream = True
        Me.VideoGrabber1.Reencoding_Method = VidGrab.TRecordingMethod.Through_the_Use_of_Controls
        Me.VideoGrabber1.Reencoding_NewVideoClip = ""
        Me.VideoGrabber1.Reencoding_SourceVideoClip = ""
        Me.VideoGrabber1.Reencoding_StartFrame = CType(-1, Long)
        Me.VideoGrabber1.Reencoding_StartTime = CType(-1, Long)
        Me.VideoGrabber1.Reencoding_StopFrame = CType(-1, Long)
        Me.VideoGrabber1.Reencoding_StopTime = CType(-1, Long)
        Me.VideoGrabber1.Reencoding_UseAudioCompressor = False
        Me.VideoGrabber1.Reencoding_UseFrameGrabber = True
        Me.VideoGrabber1.Reencoding_UseVideoCompressor = False
        Me.VideoGrabber1.Reencoding_WMVOutput = False
        Me.VideoGrabber1.ScreenRecordingLayeredWindows = False
        Me.VideoGrabber1.ScreenRecordingMonitor = 0
        Me.VideoGrabber1.ScreenRecordingNonVisibleWindows = False
        Me.VideoGrabber1.ScreenRecordingThroughClipboard = False
        Me.VideoGrabber1.ScreenRecordingWithCursor = True
        Me.VideoGrabber1.SendToDV_DeviceIndex = -1
        Me.VideoGrabber1.Size = New System.Drawing.Size(582, 327)
        Me.VideoGrabber1.SpeakerBalance = 0
        Me.VideoGrabber1.SpeakerControl = True
        Me.VideoGrabber1.SpeakerVolume = 65535
        Me.VideoGrabber1.StoragePath = My.MySettings.Default.Storagepath
        Me.VideoGrabber1.StoreDeviceSettingsInRegistry = True
        Me.VideoGrabber1.SyncCommands = True
        Me.VideoGrabber1.SynchronizationRole = VidGrab.TSynchronizationRole.Normal
        Me.VideoGrabber1.Synchronized = False
        Me.VideoGrabber1.SyncPreview = VidGrab.TSyncPreview.Auto
        Me.VideoGrabber1.TabIndex = 0
        Me.VideoGrabber1.TextOverlay_Align = VidGrab.TTextOverlayAlign.Left
        Me.VideoGrabber1.TextOverlay_BkColor = 16777215
        Me.VideoGrabber1.TextOverlay_Enabled = False
        Me.VideoGrabber1.TextOverlay_FontColor = 16776960
        Me.VideoGrabber1.TextOverlay_Left = 0
        Me.VideoGrabber1.TextOverlay_Right = -1
        Me.VideoGrabber1.TextOverlay_Scrolling = False
        Me.VideoGrabber1.TextOverlay_ScrollingSpeed = 1
        Me.VideoGrabber1.TextOverlay_Selector = 0
        Me.VideoGrabber1.TextOverlay_Shadow = False
        Me.VideoGrabber1.TextOverlay_ShadowColor = 0
        Me.VideoGrabber1.TextOverlay_ShadowDirection = VidGrab.TCardinalDirection.BottomRight
        Me.VideoGrabber1.TextOverlay_String = resources.GetString("VideoGrabber1.TextOverlay_String")
        Me.VideoGrabber1.TextOverlay_Top = 0
        Me.VideoGrabber1.TextOverlay_Transparent = True
        Me.VideoGrabber1.ThirdPartyDeinterlacer = ""
        Me.VideoGrabber1.TranslateMouseCoordinates = True
        Me.VideoGrabber1.TunerFrequency = -1
        Me.VideoGrabber1.TunerMode = VidGrab.TTunerMode.Tuner_and_TV
        Me.VideoGrabber1.TVChannel = 0
        Me.VideoGrabber1.TVCountryCode = 0
        Me.VideoGrabber1.TVTunerInputType = VidGrab.TTunerInputType.TV
        Me.VideoGrabber1.TVUseFrequencyOverrides = False
        Me.VideoGrabber1.UseClock = True
        Me.VideoGrabber1.VCRHorizontalLocking = False
        Me.VideoGrabber1.Version = "v8.6.2.6 (build 4561) - September 10, 2012 - Copyright ©2012 Datastead"
        Me.VideoGrabber1.VideoCompression_DataRate = -1
        Me.VideoGrabber1.VideoCompression_KeyFrameRate = -1
        Me.VideoGrabber1.VideoCompression_PFramesPerKeyFrame = -1
        Me.VideoGrabber1.VideoCompression_Quality = CType(1, Double)
        Me.VideoGrabber1.VideoCompression_WindowSize = -1
        Me.VideoGrabber1.VideoCompressor = My.MySettings.Default.Videocompressor1
        Me.VideoGrabber1.VideoControlSettings = True
        Me.VideoGrabber1.VideoCursor = VidGrab.TCursors.Normal_Cursor
        Me.VideoGrabber1.VideoDevice = My.MySettings.Default.VideoDevice1
        Me.VideoGrabber1.VideoFormat = My.MySettings.Default.Videoformat1
        Me.VideoGrabber1.VideoFromImages_BitmapsSortedBy = VidGrab.TFileSort.By_name
        Me.VideoGrabber1.VideoFromImages_RepeatIndefinitely = False
        Me.VideoGrabber1.VideoFromImages_SourceDirectory = "C:\Program Files (x86)\Microsoft Visual Studio 10.0\Common7\IDE"
        Me.VideoGrabber1.VideoFromImages_TemporaryFile = "SetOfBitmaps01.dat"
        Me.VideoGrabber1.VideoInput = -1
        Me.VideoGrabber1.VideoProcessing_Brightness = 0
        Me.VideoGrabber1.VideoProcessing_Contrast = 0
        Me.VideoGrabber1.VideoProcessing_Deinterlacing = VidGrab.TVideoDeinterlacing.Disabled
        Me.VideoGrabber1.VideoProcessing_FlipHorizontal = False
        Me.VideoGrabber1.VideoProcessing_FlipVertical = False
        Me.VideoGrabber1.VideoProcessing_GrayScale = False
        Me.VideoGrabber1.VideoProcessing_Hue = 0
        Me.VideoGrabber1.VideoProcessing_InvertColors = False
        Me.VideoGrabber1.VideoProcessing_Pixellization = 1
        Me.VideoGrabber1.VideoProcessing_Rotation = VidGrab.TVideoRotation.None
        Me.VideoGrabber1.VideoProcessing_RotationCustomAngle = 45.5R
        Me.VideoGrabber1.VideoProcessing_Saturation = 0
        Me.VideoGrabber1.VideoQualitySettings = True
        Me.VideoGrabber1.VideoRenderer = VidGrab.TVideoRenderer.Direct_Draw
        Me.VideoGrabber1.VideoRendererExternal = VidGrab.TVideoRendererExternal.None
        Me.VideoGrabber1.VideoRendererExternalIndex = -1
        Me.VideoGrabber1.VideoSize = My.MySettings.Default.Videosize1
        Me.VideoGrabber1.VideoSource = VidGrab.TVideoSource.vs_VideoCaptureDevice
        Me.VideoGrabber1.VideoSource_FileOrURL = ""
        Me.VideoGrabber1.VideoSource_FileOrURL_StartTime = CType(-1, Long)
        Me.VideoGrabber1.VideoSource_FileOrURL_StopTime = CType(-1, Long)
        Me.VideoGrabber1.VideoSubtype = My.MySettings.Default.Videosubtype1
        Me.VideoGrabber1.VideoVisibleWhenStopped = False
        Me.VideoGrabber1.VirtualAudioStreamControl = -1
        Me.VideoGrabber1.VirtualVideoStreamControl = -1
        Me.VideoGrabber1.VuMeter = VidGrab.TVuMeter.On___Input_after_Mute
        Me.VideoGrabber1.WebcamStillCaptureButton = VidGrab.TWebcamStillCaptureButton.Disabled
        Me.VideoGrabber1.ZoomCoeff = 1000
        Me.VideoGrabber1.ZoomXCenter = 0
        Me.VideoGrabber1.ZoomYCenter = 0
        '
        'Tabcontrol1
        '
        Me.Tabcontrol1.Controls.Add(Me.tabPlay)
        Me.Tabcontrol1.Controls.Add(Me.tabCapture)
        Me.Tabcontrol1.Controls.Add(Me.tabTrim)
        Me.Tabcontrol1.Controls.Add(Me.tabSend)
        Me.Tabcontrol1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tabcontrol1.HotTrack = True
        Me.Tabcontrol1.Location = New System.Drawing.Point(10, 410)
        Me.Tabcontrol1.Name = "Tabcontrol1"
        Me.Tabcontrol1.Padding = New System.Drawing.Point(16, 5)
        Me.Tabcontrol1.SelectedIndex = 0
        Me.Tabcontrol1.Size = New System.Drawing.Size(1168, 203)
        Me.Tabcontrol1.TabIndex = 5
        '
        'tabPlay
        '
        Me.tabPlay.BackColor = System.Drawing.SystemColors.Control
        Me.tabPlay.Controls.Add(Me.btnMute1)
        Me.tabPlay.Controls.Add(Me.trkVol1)
        Me.tabPlay.Controls.Add(Me.btnPlayslow1)
        Me.tabPlay.Controls.Add(Me.btnPlay1)
        Me.tabPlay.Controls.Add(Me.btnPause1)
        Me.tabPlay.Controls.Add(Me.btnPlusv1)
        Me.tabPlay.Controls.Add(Me.btnGotransmit)
        Me.tabPlay.Controls.Add(Me.btnStop1)
        Me.tabPlay.Controls.Add(Me.chkSync)
        Me.tabPlay.Controls.Add(Me.trkVol2)
        Me.tabPlay.Controls.Add(Me.btnReset)
        Me.tabPlay.Controls.Add(Me.btnMute2)
        Me.tabPlay.Controls.Add(Me.btnPause2)
        Me.tabPlay.Controls.Add(Me.btnPlusv2)
        Me.tabPlay.Controls.Add(Me.btnPlay2)
        Me.tabPlay.Controls.Add(Me.btnPlayslow2)
        Me.tabPlay.Controls.Add(Me.btnStop2)
        Me.tabPlay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPlay.Location = New System.Drawing.Point(4, 26)
        Me.tabPlay.Name = "tabPlay"
        Me.tabPlay.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPlay.Size = New System.Drawing.Size(1160, 173)
        Me.tabPlay.TabIndex = 0
        Me.tabPlay.Text = "Toisto"
        '
        'tabCapture
        '
        Me.tabCapture.BackColor = System.Drawing.SystemColors.Control
        Me.tabCapture.Controls.Add(Me.Label4)
        Me.tabCapture.Controls.Add(Me.chkWindowcapture)
        Me.tabCapture.Controls.Add(Me.chkScreencapture)
        Me.tabCapture.Controls.Add(Me.chkPauseboth)
        Me.tabCapture.Controls.Add(Me.btnCleartext)
        Me.tabCapture.Controls.Add(Me.trkVol2a)
        Me.tabCapture.Controls.Add(Me.trkVol1a)
        Me.tabCapture.Controls.Add(Me.VU1l)
        Me.tabCapture.Controls.Add(Me.chkSyncRec)
        Me.tabCapture.Controls.Add(Me.chkOverlay)
        Me.tabCapture.Controls.Add(Me.textOverlay)
        Me.tabCapture.Controls.Add(Me.chkVisible)
        Me.tabCapture.Controls.Add(Me.chkMirror)
        Me.tabCapture.Controls.Add(Me.GroupBox1)
        Me.tabCapture.Controls.Add(Me.btnMute2a)
        Me.tabCapture.Controls.Add(Me.btnPause2a)
        Me.tabCapture.Controls.Add(Me.btnPlusv2a)
        Me.tabCapture.Controls.Add(Me.btnPlay2a)
        Me.tabCapture.Controls.Add(Me.btnPlayslow2a)
        Me.tabCapture.Controls.Add(Me.btnStop2a)
        Me.tabCapture.Controls.Add(Me.btnMute1a)
        Me.tabCapture.Controls.Add(Me.btnCapture)
        Me.tabCapture.Controls.Add(Me.btnStoprec)
        Me.tabCapture.Controls.Add(Me.btnPauserec)
        Me.tabCapture.Controls.Add(Me.GroupBox3)
        Me.tabCapture.Location = New System.Drawing.Point(4, 26)
        Me.tabCapture.Name = "tabCapture"
        Me.tabCapture.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCapture.Size = New System.Drawing.Size(1160, 173)
        Me.tabCapture.TabIndex = 1
        Me.tabCapture.Text = "Tallennus"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(262, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Kameran sijaan:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkRechidden)
        Me.GroupBox3.Controls.Add(Me.lblPipsize)
        Me.GroupBox3.Controls.Add(Me.btnWincap)
        Me.GroupBox3.Controls.Add(Me.trkPipsize)
        Me.GroupBox3.Controls.Add(Me.btnLopeta)
        Me.GroupBox3.Controls.Add(Me.chkPip)
        Me.GroupBox3.Controls.Add(Me.chkMixaudio)
        Me.GroupBox3.Location = New System.Drawing.Point(583, 73)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(432, 86)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Lisää tallenteeseen"
        '
        'lblPipsize
        '
        Me.lblPipsize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPipsize.Location = New System.Drawing.Point(88, 59)
        Me.lblPipsize.Name = "lblPipsize"
        Me.lblPipsize.Size = New System.Drawing.Size(67, 20)
        Me.lblPipsize.TabIndex = 22
        Me.lblPipsize.Text = "Normaali"
        '
        'tabTrim
        '
        Me.tabTrim.BackColor = System.Drawing.SystemColors.Control
        Me.tabTrim.Controls.Add(Me.Label5)
        Me.tabTrim.Controls.Add(Me.btnResTrim)
        Me.tabTrim.Controls.Add(Me.Label3)
        Me.tabTrim.Controls.Add(Me.chkPoistavideo)
        Me.tabTrim.Controls.Add(Me.chkPoistaaanet)
        Me.tabTrim.Controls.Add(Me.btnTallenna)
        Me.tabTrim.Controls.Add(Me.lblKestoaika)
        Me.tabTrim.Controls.Add(Me.btnSetstart)
        Me.tabTrim.Controls.Add(Me.lblLoppuaika)
        Me.tabTrim.Controls.Add(Me.lblAlkuaika)
        Me.tabTrim.Controls.Add(Me.Label2)
        Me.tabTrim.Controls.Add(Me.Label1)
        Me.tabTrim.Controls.Add(Me.TrackBar4)
        Me.tabTrim.Controls.Add(Me.TrackBar3)
        Me.tabTrim.Controls.Add(Me.btnPlaytrim)
        Me.tabTrim.Controls.Add(Me.btnPause)
        Me.tabTrim.Controls.Add(Me.btnStop)
        Me.tabTrim.Location = New System.Drawing.Point(4, 26)
        Me.tabTrim.Name = "tabTrim"
        Me.tabTrim.Size = New System.Drawing.Size(1160, 173)
        Me.tabTrim.TabIndex = 3
        Me.tabTrim.Text = "Muokkaus"
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(399, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(282, 90)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'btnResTrim
        '
        Me.btnResTrim.Location = New System.Drawing.Point(868, 73)
        Me.btnResTrim.Name = "btnResTrim"
        Me.btnResTrim.Size = New System.Drawing.Size(98, 32)
        Me.btnResTrim.TabIndex = 22
        Me.btnResTrim.Text = "Nollaa"
        Me.btnResTrim.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(768, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Kesto:"
        '
        'btnTallenna
        '
        Me.btnTallenna.Enabled = False
        Me.btnTallenna.Location = New System.Drawing.Point(183, 89)
        Me.btnTallenna.Name = "btnTallenna"
        Me.btnTallenna.Size = New System.Drawing.Size(107, 44)
        Me.btnTallenna.TabIndex = 15
        Me.btnTallenna.Text = "Tallenna tiedosto"
        Me.btnTallenna.UseVisualStyleBackColor = True
        '
        'lblKestoaika
        '
        Me.lblKestoaika.AutoSize = True
        Me.lblKestoaika.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKestoaika.Location = New System.Drawing.Point(814, 89)
        Me.lblKestoaika.Name = "lblKestoaika"
        Me.lblKestoaika.Size = New System.Drawing.Size(56, 16)
        Me.lblKestoaika.TabIndex = 13
        Me.lblKestoaika.Text = "00:00:00"
        '
        'btnSetstart
        '
        Me.btnSetstart.Location = New System.Drawing.Point(868, 15)
        Me.btnSetstart.Name = "btnSetstart"
        Me.btnSetstart.Size = New System.Drawing.Size(98, 55)
        Me.btnSetstart.TabIndex = 11
        Me.btnSetstart.Text = "Aseta uusi alku- ja loppukohta"
        Me.btnSetstart.UseVisualStyleBackColor = True
        '
        'lblLoppuaika
        '
        Me.lblLoppuaika.AutoSize = True
        Me.lblLoppuaika.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoppuaika.ForeColor = System.Drawing.Color.Gray
        Me.lblLoppuaika.Location = New System.Drawing.Point(814, 54)
        Me.lblLoppuaika.Name = "lblLoppuaika"
        Me.lblLoppuaika.Size = New System.Drawing.Size(56, 16)
        Me.lblLoppuaika.TabIndex = 5
        Me.lblLoppuaika.Text = "00:00:00"
        '
        'lblAlkuaika
        '
        Me.lblAlkuaika.AutoSize = True
        Me.lblAlkuaika.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlkuaika.ForeColor = System.Drawing.Color.Gray
        Me.lblAlkuaika.Location = New System.Drawing.Point(814, 18)
        Me.lblAlkuaika.Name = "lblAlkuaika"
        Me.lblAlkuaika.Size = New System.Drawing.Size(56, 16)
        Me.lblAlkuaika.TabIndex = 4
        Me.lblAlkuaika.Text = "00:00:00"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Loppu"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(28, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Alku"
        '
        'TrackBar4
        '
        Me.TrackBar4.Location = New System.Drawing.Point(62, 42)
        Me.TrackBar4.Name = "TrackBar4"
        Me.TrackBar4.Size = New System.Drawing.Size(746, 45)
        Me.TrackBar4.TabIndex = 1
        Me.TrackBar4.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        Me.TrackBar4.Value = 10
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(62, 14)
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(746, 45)
        Me.TrackBar3.TabIndex = 0
        '
        'tabSend
        '
        Me.tabSend.BackColor = System.Drawing.SystemColors.Control
        Me.tabSend.Controls.Add(Me.btnPlayTransmit)
        Me.tabSend.Controls.Add(Me.GroupBox4)
        Me.tabSend.Controls.Add(Me.textClients)
        Me.tabSend.Controls.Add(Me.GroupBox2)
        Me.tabSend.Controls.Add(Me.lblClientcount)
        Me.tabSend.Controls.Add(Me.lblStreamURL)
        Me.tabSend.Controls.Add(Me.btnPause2b)
        Me.tabSend.Controls.Add(Me.btnPlay2b)
        Me.tabSend.Controls.Add(Me.btnStop2b)
        Me.tabSend.Location = New System.Drawing.Point(4, 26)
        Me.tabSend.Name = "tabSend"
        Me.tabSend.Size = New System.Drawing.Size(1160, 173)
        Me.tabSend.TabIndex = 2
        Me.tabSend.Text = "Lähetys"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbtnScreenSource)
        Me.GroupBox4.Controls.Add(Me.rbtnVideoSource)
        Me.GroupBox4.Controls.Add(Me.rbtnFileSource)
        Me.GroupBox4.Location = New System.Drawing.Point(758, 63)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(321, 42)
        Me.GroupBox4.TabIndex = 58
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Source"
        '
        'rbtnScreenSource
        '
        Me.rbtnScreenSource.AutoSize = True
        Me.rbtnScreenSource.Location = New System.Drawing.Point(214, 19)
        Me.rbtnScreenSource.Name = "rbtnScreenSource"
        Me.rbtnScreenSource.Size = New System.Drawing.Size(98, 17)
        Me.rbtnScreenSource.TabIndex = 2
        Me.rbtnScreenSource.Text = "Screen capture"
        Me.rbtnScreenSource.UseVisualStyleBackColor = True
        '
        'rbtnVideoSource
        '
        Me.rbtnVideoSource.AutoSize = True
        Me.rbtnVideoSource.Location = New System.Drawing.Point(109, 19)
        Me.rbtnVideoSource.Name = "rbtnVideoSource"
        Me.rbtnVideoSource.Size = New System.Drawing.Size(91, 17)
        Me.rbtnVideoSource.TabIndex = 1
        Me.rbtnVideoSource.Text = "Video capture"
        Me.rbtnVideoSource.UseVisualStyleBackColor = True
        '
        'rbtnFileSource
        '
        Me.rbtnFileSource.AutoSize = True
        Me.rbtnFileSource.Checked = True
        Me.rbtnFileSource.Location = New System.Drawing.Point(8, 19)
        Me.rbtnFileSource.Name = "rbtnFileSource"
        Me.rbtnFileSource.Size = New System.Drawing.Size(41, 17)
        Me.rbtnFileSource.TabIndex = 0
        Me.rbtnFileSource.TabStop = True
        Me.rbtnFileSource.Text = "File"
        Me.rbtnFileSource.UseVisualStyleBackColor = True
        '
        'textClients
        '
        Me.textClients.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.textClients.Location = New System.Drawing.Point(349, 24)
        Me.textClients.Multiline = True
        Me.textClients.Name = "textClients"
        Me.textClients.ReadOnly = True
        Me.textClients.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textClients.Size = New System.Drawing.Size(224, 143)
        Me.textClients.TabIndex = 57
        Me.textClients.TabStop = False
        '
        'lblSaving
        '
        Me.lblSaving.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaving.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSaving.Location = New System.Drawing.Point(600, 616)
        Me.lblSaving.Name = "lblSaving"
        Me.lblSaving.Size = New System.Drawing.Size(235, 24)
        Me.lblSaving.TabIndex = 21
        Me.lblSaving.Text = "Tallennus/pakkaus..."
        Me.lblSaving.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSaving.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(831, 615)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(333, 23)
        Me.ProgressBar1.TabIndex = 20
        Me.ProgressBar1.Visible = False
        '
        'pictAudio1
        '
        Me.pictAudio1.Image = CType(resources.GetObject("pictAudio1.Image"), System.Drawing.Image)
        Me.pictAudio1.InitialImage = Nothing
        Me.pictAudio1.Location = New System.Drawing.Point(147, 47)
        Me.pictAudio1.Name = "pictAudio1"
        Me.pictAudio1.Size = New System.Drawing.Size(300, 300)
        Me.pictAudio1.TabIndex = 65
        Me.pictAudio1.TabStop = False
        Me.pictAudio1.Visible = False
        '
        'pictAudio
        '
        Me.pictAudio.Image = CType(resources.GetObject("pictAudio.Image"), System.Drawing.Image)
        Me.pictAudio.InitialImage = Nothing
        Me.pictAudio.Location = New System.Drawing.Point(737, 47)
        Me.pictAudio.Name = "pictAudio"
        Me.pictAudio.Size = New System.Drawing.Size(300, 300)
        Me.pictAudio.TabIndex = 64
        Me.pictAudio.TabStop = False
        Me.pictAudio.Visible = False
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(599, 21)
        Me.pictureBox1.TabIndex = 66
        Me.pictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.panel6)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Controls.Add(Me.pictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1184, 28)
        Me.Panel1.TabIndex = 67
        '
        'panel6
        '
        Me.panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panel6.Controls.Add(Me.pbClose)
        Me.panel6.Controls.Add(Me.pbMin)
        Me.panel6.Controls.Add(Me.pbMax)
        Me.panel6.Location = New System.Drawing.Point(1130, 2)
        Me.panel6.Name = "panel6"
        Me.panel6.Size = New System.Drawing.Size(51, 21)
        Me.panel6.TabIndex = 67
        '
        'FrmDuoMain
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1184, 644)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblSaving)
        Me.Controls.Add(Me.lblDuration2)
        Me.Controls.Add(Me.lblDuration1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Tabcontrol1)
        Me.Controls.Add(Me.pictAudio1)
        Me.Controls.Add(Me.pictAudio)
        Me.Controls.Add(Me.StatusStrip2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnOpenfile2)
        Me.Controls.Add(Me.btnOpenfile1)
        Me.Controls.Add(Me.TrackBar2)
        Me.Controls.Add(Me.VideoGrabber1)
        Me.Controls.Add(Me.VideoGrabber2)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1200, 660)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(610, 660)
        Me.Name = "FrmDuoMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trkVol1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVol2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.trkVol1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkVol2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trkPipsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.Tabcontrol1.ResumeLayout(False)
        Me.tabPlay.ResumeLayout(False)
        Me.tabPlay.PerformLayout()
        Me.tabCapture.ResumeLayout(False)
        Me.tabCapture.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabTrim.ResumeLayout(False)
        Me.tabTrim.PerformLayout()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSend.ResumeLayout(False)
        Me.tabSend.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pictAudio1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
