<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RADION_DecaySelector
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
        Me.nome = New System.Windows.Forms.Label()
        Me.DGW1 = New System.Windows.Forms.DataGridView()
        Me.DGW2 = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.eres = New System.Windows.Forms.NumericUpDown()
        Me.emaxeq = New System.Windows.Forms.NumericUpDown()
        Me.emineq = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Activity = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DGW3 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.DGW1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.eres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emaxeq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.emineq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Activity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGW3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nome
        '
        Me.nome.AutoSize = True
        Me.nome.Font = New System.Drawing.Font("Calibri", 20.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nome.ForeColor = System.Drawing.Color.White
        Me.nome.Location = New System.Drawing.Point(14, 13)
        Me.nome.Name = "nome"
        Me.nome.Size = New System.Drawing.Size(78, 33)
        Me.nome.TabIndex = 1
        Me.nome.Text = "nome"
        '
        'DGW1
        '
        Me.DGW1.AllowUserToAddRows = False
        Me.DGW1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGW1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGW1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW1.Location = New System.Drawing.Point(18, 80)
        Me.DGW1.Name = "DGW1"
        Me.DGW1.RowHeadersVisible = False
        Me.DGW1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW1.Size = New System.Drawing.Size(233, 344)
        Me.DGW1.TabIndex = 99
        '
        'DGW2
        '
        Me.DGW2.AllowUserToAddRows = False
        Me.DGW2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGW2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGW2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW2.Location = New System.Drawing.Point(257, 80)
        Me.DGW2.Name = "DGW2"
        Me.DGW2.RowHeadersVisible = False
        Me.DGW2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW2.Size = New System.Drawing.Size(228, 344)
        Me.DGW2.TabIndex = 101
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(257, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 19)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "X-Rays"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.eres)
        Me.GroupBox1.Controls.Add(Me.emaxeq)
        Me.GroupBox1.Controls.Add(Me.emineq)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(572, 430)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 77)
        Me.GroupBox1.TabIndex = 102
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Import Settings"
        '
        'Button3
        '
        Me.Button3.ForeColor = System.Drawing.Color.Maroon
        Me.Button3.Location = New System.Drawing.Point(209, 46)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "Auto Limit"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'eres
        '
        Me.eres.DecimalPlaces = 1
        Me.eres.Location = New System.Drawing.Point(92, 49)
        Me.eres.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.eres.Name = "eres"
        Me.eres.Size = New System.Drawing.Size(67, 20)
        Me.eres.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.eres, "Set the same resolution to all energies in the final spectrum")
        '
        'emaxeq
        '
        Me.emaxeq.DecimalPlaces = 3
        Me.emaxeq.Location = New System.Drawing.Point(279, 20)
        Me.emaxeq.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.emaxeq.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.emaxeq.Name = "emaxeq"
        Me.emaxeq.Size = New System.Drawing.Size(67, 20)
        Me.emaxeq.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.emaxeq, "Energy in KeV corresponding to 2V level of the output")
        '
        'emineq
        '
        Me.emineq.DecimalPlaces = 3
        Me.emineq.Location = New System.Drawing.Point(92, 19)
        Me.emineq.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.emineq.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.emineq.Name = "emineq"
        Me.emineq.Size = New System.Drawing.Size(67, 20)
        Me.emineq.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.emineq, "Energy in KeV corresponding to 0V level of the output")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Resolution(eV)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(206, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "KeV --> 2V"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "KeV --> 0V"
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(568, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(191, 19)
        Me.Label5.TabIndex = 103
        Me.Label5.Text = "Output Complex Spectrum"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(491, 80)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 105
        Me.Button1.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.Button1, "Add selected lines")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(491, 109)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 106
        Me.Button2.Text = "Remove"
        Me.ToolTip1.SetToolTip(Me.Button2, "Remove selected lines")
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Activity)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(18, 430)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 77)
        Me.GroupBox2.TabIndex = 107
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Import Settings"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(16, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(227, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Increase/decrease relative intensity off all lines"
        '
        'Activity
        '
        Me.Activity.DecimalPlaces = 1
        Me.Activity.Location = New System.Drawing.Point(116, 22)
        Me.Activity.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Activity.Name = "Activity"
        Me.Activity.Size = New System.Drawing.Size(67, 20)
        Me.Activity.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Activity, "Relative activity of current isotope in respect of already imported lines")
        Me.Activity.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Acrivity (%)"
        '
        'DGW3
        '
        Me.DGW3.AllowUserToAddRows = False
        Me.DGW3.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGW3.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DGW3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGW3.Location = New System.Drawing.Point(572, 80)
        Me.DGW3.Name = "DGW3"
        Me.DGW3.RowHeadersVisible = False
        Me.DGW3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGW3.Size = New System.Drawing.Size(376, 344)
        Me.DGW3.TabIndex = 108
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 19)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Gamma Ray"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(491, 446)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 109
        Me.Button4.Text = "Import"
        Me.ToolTip1.SetToolTip(Me.Button4, "Import current lines in the spectrum")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(491, 484)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 110
        Me.Button5.Text = "Close"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 6000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Maroon
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(296, 448)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 46)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "LEGEND" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I: Activity" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "I (edit): Acrivity editable column"
        '
        'RADION_DecaySelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkRed
        Me.ClientSize = New System.Drawing.Size(966, 519)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.DGW3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DGW2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DGW1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nome)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "RADION_DecaySelector"
        Me.Text = "Decay Selector"
        CType(Me.DGW1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.eres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emaxeq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.emineq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Activity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nome As System.Windows.Forms.Label
    Friend WithEvents DGW1 As System.Windows.Forms.DataGridView
    Friend WithEvents DGW2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents eres As System.Windows.Forms.NumericUpDown
    Friend WithEvents emaxeq As System.Windows.Forms.NumericUpDown
    Friend WithEvents emineq As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents DGW3 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Activity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
