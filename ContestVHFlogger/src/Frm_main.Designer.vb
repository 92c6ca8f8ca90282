<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_main))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.PretekyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoznamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestCIVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlacidlaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F7ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.F12ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ListView1Column1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView1Column11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3 = New System.Windows.Forms.ListView()
        Me.ListView3Column1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView3Column8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PretekyToolStripMenuItem, Me.TlacidlaToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(900, 24)
        '
        'PretekyToolStripMenuItem
        '
        Me.PretekyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZoznamToolStripMenuItem, Me.HistoriaToolStripMenuItem, Me.TestCIVToolStripMenuItem})
        Me.PretekyToolStripMenuItem.Name = "PretekyToolStripMenuItem"
        Me.PretekyToolStripMenuItem.Text = "Contest"
        '
        'ZoznamToolStripMenuItem
        '
        Me.ZoznamToolStripMenuItem.Name = "ZoznamToolStripMenuItem"
        Me.ZoznamToolStripMenuItem.Text = "Contest list"
        '
        'HistoriaToolStripMenuItem
        '
        Me.HistoriaToolStripMenuItem.Name = "HistoriaToolStripMenuItem"
        Me.HistoriaToolStripMenuItem.Text = "History"
        '
        'TestCIVToolStripMenuItem
        '
        Me.TestCIVToolStripMenuItem.Name = "TestCIVToolStripMenuItem"
        Me.TestCIVToolStripMenuItem.Text = "CI-V test"
        '
        'TlacidlaToolStripMenuItem
        '
        Me.TlacidlaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.F1ToolStripMenuItem, Me.F2ToolStripMenuItem, Me.F3ToolStripMenuItem, Me.F4ToolStripMenuItem, Me.F5ToolStripMenuItem, Me.F6ToolStripMenuItem, Me.F7ToolStripMenuItem, Me.F8ToolStripMenuItem, Me.F9ToolStripMenuItem, Me.F10ToolStripMenuItem, Me.F11ToolStripMenuItem, Me.F12ToolStripMenuItem})
        Me.TlacidlaToolStripMenuItem.Name = "TlacidlaToolStripMenuItem"
        Me.TlacidlaToolStripMenuItem.Text = "Buttons"
        '
        'F1ToolStripMenuItem
        '
        Me.F1ToolStripMenuItem.Name = "F1ToolStripMenuItem"
        Me.F1ToolStripMenuItem.Text = "F1"
        '
        'F2ToolStripMenuItem
        '
        Me.F2ToolStripMenuItem.Name = "F2ToolStripMenuItem"
        Me.F2ToolStripMenuItem.Text = "F2"
        '
        'F3ToolStripMenuItem
        '
        Me.F3ToolStripMenuItem.Name = "F3ToolStripMenuItem"
        Me.F3ToolStripMenuItem.Text = "F3"
        '
        'F4ToolStripMenuItem
        '
        Me.F4ToolStripMenuItem.Name = "F4ToolStripMenuItem"
        Me.F4ToolStripMenuItem.Text = "F4"
        '
        'F5ToolStripMenuItem
        '
        Me.F5ToolStripMenuItem.Name = "F5ToolStripMenuItem"
        Me.F5ToolStripMenuItem.Text = "F5"
        '
        'F6ToolStripMenuItem
        '
        Me.F6ToolStripMenuItem.Name = "F6ToolStripMenuItem"
        Me.F6ToolStripMenuItem.Text = "F6"
        '
        'F7ToolStripMenuItem
        '
        Me.F7ToolStripMenuItem.Name = "F7ToolStripMenuItem"
        Me.F7ToolStripMenuItem.Text = "F7"
        '
        'F8ToolStripMenuItem
        '
        Me.F8ToolStripMenuItem.Name = "F8ToolStripMenuItem"
        Me.F8ToolStripMenuItem.Text = "F8"
        '
        'F9ToolStripMenuItem
        '
        Me.F9ToolStripMenuItem.Name = "F9ToolStripMenuItem"
        Me.F9ToolStripMenuItem.Text = "F9"
        '
        'F10ToolStripMenuItem
        '
        Me.F10ToolStripMenuItem.Name = "F10ToolStripMenuItem"
        Me.F10ToolStripMenuItem.Text = "F10"
        '
        'F11ToolStripMenuItem
        '
        Me.F11ToolStripMenuItem.Name = "F11ToolStripMenuItem"
        Me.F11ToolStripMenuItem.Text = "F11"
        '
        'F12ToolStripMenuItem
        '
        Me.F12ToolStripMenuItem.Name = "F12ToolStripMenuItem"
        Me.F12ToolStripMenuItem.Text = "F12"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Text = "Contest"
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(345, 38)
        Me.Label2.Text = "Band"
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(495, 38)
        Me.Label3.Text = "Category"
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(685, 38)
        Me.Label4.Text = "QSO"
        Me.Label4.Name = "Label4"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 35)
        Me.TextBox1.Size = New System.Drawing.Size(250, 20)
        Me.TextBox1.Text = "New contest"
        Me.TextBox1.Name = "TextBox1"
        '
        'ComboBox6
        '
        Me.ComboBox6.Location = New System.Drawing.Point(390, 35)
        Me.ComboBox6.Size = New System.Drawing.Size(90, 21)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.Items.AddRange(New Object() {"50 MHz", "144 MHz", "432 MHz", "1296 MHz"})
        Me.ComboBox6.Text = "144 MHz"
        '
        'ComboBox7
        '
        Me.ComboBox7.Location = New System.Drawing.Point(560, 35)
        Me.ComboBox7.Size = New System.Drawing.Size(110, 21)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Items.AddRange(New Object() {"SIMPLE"})
        Me.ComboBox7.Text = "SIMPLE"
        '
        'Label72
        '
        Me.Label72.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label72.Location = New System.Drawing.Point(720, 35)
        Me.Label72.Size = New System.Drawing.Size(50, 20)
        Me.Label72.Text = "1"
        Me.Label72.Name = "Label72"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RadioButton7, Me.RadioButton4})
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 45)
        Me.GroupBox1.Text = "Mode"
        '
        'RadioButton1
        '
        Me.RadioButton1.Size = New System.Drawing.Size(65, 20)
        Me.RadioButton1.Location = New System.Drawing.Point(10, 18)
        Me.RadioButton1.Text = "SSB"
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Name = "RadioButton1"
        '
        'RadioButton2
        '
        Me.RadioButton2.Size = New System.Drawing.Size(65, 20)
        Me.RadioButton2.Location = New System.Drawing.Point(80, 18)
        Me.RadioButton2.Text = "FM"
        Me.RadioButton2.Name = "RadioButton2"
        '
        'RadioButton7
        '
        Me.RadioButton7.Size = New System.Drawing.Size(65, 20)
        Me.RadioButton7.Location = New System.Drawing.Point(150, 18)
        Me.RadioButton7.Text = "DATA"
        Me.RadioButton7.Name = "RadioButton7"
        '
        'RadioButton4
        '
        Me.RadioButton4.Size = New System.Drawing.Size(65, 20)
        Me.RadioButton4.Location = New System.Drawing.Point(230, 18)
        Me.RadioButton4.Text = "CW"
        Me.RadioButton4.Name = "RadioButton4"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(360, 80)
        Me.Label70.Visible = False
        Me.Label70.Name = "Label70"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(460, 80)
        Me.Label71.Visible = False
        Me.Label71.Name = "Label71"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(560, 75)
        Me.Button17.Size = New System.Drawing.Size(90, 25)
        Me.Button17.Visible = False
        Me.Button17.Name = "Button17"
        '
        'Button42
        '
        Me.Button42.Location = New System.Drawing.Point(660, 75)
        Me.Button42.Size = New System.Drawing.Size(90, 25)
        Me.Button42.Visible = False
        Me.Button42.Name = "Button42"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(37, 112)
        Me.Label57.Text = "F1"
        Me.Label57.Visible = False
        Me.Label57.Name = "Label57"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(12, 128)
        Me.Button10.Size = New System.Drawing.Size(70, 30)
        Me.Button10.Visible = False
        Me.Button10.Name = "Button10"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(110, 112)
        Me.Label58.Text = "F2"
        Me.Label58.Visible = False
        Me.Label58.Name = "Label58"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(85, 128)
        Me.Button11.Size = New System.Drawing.Size(70, 30)
        Me.Button11.Visible = False
        Me.Button11.Name = "Button11"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(183, 112)
        Me.Label59.Text = "F3"
        Me.Label59.Visible = False
        Me.Label59.Name = "Label59"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(158, 128)
        Me.Button13.Size = New System.Drawing.Size(70, 30)
        Me.Button13.Visible = False
        Me.Button13.Name = "Button13"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(256, 112)
        Me.Label60.Text = "F4"
        Me.Label60.Visible = False
        Me.Label60.Name = "Label60"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(231, 128)
        Me.Button16.Size = New System.Drawing.Size(70, 30)
        Me.Button16.Visible = False
        Me.Button16.Name = "Button16"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(329, 112)
        Me.Label61.Text = "F5"
        Me.Label61.Visible = False
        Me.Label61.Name = "Label61"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(304, 128)
        Me.Button12.Size = New System.Drawing.Size(70, 30)
        Me.Button12.Visible = False
        Me.Button12.Name = "Button12"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(402, 112)
        Me.Label62.Text = "F6"
        Me.Label62.Visible = False
        Me.Label62.Name = "Label62"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(377, 128)
        Me.Button14.Size = New System.Drawing.Size(70, 30)
        Me.Button14.Visible = False
        Me.Button14.Name = "Button14"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(475, 112)
        Me.Label63.Text = "F7"
        Me.Label63.Visible = False
        Me.Label63.Name = "Label63"
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(450, 128)
        Me.Button21.Size = New System.Drawing.Size(70, 30)
        Me.Button21.Visible = False
        Me.Button21.Name = "Button21"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(548, 112)
        Me.Label64.Text = "F8"
        Me.Label64.Visible = False
        Me.Label64.Name = "Label64"
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(523, 128)
        Me.Button20.Size = New System.Drawing.Size(70, 30)
        Me.Button20.Visible = False
        Me.Button20.Name = "Button20"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(621, 112)
        Me.Label65.Text = "F9"
        Me.Label65.Visible = False
        Me.Label65.Name = "Label65"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(596, 128)
        Me.Button9.Size = New System.Drawing.Size(70, 30)
        Me.Button9.Visible = False
        Me.Button9.Name = "Button9"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(694, 112)
        Me.Label66.Text = "F10"
        Me.Label66.Visible = False
        Me.Label66.Name = "Label66"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(669, 128)
        Me.Button18.Size = New System.Drawing.Size(70, 30)
        Me.Button18.Visible = False
        Me.Button18.Name = "Button18"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(767, 112)
        Me.Label67.Text = "F11"
        Me.Label67.Visible = False
        Me.Label67.Name = "Label67"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(742, 128)
        Me.Button19.Size = New System.Drawing.Size(70, 30)
        Me.Button19.Visible = False
        Me.Button19.Name = "Button19"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(840, 112)
        Me.Label68.Text = "F12"
        Me.Label68.Visible = False
        Me.Label68.Name = "Label68"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(815, 128)
        Me.Button30.Size = New System.Drawing.Size(70, 30)
        Me.Button30.Visible = False
        Me.Button30.Name = "Button30"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 163)
        Me.ProgressBar1.Size = New System.Drawing.Size(870, 12)
        Me.ProgressBar1.Visible = False
        Me.ProgressBar1.Name = "ProgressBar1"
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(12, 180)
        Me.ListView1.Size = New System.Drawing.Size(870, 260)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.View = System.Windows.Forms.View.Details
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ListView1Column1, Me.ListView1Column2, Me.ListView1Column3, Me.ListView1Column4, Me.ListView1Column5, Me.ListView1Column6, Me.ListView1Column7, Me.ListView1Column8, Me.ListView1Column9, Me.ListView1Column10, Me.ListView1Column11})
        '
        'ListView1Column1
        '
        Me.ListView1Column1.Text = "Date"
        Me.ListView1Column1.Width = 80
        '
        'ListView1Column2
        '
        Me.ListView1Column2.Text = "Time"
        Me.ListView1Column2.Width = 50
        '
        'ListView1Column3
        '
        Me.ListView1Column3.Text = "Freq"
        Me.ListView1Column3.Width = 70
        '
        'ListView1Column4
        '
        Me.ListView1Column4.Text = "Callsign"
        Me.ListView1Column4.Width = 100
        '
        'ListView1Column5
        '
        Me.ListView1Column5.Text = "RST sent"
        Me.ListView1Column5.Width = 60
        '
        'ListView1Column6
        '
        Me.ListView1Column6.Text = "Nr sent"
        Me.ListView1Column6.Width = 60
        '
        'ListView1Column7
        '
        Me.ListView1Column7.Text = "RST rcvd"
        Me.ListView1Column7.Width = 60
        '
        'ListView1Column8
        '
        Me.ListView1Column8.Text = "Nr rcvd"
        Me.ListView1Column8.Width = 60
        '
        'ListView1Column9
        '
        Me.ListView1Column9.Text = "Locator"
        Me.ListView1Column9.Width = 70
        '
        'ListView1Column10
        '
        Me.ListView1Column10.Text = "km"
        Me.ListView1Column10.Width = 60
        '
        'ListView1Column11
        '
        Me.ListView1Column11.Text = "Mode"
        Me.ListView1Column11.Width = 60
        '
        'ListView3
        '
        Me.ListView3.Location = New System.Drawing.Point(12, 450)
        Me.ListView3.Size = New System.Drawing.Size(600, 130)
        Me.ListView3.FullRowSelect = True
        Me.ListView3.GridLines = True
        Me.ListView3.View = System.Windows.Forms.View.Details
        Me.ListView3.Name = "ListView3"
        Me.ListView3.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ListView3Column1, Me.ListView3Column2, Me.ListView3Column3, Me.ListView3Column4, Me.ListView3Column5, Me.ListView3Column6, Me.ListView3Column7, Me.ListView3Column8})
        '
        'ListView3Column1
        '
        Me.ListView3Column1.Text = "Date"
        Me.ListView3Column1.Width = 80
        '
        'ListView3Column2
        '
        Me.ListView3Column2.Text = "Time"
        Me.ListView3Column2.Width = 50
        '
        'ListView3Column3
        '
        Me.ListView3Column3.Text = ""
        Me.ListView3Column3.Width = 70
        '
        'ListView3Column4
        '
        Me.ListView3Column4.Text = ""
        Me.ListView3Column4.Width = 70
        '
        'ListView3Column5
        '
        Me.ListView3Column5.Text = ""
        Me.ListView3Column5.Width = 70
        '
        'ListView3Column6
        '
        Me.ListView3Column6.Text = ""
        Me.ListView3Column6.Width = 70
        '
        'ListView3Column7
        '
        Me.ListView3Column7.Text = ""
        Me.ListView3Column7.Width = 70
        '
        'ListView3Column8
        '
        Me.ListView3Column8.Text = ""
        Me.ListView3Column8.Width = 70
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(620, 450)
        Me.ListView2.Size = New System.Drawing.Size(130, 130)
        Me.ListView2.Visible = False
        Me.ListView2.Name = "ListView2"
        '
        'ListBox3
        '
        Me.ListBox3.Location = New System.Drawing.Point(760, 450)
        Me.ListBox3.Size = New System.Drawing.Size(122, 130)
        Me.ListBox3.Name = "ListBox3"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 100
        '
        'Frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 592)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button42)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.ListView3)
        Me.Controls.Add(Me.ListView2)
        Me.Controls.Add(Me.ListBox3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PretekyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZoznamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TestCIVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TlacidlaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F7ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents F12ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ListView1Column1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView1Column11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents ListView3Column1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView3Column8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents SerialPort2 As System.IO.Ports.SerialPort
End Class
