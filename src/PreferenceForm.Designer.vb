<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreferenceForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comboSize = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numericVideoBitrate = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.numericAudioBitrate = New System.Windows.Forms.NumericUpDown()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        CType(Me.numericVideoBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericAudioBitrate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Video size"
        '
        'comboSize
        '
        Me.comboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSize.Items.AddRange(New Object() {"128x96", "176x144", "352x288"})
        Me.comboSize.Location = New System.Drawing.Point(150, 12)
        Me.comboSize.Name = "comboSize"
        Me.comboSize.Size = New System.Drawing.Size(100, 21)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Video bitrate (kbit/s)"
        '
        'numericVideoBitrate
        '
        Me.numericVideoBitrate.Location = New System.Drawing.Point(150, 40)
        Me.numericVideoBitrate.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.numericVideoBitrate.Minimum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numericVideoBitrate.Name = "numericVideoBitrate"
        Me.numericVideoBitrate.Size = New System.Drawing.Size(100, 20)
        Me.numericVideoBitrate.Value = New Decimal(New Integer() {192, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Audio bitrate (kbit/s)"
        '
        'numericAudioBitrate
        '
        Me.numericAudioBitrate.Location = New System.Drawing.Point(150, 67)
        Me.numericAudioBitrate.Maximum = New Decimal(New Integer() {320, 0, 0, 0})
        Me.numericAudioBitrate.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.numericAudioBitrate.Name = "numericAudioBitrate"
        Me.numericAudioBitrate.Size = New System.Drawing.Size(100, 20)
        Me.numericAudioBitrate.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(94, 100)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.Text = "OK"
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(175, 100)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.Text = "Cancel"
        '
        'PreferenceForm
        '
        Me.AcceptButton = Me.ButtonOK
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(262, 135)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboSize)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.numericVideoBitrate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.numericAudioBitrate)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferenceForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preferences"
        CType(Me.numericVideoBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericAudioBitrate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numericVideoBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numericAudioBitrate As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
End Class
