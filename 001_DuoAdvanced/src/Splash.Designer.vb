<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Splash))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.labelAttribution = New System.Windows.Forms.Label()
        Me.labelTitle = New System.Windows.Forms.Label()
        Me.labelInstalledVersion = New System.Windows.Forms.Label()
        Me.labelLicenseInfo = New System.Windows.Forms.Label()
        Me.labelLicenseeName = New System.Windows.Forms.Label()
        Me.labelLicenseType = New System.Windows.Forms.Label()
        Me.labelLicensedTo = New System.Windows.Forms.Label()
        Me.labelTrademarkNotice = New System.Windows.Forms.Label()
        Me.labelCopyrightNotice = New System.Windows.Forms.Label()
        Me.buttonOK = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(500, 322)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'labelAttribution
        '
        Me.labelAttribution.BackColor = System.Drawing.Color.Transparent
        Me.labelAttribution.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.labelAttribution.ForeColor = System.Drawing.Color.LightCoral
        Me.labelAttribution.Location = New System.Drawing.Point(184, 186)
        Me.labelAttribution.Name = "labelAttribution"
        Me.labelAttribution.Size = New System.Drawing.Size(305, 43)
        Me.labelAttribution.TabIndex = 1
        Me.labelAttribution.Text = "Developed in collaboration with LANRALIN, Talnorio University of Applied Sciences, Fin" & _
    "land"
        '
        'labelTitle
        '
        Me.labelTitle.BackColor = System.Drawing.Color.Transparent
        Me.labelTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTitle.ForeColor = System.Drawing.Color.White
        Me.labelTitle.Location = New System.Drawing.Point(178, 119)
        Me.labelTitle.Name = "labelTitle"
        Me.labelTitle.Size = New System.Drawing.Size(310, 37)
        Me.labelTitle.TabIndex = 2
        Me.labelTitle.Text = "Pridelio Sign Lab"
        '
        'labelInstalledVersion
        '
        Me.labelInstalledVersion.BackColor = System.Drawing.Color.Transparent
        Me.labelInstalledVersion.ForeColor = System.Drawing.Color.White
        Me.labelInstalledVersion.Location = New System.Drawing.Point(184, 155)
        Me.labelInstalledVersion.Name = "labelInstalledVersion"
        Me.labelInstalledVersion.Size = New System.Drawing.Size(304, 31)
        Me.labelInstalledVersion.TabIndex = 3
        Me.labelInstalledVersion.Text = "Version 0.9.0"
        '
        'labelLicenseInfo
        '
        Me.labelLicenseInfo.BackColor = System.Drawing.Color.Transparent
        Me.labelLicenseInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLicenseInfo.ForeColor = System.Drawing.Color.White
        Me.labelLicenseInfo.Location = New System.Drawing.Point(118, 266)
        Me.labelLicenseInfo.Name = "labelLicenseInfo"
        Me.labelLicenseInfo.Size = New System.Drawing.Size(368, 16)
        Me.labelLicenseInfo.TabIndex = 16
        Me.labelLicenseInfo.Text = "no license"
        '
        'labelLicenseeName
        '
        Me.labelLicenseeName.BackColor = System.Drawing.Color.Transparent
        Me.labelLicenseeName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLicenseeName.ForeColor = System.Drawing.Color.White
        Me.labelLicenseeName.Location = New System.Drawing.Point(118, 251)
        Me.labelLicenseeName.Name = "labelLicenseeName"
        Me.labelLicenseeName.Size = New System.Drawing.Size(368, 16)
        Me.labelLicenseeName.TabIndex = 15
        Me.labelLicenseeName.Text = "-"
        '
        'labelLicenseType
        '
        Me.labelLicenseType.BackColor = System.Drawing.Color.Transparent
        Me.labelLicenseType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLicenseType.ForeColor = System.Drawing.Color.LightCoral
        Me.labelLicenseType.Location = New System.Drawing.Point(13, 266)
        Me.labelLicenseType.Name = "labelLicenseType"
        Me.labelLicenseType.Size = New System.Drawing.Size(99, 16)
        Me.labelLicenseType.TabIndex = 14
        Me.labelLicenseType.Text = "License type:"
        '
        'labelLicensedTo
        '
        Me.labelLicensedTo.BackColor = System.Drawing.Color.Transparent
        Me.labelLicensedTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelLicensedTo.ForeColor = System.Drawing.Color.LightCoral
        Me.labelLicensedTo.Location = New System.Drawing.Point(13, 251)
        Me.labelLicensedTo.Name = "labelLicensedTo"
        Me.labelLicensedTo.Size = New System.Drawing.Size(99, 16)
        Me.labelLicensedTo.TabIndex = 13
        Me.labelLicensedTo.Text = "Licensed to:"
        '
        'labelTrademarkNotice
        '
        Me.labelTrademarkNotice.BackColor = System.Drawing.Color.Transparent
        Me.labelTrademarkNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelTrademarkNotice.ForeColor = System.Drawing.Color.LightCoral
        Me.labelTrademarkNotice.Location = New System.Drawing.Point(13, 300)
        Me.labelTrademarkNotice.Name = "labelTrademarkNotice"
        Me.labelTrademarkNotice.Size = New System.Drawing.Size(412, 16)
        Me.labelTrademarkNotice.TabIndex = 12
        Me.labelTrademarkNotice.Text = "Pridelio is a registered trademark of Pridelio Corporation."
        '
        'labelCopyrightNotice
        '
        Me.labelCopyrightNotice.BackColor = System.Drawing.Color.Transparent
        Me.labelCopyrightNotice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelCopyrightNotice.ForeColor = System.Drawing.Color.LightCoral
        Me.labelCopyrightNotice.Location = New System.Drawing.Point(13, 285)
        Me.labelCopyrightNotice.Name = "labelCopyrightNotice"
        Me.labelCopyrightNotice.Size = New System.Drawing.Size(412, 16)
        Me.labelCopyrightNotice.TabIndex = 11
        Me.labelCopyrightNotice.Text = "Copyright © Pridelio Corporation 2014. All rights reserved."
        '
        'buttonOK
        '
        Me.buttonOK.BackColor = System.Drawing.Color.Transparent
        Me.buttonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.buttonOK.Location = New System.Drawing.Point(430, 285)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.Size = New System.Drawing.Size(56, 23)
        Me.buttonOK.TabIndex = 17
        Me.buttonOK.Text = "OK"
        Me.buttonOK.UseVisualStyleBackColor = False
        Me.buttonOK.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 3000
        '
        'Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(500, 322)
        Me.Controls.Add(Me.buttonOK)
        Me.Controls.Add(Me.labelLicenseInfo)
        Me.Controls.Add(Me.labelLicenseeName)
        Me.Controls.Add(Me.labelLicenseType)
        Me.Controls.Add(Me.labelLicensedTo)
        Me.Controls.Add(Me.labelTrademarkNotice)
        Me.Controls.Add(Me.labelCopyrightNotice)
        Me.Controls.Add(Me.labelInstalledVersion)
        Me.Controls.Add(Me.labelTitle)
        Me.Controls.Add(Me.labelAttribution)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Gray
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents labelAttribution As System.Windows.Forms.Label
    Friend WithEvents labelTitle As System.Windows.Forms.Label
    Friend WithEvents labelInstalledVersion As System.Windows.Forms.Label
    Private WithEvents labelLicenseInfo As System.Windows.Forms.Label
    Private WithEvents labelLicenseeName As System.Windows.Forms.Label
    Private WithEvents labelLicenseType As System.Windows.Forms.Label
    Private WithEvents labelLicensedTo As System.Windows.Forms.Label
    Private WithEvents labelTrademarkNotice As System.Windows.Forms.Label
    Private WithEvents labelCopyrightNotice As System.Windows.Forms.Label
    Friend WithEvents buttonOK As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
