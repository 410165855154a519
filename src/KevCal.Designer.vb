<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KevCal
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
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.energy2 = New System.Windows.Forms.NumericUpDown()
        Me.volt2 = New System.Windows.Forms.TextBox()
        Me.lsb2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.energy1 = New System.Windows.Forms.NumericUpDown()
        Me.volt1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lsb1 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        CType(Me.energy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lsb2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.energy1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lsb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.DarkSlateBlue
        Me.Button13.Location = New System.Drawing.Point(220, 112)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(82, 36)
        Me.Button13.TabIndex = 59
        Me.Button13.Text = "Apply"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(13, 76)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(37, 13)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "(2) Bin"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(175, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 13)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "Energy"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(122, 76)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "(LSB)"
        '
        'energy2
        '
        Me.energy2.BackColor = System.Drawing.Color.Aqua
        Me.energy2.DecimalPlaces = 3
        Me.energy2.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.energy2.Location = New System.Drawing.Point(220, 74)
        Me.energy2.Margin = New System.Windows.Forms.Padding(2)
        Me.energy2.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.energy2.Name = "energy2"
        Me.energy2.Size = New System.Drawing.Size(82, 20)
        Me.energy2.TabIndex = 55
        Me.energy2.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'volt2
        '
        Me.volt2.BackColor = System.Drawing.Color.Green
        Me.volt2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.volt2.ForeColor = System.Drawing.Color.White
        Me.volt2.Location = New System.Drawing.Point(52, 96)
        Me.volt2.Name = "volt2"
        Me.volt2.ReadOnly = True
        Me.volt2.Size = New System.Drawing.Size(70, 20)
        Me.volt2.TabIndex = 54
        Me.volt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lsb2
        '
        Me.lsb2.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.lsb2.Location = New System.Drawing.Point(54, 74)
        Me.lsb2.Margin = New System.Windows.Forms.Padding(2)
        Me.lsb2.Maximum = New Decimal(New Integer() {16383, 0, 0, 0})
        Me.lsb2.Name = "lsb2"
        Me.lsb2.Size = New System.Drawing.Size(67, 20)
        Me.lsb2.TabIndex = 53
        Me.lsb2.Value = New Decimal(New Integer() {16000, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(171, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "Energy"
        '
        'energy1
        '
        Me.energy1.BackColor = System.Drawing.Color.Aqua
        Me.energy1.DecimalPlaces = 3
        Me.energy1.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.energy1.Location = New System.Drawing.Point(218, 26)
        Me.energy1.Margin = New System.Windows.Forms.Padding(2)
        Me.energy1.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.energy1.Name = "energy1"
        Me.energy1.Size = New System.Drawing.Size(84, 20)
        Me.energy1.TabIndex = 51
        Me.energy1.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'volt1
        '
        Me.volt1.BackColor = System.Drawing.Color.Green
        Me.volt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.volt1.ForeColor = System.Drawing.Color.White
        Me.volt1.Location = New System.Drawing.Point(52, 49)
        Me.volt1.Name = "volt1"
        Me.volt1.ReadOnly = True
        Me.volt1.Size = New System.Drawing.Size(70, 20)
        Me.volt1.TabIndex = 50
        Me.volt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(124, 29)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(33, 13)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "(LSB)"
        '
        'lsb1
        '
        Me.lsb1.Increment = New Decimal(New Integer() {15, 0, 0, 0})
        Me.lsb1.Location = New System.Drawing.Point(54, 27)
        Me.lsb1.Margin = New System.Windows.Forms.Padding(2)
        Me.lsb1.Maximum = New Decimal(New Integer() {16383, 0, 0, 0})
        Me.lsb1.Name = "lsb1"
        Me.lsb1.Size = New System.Drawing.Size(67, 20)
        Me.lsb1.TabIndex = 48
        Me.lsb1.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 29)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "(1) Bin"
        '
        'KevCal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(325, 167)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.energy2)
        Me.Controls.Add(Me.volt2)
        Me.Controls.Add(Me.lsb2)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.energy1)
        Me.Controls.Add(Me.volt1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lsb1)
        Me.Controls.Add(Me.Label16)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KevCal"
        Me.Text = "Energy Calibration"
        CType(Me.energy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lsb2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.energy1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lsb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents energy2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents volt2 As System.Windows.Forms.TextBox
    Friend WithEvents lsb2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents energy1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents volt1 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lsb1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
