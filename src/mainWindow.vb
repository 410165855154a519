<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mainWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls exist only after InitializeComponent returns, so any code added to this constructor
    ''' must come after the call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form releases its handle even if disposing the component
        ' container throws.
        Try
            ' When disposing is False, this call comes from the finalizer, and other managed
            ' objects must not be touched. The components container stays Nothing when no
            ' component was registered with it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind through Handles clauses. Assigning a new object to one
    ''' of these fields moves those handlers onto the new object.
    ''' </summary>
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RestoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearLastSettingFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteCalibrationFileToRestoreItToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents usbimg As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Acpsin As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Acpsout As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Aplive As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Account As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Assat As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents USBICON As System.Windows.Forms.ImageList
    ''' <summary>
    ''' Knob controls come from the KnobControl library, not Windows Forms.
    ''' </summary>
    Friend WithEvents Arate_knob As KnobControl.KnobControl
    Friend WithEvents Arate_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Arate_pos As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Arate_ext As System.Windows.Forms.RadioButton
    Friend WithEvents Arate_rep As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Volt1 As System.Windows.Forms.TextBox
    Friend WithEvents Aamp_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Aamp_knob As KnobControl.KnobControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Aamp_sp As System.Windows.Forms.RadioButton
    Friend WithEvents Aamp_sl As System.Windows.Forms.RadioButton
    Friend WithEvents ASelSpect As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Ashape_rise_back As KnobControl.KnobControl
    Friend WithEvents Ashape_tau_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Ashape_tau_knob As KnobControl.KnobControl
    Friend WithEvents Ashape_rise_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents anoise_valv As System.Windows.Forms.TextBox
    Friend WithEvents Anoise_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Anoise_knob As KnobControl.KnobControl
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents anoise2_valv As System.Windows.Forms.TextBox
    Friend WithEvents Anoise2_val As System.Windows.Forms.NumericUpDown
    Friend WithEvents Anoise2_knob As KnobControl.KnobControl
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OutputFilter As System.Windows.Forms.CheckBox
    Friend WithEvents CHINV As System.Windows.Forms.CheckBox
    Friend WithEvents CHDGAIN As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents offsetVind As System.Windows.Forms.TextBox
    Friend WithEvents CHDOFFSET As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TrigOut As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly but blocks the form while it runs.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents slKevInd As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Aoutput As System.Windows.Forms.CheckBox
    Friend WithEvents DOLen As System.Windows.Forms.NumericUpDown
    Friend WithEvents FirmwareUpgradeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FlashCalibrationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TrgDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label

    ''' <summary>
    ''' This is Nothing until assigned, so check for Nothing before using it as a path.
    ''' </summary>
    Public defaultNIFolder As String
    ''' <summary>
    ''' This is Nothing until assigned.
    ''' </summary>
    Public newSpectrumElement As SpectraElement

    ''' <summary>
    ''' There are 27 values, strictly ascending from 0.05 to 2000 with no duplicates. Code that
    ''' selects a value by its position here gets a different value if entries are inserted or
    ''' removed.
    ''' </summary>
    Private valori_rate = New Double() {0.05, 0.1, 0.2, 0.5, 0.8, 1, 2, 3, 4, 5, 8, 10, 15, 20, 30, 40, 50, 60, 70, 80, 90, 100, 200, 500, 800, 1000, 2000}
    ''' <summary>
    ''' There are 14 values, strictly ascending. Index 0 holds 0, the only zero in any of these
    ''' tables.
    ''' </summary>
    Private valori_trise = New Double() {0, 0.01, 0.02, 0.05, 0.1, 0.2, 0.4, 0.5, 0.8, 1, 2, 5, 10, 20}
    ''' <summary>
    ''' There are 32 values, strictly ascending from 0.02 to 1000.
    ''' </summary>
    Private valori_tau = New Double() {0.02, 0.05, 0.08, 0.1, 0.2, 0.4, 0.5, 0.8, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 20, 30, 40, 50, 60, 70, 80, 90, 100, 200, 300, 400, 500, 1000}
    ''' <summary>
    ''' Unlike the other tables this one holds Integer values: 17 of them, strictly ascending from 0
    ''' to 32000.
    ''' </summary>
    Private valori_noise = New Integer() {0, 10, 20, 30, 40, 50, 60, 70, 80, 100, 200, 500, 1000, 5000, 8000, 16000, 32000}
    ''' <summary>
    ''' This is False until set.
    ''' </summary>
    Public inibKnob As Boolean
    ''' <summary>
    ''' At class level Dim declares a Private field. It starts at 0.0.
    ''' </summary>
    Dim valore As Double
End Class
