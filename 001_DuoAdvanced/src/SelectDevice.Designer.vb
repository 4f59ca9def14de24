<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectDevice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelectDevice))
        Me.comboVideodevice = New System.Windows.Forms.ComboBox()
        Me.comboAudiodevice = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnStreamconf = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'comboVideodevice
        '
        Me.comboVideodevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboVideodevice.FormattingEnabled = True
        Me.comboVideodevice.Location = New System.Drawing.Point(95, 59)
        Me.comboVideodevice.Name = "comboVideodevice"
        Me.comboVideodevice.Size = New System.Drawing.Size(225, 21)
        Me.comboVideodevice.TabIndex = 0
        '
        'comboAudiodevice
        '
        Me.comboAudiodevice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAudiodevice.FormattingEnabled = True
        Me.comboAudiodevice.Location = New System.Drawing.Point(95, 91)
        Me.comboAudiodevice.Name = "comboAudiodevice"
        Me.comboAudiodevice.Size = New System.Drawing.Size(262, 21)
        Me.comboAudiodevice.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Videolaite:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Audiolaite:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOK
        '
        Me.btnOK.Enabled = False
        Me.btnOK.Location = New System.Drawing.Point(201, 123)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "Käytä"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(282, 123)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Sulje"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(345, 41)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "Voit vaihtaa video- ja audiolaitteita tilapäisesti. Perusasetukset " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tulevat taas voimaan" &
    " ohjelman seuraavalla käyttökerralla."
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnStreamconf
        '
        Me.btnStreamconf.Image = My.Resources.Resources.bubble
        Me.btnStreamconf.Location = New System.Drawing.Point(326, 58)
        Me.btnStreamconf.Name = "btnStreamconf"
        Me.btnStreamconf.Size = New System.Drawing.Size(31, 23)
        Me.btnStreamconf.TabIndex = 1
        Me.btnStreamconf.UseVisualStyleBackColor = True
        '
        'SelectDevice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(371, 157)
        Me.Controls.Add(Me.btnStreamconf)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboAudiodevice)
        Me.Controls.Add(Me.comboVideodevice)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(387, 195)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(387, 195)
        Me.Name = "SelectDevice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DUO Valitse kaappauslaitteet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents comboVideodevice As System.Windows.Forms.ComboBox
    Friend WithEvents comboAudiodevice As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnStreamconf As System.Windows.Forms.Button
End Class
