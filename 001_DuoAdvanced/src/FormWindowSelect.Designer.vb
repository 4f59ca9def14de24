<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWindowSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormWindowSelect))
        Me.btnUse = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ComboWindowlist = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnUse
        '
        Me.btnUse.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnUse.Location = New System.Drawing.Point(210, 168)
        Me.btnUse.Name = "btnUse"
        Me.btnUse.Size = New System.Drawing.Size(75, 23)
        Me.btnUse.TabIndex = 1
        Me.btnUse.Text = "Käytä"
        Me.btnUse.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(291, 168)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Peruuta"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ComboWindowlist
        '
        Me.ComboWindowlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboWindowlist.FormattingEnabled = True
        Me.ComboWindowlist.Location = New System.Drawing.Point(12, 12)
        Me.ComboWindowlist.Name = "ComboWindowlist"
        Me.ComboWindowlist.Size = New System.Drawing.Size(363, 150)
        Me.ComboWindowlist.Sorted = True
        Me.ComboWindowlist.TabIndex = 0
        '
        'FormWindowSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 206)
        Me.Controls.Add(Me.ComboWindowlist)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUse)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DuoWindowSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select a window"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnUse As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ComboWindowlist As System.Windows.Forms.ComboBox
End Class
