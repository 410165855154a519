<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmulatorP_SpectrumEditor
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Channel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amplitude = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Shape = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.PeakWidth = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Send = New System.Windows.Forms.Button()
        Me.Clear = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Channel, Me.Amplitude, Me.Shape, Me.PeakWidth})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(460, 300)
        Me.DataGridView1.TabIndex = 0
        '
        'Channel
        '
        Me.Channel.HeaderText = "Channel"
        Me.Channel.Name = "Channel"
        '
        'Amplitude
        '
        Me.Amplitude.HeaderText = "Amplitude"
        Me.Amplitude.Name = "Amplitude"
        '
        'Shape
        '
        Me.Shape.HeaderText = "Shape"
        Me.Shape.Items.AddRange(New Object() {"Disabled", "Gaussian"})
        Me.Shape.Name = "Shape"
        '
        'PeakWidth
        '
        Me.PeakWidth.HeaderText = "Width (channels)"
        Me.PeakWidth.Name = "PeakWidth"
        '
        'Send
        '
        Me.Send.Location = New System.Drawing.Point(316, 322)
        Me.Send.Name = "Send"
        Me.Send.Size = New System.Drawing.Size(75, 23)
        Me.Send.TabIndex = 1
        Me.Send.Text = "Send"
        Me.Send.UseVisualStyleBackColor = True
        '
        'Clear
        '
        Me.Clear.Location = New System.Drawing.Point(397, 322)
        Me.Clear.Name = "Clear"
        Me.Clear.Size = New System.Drawing.Size(75, 23)
        Me.Clear.TabIndex = 2
        Me.Clear.Text = "Clear"
        Me.Clear.UseVisualStyleBackColor = True
        '
        'EmulatorP_SpectrumEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 357)
        Me.Controls.Add(Me.Clear)
        Me.Controls.Add(Me.Send)
        Me.Controls.Add(Me.DataGridView1)
        Me.Name = "EmulatorP_SpectrumEditor"
        Me.Text = "Spectrum Editor"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Channel As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amplitude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Shape As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents PeakWidth As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Send As System.Windows.Forms.Button
    Friend WithEvents Clear As System.Windows.Forms.Button
End Class
