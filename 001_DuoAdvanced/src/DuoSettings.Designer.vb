<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DuoSettings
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DuoSettings))
        Me.ComboVideodevices = New System.Windows.Forms.ComboBox()
        Me.ComboAudiodevices = New System.Windows.Forms.ComboBox()
        Me.ComboVideocompressors = New System.Windows.Forms.ComboBox()
        Me.ComboAudiocompressors = New System.Windows.Forms.ComboBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ComboVideosubtype = New System.Windows.Forms.ComboBox()
        Me.ComboVideosizes = New System.Windows.Forms.ComboBox()
        Me.ComboRectimer = New System.Windows.Forms.ComboBox()
        Me.ComboRectype = New System.Windows.Forms.ComboBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnFolderdialog = New System.Windows.Forms.Button()
        Me.lblFramerate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.chkEnablepassword = New System.Windows.Forms.CheckBox()
        Me.txtPass1 = New System.Windows.Forms.TextBox()
        Me.txtPass2 = New System.Windows.Forms.TextBox()
        Me.btnPasswordOK = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupGeneral = New System.Windows.Forms.GroupBox()
        Me.chkEnablepip = New System.Windows.Forms.CheckBox()
        Me.chkEnablestream = New System.Windows.Forms.CheckBox()
        Me.TxtRecfolder = New System.Windows.Forms.TextBox()
        Me.TxtTeacherURL = New System.Windows.Forms.TextBox()
        Me.GroupVideo = New System.Windows.Forms.GroupBox()
        Me.btnCaptdlg = New System.Windows.Forms.Button()
        Me.btnVidcompdlg = New System.Windows.Forms.Button()
        Me.btnSteamcfg = New System.Windows.Forms.Button()
        Me.GroupAudio = New System.Windows.Forms.GroupBox()
        Me.btnAudiodlg = New System.Windows.Forms.Button()
        Me.btnAcompdlg = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.btnDefaultSettingsLoad = New System.Windows.Forms.Button()
        Me.btnDefaultSettingsSave = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblDefaultSettings = New System.Windows.Forms.Label()
        Me.GroupGeneral.SuspendLayout()
        Me.GroupVideo.SuspendLayout()
        Me.GroupAudio.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboVideodevices
        '
        Me.ComboVideodevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideodevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideodevices.FormattingEnabled = True
        Me.ComboVideodevices.Location = New System.Drawing.Point(116, 19)
        Me.ComboVideodevices.Name = "ComboVideodevices"
        Me.ComboVideodevices.Size = New System.Drawing.Size(317, 21)
        Me.ComboVideodevices.TabIndex = 0
        '
        'ComboAudiodevices
        '
        Me.ComboAudiodevices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudiodevices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAudiodevices.FormattingEnabled = True
        Me.ComboAudiodevices.Location = New System.Drawing.Point(117, 19)
        Me.ComboAudiodevices.Name = "ComboAudiodevices"
        Me.ComboAudiodevices.Size = New System.Drawing.Size(317, 21)
        Me.ComboAudiodevices.TabIndex = 0
        '
        'ComboVideocompressors
        '
        Me.ComboVideocompressors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideocompressors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideocompressors.FormattingEnabled = True
        Me.ComboVideocompressors.Location = New System.Drawing.Point(116, 46)
        Me.ComboVideocompressors.Name = "ComboVideocompressors"
        Me.ComboVideocompressors.Size = New System.Drawing.Size(317, 21)
        Me.ComboVideocompressors.TabIndex = 2
        '
        'ComboAudiocompressors
        '
        Me.ComboAudiocompressors.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAudiocompressors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboAudiocompressors.FormattingEnabled = True
        Me.ComboAudiocompressors.Location = New System.Drawing.Point(117, 46)
        Me.ComboAudiocompressors.Name = "ComboAudiocompressors"
        Me.ComboAudiocompressors.Size = New System.Drawing.Size(317, 21)
        Me.ComboAudiocompressors.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(203, 488)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "Käytä"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(284, 488)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "Sulje"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ComboVideosubtype
        '
        Me.ComboVideosubtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideosubtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideosubtype.FormattingEnabled = True
        Me.ComboVideosubtype.Location = New System.Drawing.Point(116, 74)
        Me.ComboVideosubtype.Name = "ComboVideosubtype"
        Me.ComboVideosubtype.Size = New System.Drawing.Size(317, 21)
        Me.ComboVideosubtype.TabIndex = 4
        '
        'ComboVideosizes
        '
        Me.ComboVideosizes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboVideosizes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboVideosizes.FormattingEnabled = True
        Me.ComboVideosizes.Location = New System.Drawing.Point(116, 102)
        Me.ComboVideosizes.Name = "ComboVideosizes"
        Me.ComboVideosizes.Size = New System.Drawing.Size(317, 21)
        Me.ComboVideosizes.TabIndex = 5
        '
        'ComboRectimer
        '
        Me.ComboRectimer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRectimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboRectimer.FormattingEnabled = True
        Me.ComboRectimer.Location = New System.Drawing.Point(121, 78)
        Me.ComboRectimer.Name = "ComboRectimer"
        Me.ComboRectimer.Size = New System.Drawing.Size(317, 21)
        Me.ComboRectimer.TabIndex = 2
        '
        'ComboRectype
        '
        Me.ComboRectype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRectype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboRectype.FormattingEnabled = True
        Me.ComboRectype.Location = New System.Drawing.Point(121, 51)
        Me.ComboRectype.Name = "ComboRectype"
        Me.ComboRectype.Size = New System.Drawing.Size(317, 21)
        Me.ComboRectype.TabIndex = 1
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Valitse tallennuskansio"
        '
        'btnFolderdialog
        '
        Me.btnFolderdialog.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFolderdialog.Location = New System.Drawing.Point(121, 22)
        Me.btnFolderdialog.Name = "btnFolderdialog"
        Me.btnFolderdialog.Size = New System.Drawing.Size(64, 23)
        Me.btnFolderdialog.TabIndex = 0
        Me.btnFolderdialog.Text = "Selaa"
        Me.btnFolderdialog.UseVisualStyleBackColor = True
        '
        'lblFramerate
        '
        Me.lblFramerate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFramerate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFramerate.Location = New System.Drawing.Point(116, 128)
        Me.lblFramerate.Name = "lblFramerate"
        Me.lblFramerate.Size = New System.Drawing.Size(317, 21)
        Me.lblFramerate.TabIndex = 6
        Me.lblFramerate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 17)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Tallennuskansio:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoEllipsis = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 17)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Tallennusmuoto (video):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoEllipsis = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 17)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Max. tallennusaika (minuuttia):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 21)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Videolähde:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(10, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 21)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Videon pakkaus:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(10, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 21)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Videon alityyppi:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 21)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Videon koko:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(10, 128)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 21)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Kuvataajuus (fps):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 31
        Me.Label9.Text = "Audiolähde:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Audion pakkaus:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 107)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 17)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Opettajan URL:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnRefresh
        '
        Me.btnRefresh.Location = New System.Drawing.Point(395, 488)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(90, 23)
        Me.btnRefresh.TabIndex = 6
        Me.btnRefresh.Text = "Päivitä luettelot"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'chkEnablepassword
        '
        Me.chkEnablepassword.AutoSize = True
        Me.chkEnablepassword.Location = New System.Drawing.Point(116, 13)
        Me.chkEnablepassword.Name = "chkEnablepassword"
        Me.chkEnablepassword.Size = New System.Drawing.Size(163, 17)
        Me.chkEnablepassword.TabIndex = 0
        Me.chkEnablepassword.Text = "Suojaa asetukset salasanalla"
        Me.chkEnablepassword.UseVisualStyleBackColor = True
        '
        'txtPass1
        '
        Me.txtPass1.Enabled = False
        Me.txtPass1.Location = New System.Drawing.Point(116, 37)
        Me.txtPass1.MaxLength = 10
        Me.txtPass1.Name = "txtPass1"
        Me.txtPass1.Size = New System.Drawing.Size(91, 20)
        Me.txtPass1.TabIndex = 1
        Me.txtPass1.UseSystemPasswordChar = True
        '
        'txtPass2
        '
        Me.txtPass2.Enabled = False
        Me.txtPass2.Location = New System.Drawing.Point(116, 63)
        Me.txtPass2.MaxLength = 10
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.Size = New System.Drawing.Size(91, 20)
        Me.txtPass2.TabIndex = 2
        Me.txtPass2.UseSystemPasswordChar = True
        '
        'btnPasswordOK
        '
        Me.btnPasswordOK.Enabled = False
        Me.btnPasswordOK.Location = New System.Drawing.Point(226, 63)
        Me.btnPasswordOK.Name = "btnPasswordOK"
        Me.btnPasswordOK.Size = New System.Drawing.Size(75, 23)
        Me.btnPasswordOK.TabIndex = 3
        Me.btnPasswordOK.Text = "OK"
        Me.btnPasswordOK.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Enabled = False
        Me.Label12.Location = New System.Drawing.Point(3, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 13)
        Me.Label12.TabIndex = 40
        Me.Label12.Text = "Salasana:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.Enabled = False
        Me.Label13.Location = New System.Drawing.Point(3, 66)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 32)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Toista salasana:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupGeneral
        '
        Me.GroupGeneral.Controls.Add(Me.chkEnablepip)
        Me.GroupGeneral.Controls.Add(Me.chkEnablestream)
        Me.GroupGeneral.Controls.Add(Me.ComboRectype)
        Me.GroupGeneral.Controls.Add(Me.ComboRectimer)
        Me.GroupGeneral.Controls.Add(Me.TxtRecfolder)
        Me.GroupGeneral.Controls.Add(Me.btnFolderdialog)
        Me.GroupGeneral.Controls.Add(Me.Label1)
        Me.GroupGeneral.Controls.Add(Me.Label2)
        Me.GroupGeneral.Controls.Add(Me.Label3)
        Me.GroupGeneral.Controls.Add(Me.Label11)
        Me.GroupGeneral.Controls.Add(Me.TxtTeacherURL)
        Me.GroupGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupGeneral.Location = New System.Drawing.Point(12, 9)
        Me.GroupGeneral.Name = "GroupGeneral"
        Me.GroupGeneral.Size = New System.Drawing.Size(490, 175)
        Me.GroupGeneral.TabIndex = 0
        Me.GroupGeneral.TabStop = False
        Me.GroupGeneral.Text = "Yleiset"
        '
        'chkEnablepip
        '
        Me.chkEnablepip.AutoSize = True
        Me.chkEnablepip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnablepip.Location = New System.Drawing.Point(236, 143)
        Me.chkEnablepip.Name = "chkEnablepip"
        Me.chkEnablepip.Size = New System.Drawing.Size(124, 17)
        Me.chkEnablepip.TabIndex = 5
        Me.chkEnablepip.Text = "Salli PiP ja Mix Audio"
        Me.chkEnablepip.UseVisualStyleBackColor = True
        '
        'chkEnablestream
        '
        Me.chkEnablestream.AutoSize = True
        Me.chkEnablestream.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnablestream.Location = New System.Drawing.Point(121, 143)
        Me.chkEnablestream.Name = "chkEnablestream"
        Me.chkEnablestream.Size = New System.Drawing.Size(81, 17)
        Me.chkEnablestream.TabIndex = 4
        Me.chkEnablestream.Text = "Salli lähetys"
        Me.chkEnablestream.UseVisualStyleBackColor = True
        '
        'TxtRecfolder
        '
        Me.TxtRecfolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtRecfolder.Location = New System.Drawing.Point(191, 24)
        Me.TxtRecfolder.Name = "TxtRecfolder"
        Me.TxtRecfolder.ReadOnly = True
        Me.TxtRecfolder.Size = New System.Drawing.Size(247, 20)
        Me.TxtRecfolder.TabIndex = 7
        Me.TxtRecfolder.TabStop = False
        Me.TxtRecfolder.Text = My.MySettings.Default.Storagepath
        '
        'TxtTeacherURL
        '
        Me.TxtTeacherURL.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TeacherURL", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtTeacherURL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTeacherURL.Location = New System.Drawing.Point(121, 105)
        Me.TxtTeacherURL.Name = "TxtTeacherURL"
        Me.TxtTeacherURL.Size = New System.Drawing.Size(317, 20)
        Me.TxtTeacherURL.TabIndex = 3
        Me.TxtTeacherURL.Text = My.MySettings.Default.TeacherURL
        '
        'GroupVideo
        '
        Me.GroupVideo.Controls.Add(Me.ComboVideodevices)
        Me.GroupVideo.Controls.Add(Me.ComboVideocompressors)
        Me.GroupVideo.Controls.Add(Me.ComboVideosubtype)
        Me.GroupVideo.Controls.Add(Me.ComboVideosizes)
        Me.GroupVideo.Controls.Add(Me.btnCaptdlg)
        Me.GroupVideo.Controls.Add(Me.btnVidcompdlg)
        Me.GroupVideo.Controls.Add(Me.btnSteamcfg)
        Me.GroupVideo.Controls.Add(Me.Label8)
        Me.GroupVideo.Controls.Add(Me.lblFramerate)
        Me.GroupVideo.Controls.Add(Me.Label7)
        Me.GroupVideo.Controls.Add(Me.Label4)
        Me.GroupVideo.Controls.Add(Me.Label6)
        Me.GroupVideo.Controls.Add(Me.Label5)
        Me.GroupVideo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupVideo.Location = New System.Drawing.Point(12, 198)
        Me.GroupVideo.Name = "GroupVideo"
        Me.GroupVideo.Size = New System.Drawing.Size(490, 172)
        Me.GroupVideo.TabIndex = 1
        Me.GroupVideo.TabStop = False
        Me.GroupVideo.Text = "Video"
        '
        'btnCaptdlg
        '
        Me.btnCaptdlg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaptdlg.Image = CType(resources.GetObject("btnCaptdlg.Image"), System.Drawing.Image)
        Me.btnCaptdlg.Location = New System.Drawing.Point(439, 18)
        Me.btnCaptdlg.Name = "btnCaptdlg"
        Me.btnCaptdlg.Size = New System.Drawing.Size(33, 23)
        Me.btnCaptdlg.TabIndex = 1
        Me.btnCaptdlg.UseVisualStyleBackColor = True
        '
        'btnVidcompdlg
        '
        Me.btnVidcompdlg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVidcompdlg.Image = CType(resources.GetObject("btnVidcompdlg.Image"), System.Drawing.Image)
        Me.btnVidcompdlg.Location = New System.Drawing.Point(439, 45)
        Me.btnVidcompdlg.Name = "btnVidcompdlg"
        Me.btnVidcompdlg.Size = New System.Drawing.Size(33, 23)
        Me.btnVidcompdlg.TabIndex = 3
        Me.btnVidcompdlg.UseVisualStyleBackColor = True
        '
        'btnSteamcfg
        '
        Me.btnSteamcfg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSteamcfg.Image = CType(resources.GetObject("btnSteamcfg.Image"), System.Drawing.Image)
        Me.btnSteamcfg.Location = New System.Drawing.Point(439, 73)
        Me.btnSteamcfg.Name = "btnSteamcfg"
        Me.btnSteamcfg.Size = New System.Drawing.Size(33, 77)
        Me.btnSteamcfg.TabIndex = 7
        Me.btnSteamcfg.UseVisualStyleBackColor = True
        '
        'GroupAudio
        '
        Me.GroupAudio.Controls.Add(Me.ComboAudiodevices)
        Me.GroupAudio.Controls.Add(Me.ComboAudiocompressors)
        Me.GroupAudio.Controls.Add(Me.btnAudiodlg)
        Me.GroupAudio.Controls.Add(Me.btnAcompdlg)
        Me.GroupAudio.Controls.Add(Me.Label9)
        Me.GroupAudio.Controls.Add(Me.Label10)
        Me.GroupAudio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupAudio.Location = New System.Drawing.Point(12, 385)
        Me.GroupAudio.Name = "GroupAudio"
        Me.GroupAudio.Size = New System.Drawing.Size(490, 87)
        Me.GroupAudio.TabIndex = 2
        Me.GroupAudio.TabStop = False
        Me.GroupAudio.Text = "Audio"
        '
        'btnAudiodlg
        '
        Me.btnAudiodlg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAudiodlg.Image = CType(resources.GetObject("btnAudiodlg.Image"), System.Drawing.Image)
        Me.btnAudiodlg.Location = New System.Drawing.Point(439, 18)
        Me.btnAudiodlg.Name = "btnAudiodlg"
        Me.btnAudiodlg.Size = New System.Drawing.Size(33, 23)
        Me.btnAudiodlg.TabIndex = 1
        Me.btnAudiodlg.UseVisualStyleBackColor = True
        '
        'btnAcompdlg
        '
        Me.btnAcompdlg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAcompdlg.Image = CType(resources.GetObject("btnAcompdlg.Image"), System.Drawing.Image)
        Me.btnAcompdlg.Location = New System.Drawing.Point(439, 45)
        Me.btnAcompdlg.Name = "btnAcompdlg"
        Me.btnAcompdlg.Size = New System.Drawing.Size(33, 23)
        Me.btnAcompdlg.TabIndex = 3
        Me.btnAcompdlg.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkEnablepassword)
        Me.Panel1.Controls.Add(Me.txtPass1)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtPass2)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.btnPasswordOK)
        Me.Panel1.Location = New System.Drawing.Point(12, 532)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(318, 100)
        Me.Panel1.TabIndex = 3
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'btnDefaultSettingsLoad
        '
        Me.btnDefaultSettingsLoad.Location = New System.Drawing.Point(47, 61)
        Me.btnDefaultSettingsLoad.Name = "btnDefaultSettingsLoad"
        Me.btnDefaultSettingsLoad.Size = New System.Drawing.Size(75, 23)
        Me.btnDefaultSettingsLoad.TabIndex = 42
        Me.btnDefaultSettingsLoad.Text = "Load"
        Me.btnDefaultSettingsLoad.UseVisualStyleBackColor = True
        '
        'btnDefaultSettingsSave
        '
        Me.btnDefaultSettingsSave.Location = New System.Drawing.Point(47, 35)
        Me.btnDefaultSettingsSave.Name = "btnDefaultSettingsSave"
        Me.btnDefaultSettingsSave.Size = New System.Drawing.Size(75, 23)
        Me.btnDefaultSettingsSave.TabIndex = 43
        Me.btnDefaultSettingsSave.Text = "Save"
        Me.btnDefaultSettingsSave.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblDefaultSettings)
        Me.Panel2.Controls.Add(Me.btnDefaultSettingsSave)
        Me.Panel2.Controls.Add(Me.btnDefaultSettingsLoad)
        Me.Panel2.Location = New System.Drawing.Point(336, 531)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(166, 100)
        Me.Panel2.TabIndex = 44
        '
        'lblDefaultSettings
        '
        Me.lblDefaultSettings.AutoSize = True
        Me.lblDefaultSettings.Location = New System.Drawing.Point(44, 14)
        Me.lblDefaultSettings.Name = "lblDefaultSettings"
        Me.lblDefaultSettings.Size = New System.Drawing.Size(80, 13)
        Me.lblDefaultSettings.TabIndex = 44
        Me.lblDefaultSettings.Text = "Default settings"
        '
        'DuoSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 652)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupVideo)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupGeneral)
        Me.Controls.Add(Me.GroupAudio)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(530, 685)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(530, 685)
        Me.Name = "DuoSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DUO Asetukset"
        Me.GroupGeneral.ResumeLayout(False)
        Me.GroupGeneral.PerformLayout()
        Me.GroupVideo.ResumeLayout(False)
        Me.GroupAudio.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ComboVideodevices As System.Windows.Forms.ComboBox
    Friend WithEvents ComboAudiodevices As System.Windows.Forms.ComboBox
    Friend WithEvents ComboVideocompressors As System.Windows.Forms.ComboBox
    Friend WithEvents ComboAudiocompressors As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents ComboVideosubtype As System.Windows.Forms.ComboBox
    Friend WithEvents ComboVideosizes As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRectimer As System.Windows.Forms.ComboBox
    Friend WithEvents TxtRecfolder As System.Windows.Forms.TextBox
    Friend WithEvents TxtTeacherURL As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnFolderdialog As System.Windows.Forms.Button
    Friend WithEvents btnCaptdlg As System.Windows.Forms.Button
    Friend WithEvents btnVidcompdlg As System.Windows.Forms.Button
    Friend WithEvents btnAudiodlg As System.Windows.Forms.Button
    Friend WithEvents btnAcompdlg As System.Windows.Forms.Button
    Friend WithEvents btnSteamcfg As System.Windows.Forms.Button
    Friend WithEvents lblFramerate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Protected WithEvents ComboRectype As System.Windows.Forms.ComboBox
    Friend WithEvents chkEnablepassword As System.Windows.Forms.CheckBox
    Friend WithEvents txtPass1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPass2 As System.Windows.Forms.TextBox
    Friend WithEvents btnPasswordOK As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents GroupVideo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupAudio As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkEnablepip As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnablestream As System.Windows.Forms.CheckBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDefaultSettings As System.Windows.Forms.Label
    Friend WithEvents btnDefaultSettingsSave As System.Windows.Forms.Button
    Friend WithEvents btnDefaultSettingsLoad As System.Windows.Forms.Button

End Class
