Partial Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents pBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnLoadStrum As System.Windows.Forms.Button
    Friend WithEvents btnLoadFile As System.Windows.Forms.Button
    Friend WithEvents Label125 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTestCfg As System.Windows.Forms.Button
    Friend WithEvents btnModCfg As System.Windows.Forms.Button
    Friend WithEvents btnNuovaCfg As System.Windows.Forms.Button
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSaveCfgFile As System.Windows.Forms.Button
    Friend WithEvents Btn_InviaCfg As System.Windows.Forms.Button
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents cmbMBparity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMBbaud As System.Windows.Forms.ComboBox
    Friend WithEvents numMBaddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents cmbMBon As System.Windows.Forms.ComboBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents cmbModbusCom As System.Windows.Forms.ComboBox
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents cmbModbusParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbModbusBaud As System.Windows.Forms.ComboBox
    Friend WithEvents numModbusAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents btnStopRicAut As System.Windows.Forms.Button
    Friend WithEvents pBarRicercaAut As System.Windows.Forms.ProgressBar
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnOffline As System.Windows.Forms.Button
    Friend WithEvents btnRicercaMan As System.Windows.Forms.Button
    Friend WithEvents btnRicercaAut As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Label_versione As System.Windows.Forms.Label
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Picture1_Dip As System.Windows.Forms.PictureBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label_addr_sw As System.Windows.Forms.Label
    Friend WithEvents Label_baud_sw As System.Windows.Forms.Label
    Friend WithEvents PictureBoxCloneSW2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Button_output2 As System.Windows.Forms.Button
    Friend WithEvents Led_out3 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage11 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents ComboBoxTipoUscite As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxDelay As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxError1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxError2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxError3 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxError4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBoxError5 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button_output3 As System.Windows.Forms.Button
    Friend WithEvents Button_output4 As System.Windows.Forms.Button
    Friend WithEvents Button_output5 As System.Windows.Forms.Button
    Friend WithEvents ButtonTornaMenuCfg As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinguaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ControllaAggiornamentoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Procedura_guidata))
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinguaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControllaAggiornamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage0 = New System.Windows.Forms.TabPage()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnRicercaAut = New System.Windows.Forms.Button()
        Me.btnRicercaMan = New System.Windows.Forms.Button()
        Me.btnOffline = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.pBarRicercaAut = New System.Windows.Forms.ProgressBar()
        Me.btnStopRicAut = New System.Windows.Forms.Button()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.cmbModbusCom = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.cmbModbusBaud = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.cmbModbusParity = New System.Windows.Forms.ComboBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.numModbusAddr = New System.Windows.Forms.NumericUpDown()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.ComboBoxErrorMode = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.ComboBoxTipoUscite = New System.Windows.Forms.ComboBox()
        Me.GroupBoxValoriSicurezza = New DratefenGroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBoxError1 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBoxError2 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboBoxError3 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboBoxError4 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBoxError5 = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.GroupBoxTraffico = New DratefenGroupBox()
        Me.TrackBarSafeTimer = New System.Windows.Forms.TrackBar()
        Me.TextBoxTimeout = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.cmbMBon = New System.Windows.Forms.ComboBox()
        Me.gboxModbus = New DratefenGroupBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.cmbMBbaud = New System.Windows.Forms.ComboBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.cmbMBparity = New System.Windows.Forms.ComboBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.numMBaddr = New System.Windows.Forms.NumericUpDown()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.ComboBoxDelay = New System.Windows.Forms.ComboBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Picture1_Dip = New System.Windows.Forms.PictureBox()
        Me.Label_addr_sw = New System.Windows.Forms.Label()
        Me.Label_baud_sw = New System.Windows.Forms.Label()
        Me.Btn_InviaCfg = New System.Windows.Forms.Button()
        Me.pBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnSaveCfgFile = New System.Windows.Forms.Button()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.btnNuovaCfg = New System.Windows.Forms.Button()
        Me.btnModCfg = New System.Windows.Forms.Button()
        Me.btnTestCfg = New System.Windows.Forms.Button()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.btnLoadFile = New System.Windows.Forms.Button()
        Me.btnLoadStrum = New System.Windows.Forms.Button()
        Me.pBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.btnChangeCfg = New System.Windows.Forms.Button()
        Me.btnSendStrum = New System.Windows.Forms.Button()
        Me.pBar3 = New System.Windows.Forms.ProgressBar()
        Me.btnSendMultipleStrum = New System.Windows.Forms.Button()
        Me.ButtonTornaMenuCfg = New System.Windows.Forms.Button()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.numAddrSendMult = New System.Windows.Forms.NumericUpDown()
        Me.btn_sendClone = New System.Windows.Forms.Button()
        Me.pBarMult = New System.Windows.Forms.ProgressBar()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Led_out1 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Led_out2 = New System.Windows.Forms.PictureBox()
        Me.Button_output2 = New System.Windows.Forms.Button()
        Me.Led_out3 = New System.Windows.Forms.PictureBox()
        Me.Button_output3 = New System.Windows.Forms.Button()
        Me.Led_out4 = New System.Windows.Forms.PictureBox()
        Me.Button_output4 = New System.Windows.Forms.Button()
        Me.Led_out5 = New System.Windows.Forms.PictureBox()
        Me.Button_output5 = New System.Windows.Forms.Button()
        Me.pBarReading = New System.Windows.Forms.ProgressBar()
        Me.txtStato = New System.Windows.Forms.TextBox()
        Me.Label_versione = New System.Windows.Forms.Label()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.ButtonHome = New System.Windows.Forms.Button()
        Me.btnIndietro = New System.Windows.Forms.Button()
        Me.btnAvanti = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage0.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBarSafeTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numMBaddr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1_Dip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAddrSendMult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led_out1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led_out2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led_out3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led_out4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Led_out5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxValoriSicurezza.SuspendLayout()
        Me.GroupBoxTraffico.SuspendLayout()
        Me.gboxModbus.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.LinguaToolStripMenuItem1, Me.InformazioniToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        resources.ApplyResources(Me.FileToolStripMenuItem1, "FileToolStripMenuItem1")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        resources.ApplyResources(Me.ExitToolStripMenuItem, "ExitToolStripMenuItem")
        '
        'LinguaToolStripMenuItem1
        '
        Me.LinguaToolStripMenuItem1.Name = "LinguaToolStripMenuItem1"
        resources.ApplyResources(Me.LinguaToolStripMenuItem1, "LinguaToolStripMenuItem1")
        '
        'InformazioniToolStripMenuItem
        '
        Me.InformazioniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1, Me.ControllaAggiornamentoToolStripMenuItem1})
        Me.InformazioniToolStripMenuItem.Name = "InformazioniToolStripMenuItem"
        resources.ApplyResources(Me.InformazioniToolStripMenuItem, "InformazioniToolStripMenuItem")
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        resources.ApplyResources(Me.HelpToolStripMenuItem1, "HelpToolStripMenuItem1")
        '
        'ControllaAggiornamentoToolStripMenuItem1
        '
        Me.ControllaAggiornamentoToolStripMenuItem1.Name = "ControllaAggiornamentoToolStripMenuItem1"
        resources.ApplyResources(Me.ControllaAggiornamentoToolStripMenuItem1, "ControllaAggiornamentoToolStripMenuItem1")
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage0, Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6, Me.TabPage7, Me.TabPage8, Me.TabPage9, Me.TabPage10, Me.TabPage11, Me.TabPage12, Me.TabPage13})
        Me.TabControl1.Location = New System.Drawing.Point(12, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(576, 330)
        '
        'TabPage0
        '
        Me.TabPage0.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label12})
        Me.TabPage0.Name = "TabPage0"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label13})
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label14, Me.btnRicercaAut, Me.btnRicercaMan, Me.btnOffline})
        Me.TabPage2.Name = "TabPage2"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label33, Me.pBarRicercaAut, Me.btnStopRicAut})
        Me.TabPage3.Name = "TabPage3"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label102, Me.Label103, Me.cmbModbusCom, Me.Label104, Me.cmbModbusBaud, Me.Label105, Me.cmbModbusParity, Me.Label106, Me.numModbusAddr})
        Me.TabPage4.Name = "TabPage4"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label107, Me.Label108, Me.ComboBoxErrorMode, Me.Label109, Me.ComboBoxTipoUscite, Me.GroupBoxValoriSicurezza})
        Me.TabPage5.Name = "TabPage5"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label94, Me.GroupBoxTraffico})
        Me.TabPage6.Name = "TabPage6"
        '
        'TabPage7
        '
        Me.TabPage7.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label96, Me.Label97, Me.cmbMBon, Me.gboxModbus})
        Me.TabPage7.Name = "TabPage7"
        '
        'TabPage8
        '
        Me.TabPage8.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label123, Me.Picture1_Dip, Me.Label_addr_sw, Me.Label_baud_sw, Me.Btn_InviaCfg, Me.pBar1, Me.btnSaveCfgFile})
        Me.TabPage8.Name = "TabPage8"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label124, Me.btnNuovaCfg, Me.btnModCfg, Me.btnTestCfg})
        Me.TabPage9.Name = "TabPage9"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label125, Me.btnLoadFile, Me.btnLoadStrum, Me.pBar2})
        Me.TabPage10.Name = "TabPage10"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label126, Me.btnChangeCfg, Me.btnSendStrum, Me.pBar3, Me.btnSendMultipleStrum, Me.ButtonTornaMenuCfg})
        Me.TabPage11.Name = "TabPage11"
        '
        'TabPage12
        '
        Me.TabPage12.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label127, Me.Label128, Me.numAddrSendMult, Me.btn_sendClone, Me.pBarMult})
        Me.TabPage12.Name = "TabPage12"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label129, Me.Led_out1, Me.Button1, Me.Led_out2, Me.Button_output2, Me.Led_out3, Me.Button_output3, Me.Led_out4, Me.Button_output4, Me.Led_out5, Me.Button_output5, Me.pBarReading})
        Me.TabPage13.Name = "TabPage13"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label12, "Label12")
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(10, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label13, "Label13")
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(10, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label14, "Label14")
        '
        'btnRicercaAut
        '
        Me.btnRicercaAut.Location = New System.Drawing.Point(10, 60)
        Me.btnRicercaAut.Name = "btnRicercaAut"
        Me.btnRicercaAut.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnRicercaAut, "btnRicercaAut")
        '
        'btnRicercaMan
        '
        Me.btnRicercaMan.Location = New System.Drawing.Point(10, 100)
        Me.btnRicercaMan.Name = "btnRicercaMan"
        Me.btnRicercaMan.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnRicercaMan, "btnRicercaMan")
        '
        'btnOffline
        '
        Me.btnOffline.Location = New System.Drawing.Point(10, 140)
        Me.btnOffline.Name = "btnOffline"
        Me.btnOffline.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnOffline, "btnOffline")
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(10, 10)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label33, "Label33")
        '
        'pBarRicercaAut
        '
        Me.pBarRicercaAut.Location = New System.Drawing.Point(10, 60)
        Me.pBarRicercaAut.Name = "pBarRicercaAut"
        Me.pBarRicercaAut.Size = New System.Drawing.Size(540, 23)
        '
        'btnStopRicAut
        '
        Me.btnStopRicAut.Location = New System.Drawing.Point(10, 100)
        Me.btnStopRicAut.Name = "btnStopRicAut"
        Me.btnStopRicAut.Size = New System.Drawing.Size(100, 30)
        resources.ApplyResources(Me.btnStopRicAut, "btnStopRicAut")
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(10, 10)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label102, "Label102")
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(10, 63)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label103, "Label103")
        '
        'cmbModbusCom
        '
        Me.cmbModbusCom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusCom.Location = New System.Drawing.Point(170, 60)
        Me.cmbModbusCom.Name = "cmbModbusCom"
        Me.cmbModbusCom.Size = New System.Drawing.Size(150, 21)
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(10, 93)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label104, "Label104")
        '
        'cmbModbusBaud
        '
        Me.cmbModbusBaud.Items.AddRange(New Object() {"1200 baud", "2400 baud", "4800 baud", "9600 baud", "14400 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbModbusBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusBaud.Location = New System.Drawing.Point(170, 90)
        Me.cmbModbusBaud.Name = "cmbModbusBaud"
        Me.cmbModbusBaud.Size = New System.Drawing.Size(150, 21)
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(10, 123)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label105, "Label105")
        '
        'cmbModbusParity
        '
        Me.cmbModbusParity.Items.AddRange(New Object() {resources.GetString("cmbModbusParity.Items"), resources.GetString("cmbModbusParity.Items1"), resources.GetString("cmbModbusParity.Items2")})
        Me.cmbModbusParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbModbusParity.Location = New System.Drawing.Point(170, 120)
        Me.cmbModbusParity.Name = "cmbModbusParity"
        Me.cmbModbusParity.Size = New System.Drawing.Size(150, 21)
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(10, 153)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label106, "Label106")
        '
        'numModbusAddr
        '
        Me.numModbusAddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModbusAddr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numModbusAddr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numModbusAddr.Location = New System.Drawing.Point(170, 150)
        Me.numModbusAddr.Name = "numModbusAddr"
        Me.numModbusAddr.Size = New System.Drawing.Size(150, 20)
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(10, 10)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label107, "Label107")
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(10, 63)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label108, "Label108")
        '
        'ComboBoxErrorMode
        '
        Me.ComboBoxErrorMode.Items.AddRange(New Object() {resources.GetString("ComboBoxErrorMode.Items"), resources.GetString("ComboBoxErrorMode.Items1")})
        Me.ComboBoxErrorMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxErrorMode.Location = New System.Drawing.Point(170, 60)
        Me.ComboBoxErrorMode.Name = "ComboBoxErrorMode"
        Me.ComboBoxErrorMode.Size = New System.Drawing.Size(200, 21)
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(10, 93)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label109, "Label109")
        '
        'ComboBoxTipoUscite
        '
        Me.ComboBoxTipoUscite.Items.AddRange(New Object() {"NO", "NC"})
        Me.ComboBoxTipoUscite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTipoUscite.Location = New System.Drawing.Point(170, 90)
        Me.ComboBoxTipoUscite.Name = "ComboBoxTipoUscite"
        Me.ComboBoxTipoUscite.Size = New System.Drawing.Size(200, 21)
        '
        'GroupBoxValoriSicurezza
        '
        Me.GroupBoxValoriSicurezza.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label17, Me.ComboBoxError1, Me.Label18, Me.ComboBoxError2, Me.Label19, Me.ComboBoxError3, Me.Label20, Me.ComboBoxError4, Me.Label21, Me.ComboBoxError5})
        Me.GroupBoxValoriSicurezza.Location = New System.Drawing.Point(10, 120)
        Me.GroupBoxValoriSicurezza.Name = "GroupBoxValoriSicurezza"
        Me.GroupBoxValoriSicurezza.Size = New System.Drawing.Size(540, 80)
        resources.ApplyResources(Me.GroupBoxValoriSicurezza, "GroupBoxValoriSicurezza")
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 20)
        resources.ApplyResources(Me.Label17, "Label17")
        '
        'ComboBoxError1
        '
        Me.ComboBoxError1.Items.AddRange(New Object() {resources.GetString("ComboBoxError1.Items"), resources.GetString("ComboBoxError1.Items1")})
        Me.ComboBoxError1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxError1.Location = New System.Drawing.Point(10, 42)
        Me.ComboBoxError1.Name = "ComboBoxError1"
        Me.ComboBoxError1.Size = New System.Drawing.Size(95, 21)
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(115, 20)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(95, 20)
        resources.ApplyResources(Me.Label18, "Label18")
        '
        'ComboBoxError2
        '
        Me.ComboBoxError2.Items.AddRange(New Object() {resources.GetString("ComboBoxError2.Items"), resources.GetString("ComboBoxError2.Items1")})
        Me.ComboBoxError2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxError2.Location = New System.Drawing.Point(115, 42)
        Me.ComboBoxError2.Name = "ComboBoxError2"
        Me.ComboBoxError2.Size = New System.Drawing.Size(95, 21)
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(220, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 20)
        resources.ApplyResources(Me.Label19, "Label19")
        '
        'ComboBoxError3
        '
        Me.ComboBoxError3.Items.AddRange(New Object() {resources.GetString("ComboBoxError3.Items"), resources.GetString("ComboBoxError3.Items1")})
        Me.ComboBoxError3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxError3.Location = New System.Drawing.Point(220, 42)
        Me.ComboBoxError3.Name = "ComboBoxError3"
        Me.ComboBoxError3.Size = New System.Drawing.Size(95, 21)
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(325, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(95, 20)
        resources.ApplyResources(Me.Label20, "Label20")
        '
        'ComboBoxError4
        '
        Me.ComboBoxError4.Items.AddRange(New Object() {resources.GetString("ComboBoxError4.Items"), resources.GetString("ComboBoxError4.Items1")})
        Me.ComboBoxError4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxError4.Location = New System.Drawing.Point(325, 42)
        Me.ComboBoxError4.Name = "ComboBoxError4"
        Me.ComboBoxError4.Size = New System.Drawing.Size(95, 21)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(430, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 20)
        resources.ApplyResources(Me.Label21, "Label21")
        '
        'ComboBoxError5
        '
        Me.ComboBoxError5.Items.AddRange(New Object() {resources.GetString("ComboBoxError5.Items"), resources.GetString("ComboBoxError5.Items1")})
        Me.ComboBoxError5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxError5.Location = New System.Drawing.Point(430, 42)
        Me.ComboBoxError5.Name = "ComboBoxError5"
        Me.ComboBoxError5.Size = New System.Drawing.Size(95, 21)
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(10, 10)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label94, "Label94")
        '
        'GroupBoxTraffico
        '
        Me.GroupBoxTraffico.Controls.AddRange(New System.Windows.Forms.Control() {Me.TrackBarSafeTimer, Me.TextBoxTimeout, Me.Label95})
        Me.GroupBoxTraffico.Location = New System.Drawing.Point(10, 60)
        Me.GroupBoxTraffico.Name = "GroupBoxTraffico"
        Me.GroupBoxTraffico.Size = New System.Drawing.Size(540, 90)
        resources.ApplyResources(Me.GroupBoxTraffico, "GroupBoxTraffico")
        '
        'TrackBarSafeTimer
        '
        Me.TrackBarSafeTimer.Minimum = 1
        Me.TrackBarSafeTimer.Maximum = 600
        Me.TrackBarSafeTimer.Value = 1
        Me.TrackBarSafeTimer.TickFrequency = 10
        Me.TrackBarSafeTimer.Location = New System.Drawing.Point(10, 20)
        Me.TrackBarSafeTimer.Name = "TrackBarSafeTimer"
        Me.TrackBarSafeTimer.Size = New System.Drawing.Size(400, 45)
        '
        'TextBoxTimeout
        '
        Me.TextBoxTimeout.ReadOnly = True
        Me.TextBoxTimeout.Location = New System.Drawing.Point(420, 20)
        Me.TextBoxTimeout.Name = "TextBoxTimeout"
        Me.TextBoxTimeout.Size = New System.Drawing.Size(60, 20)
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(485, 23)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(50, 20)
        resources.ApplyResources(Me.Label95, "Label95")
        '
        'Label96
        '
        Me.Label96.Location = New System.Drawing.Point(10, 10)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label96, "Label96")
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(10, 63)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label97, "Label97")
        '
        'cmbMBon
        '
        Me.cmbMBon.Items.AddRange(New Object() {resources.GetString("cmbMBon.Items"), resources.GetString("cmbMBon.Items1")})
        Me.cmbMBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBon.Location = New System.Drawing.Point(170, 60)
        Me.cmbMBon.Name = "cmbMBon"
        Me.cmbMBon.Size = New System.Drawing.Size(200, 21)
        '
        'gboxModbus
        '
        Me.gboxModbus.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label98, Me.cmbMBbaud, Me.Label99, Me.cmbMBparity, Me.Label100, Me.numMBaddr, Me.Label101, Me.ComboBoxDelay})
        Me.gboxModbus.Location = New System.Drawing.Point(10, 90)
        Me.gboxModbus.Name = "gboxModbus"
        Me.gboxModbus.Size = New System.Drawing.Size(540, 150)
        resources.ApplyResources(Me.gboxModbus, "gboxModbus")
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(10, 23)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label98, "Label98")
        '
        'cmbMBbaud
        '
        Me.cmbMBbaud.Items.AddRange(New Object() {"1200 baud", "2400 baud", "4800 baud", "9600 baud", "14400 baud", "19200 baud", "38400 baud", "57600 baud", "115200 baud"})
        Me.cmbMBbaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBbaud.Location = New System.Drawing.Point(160, 20)
        Me.cmbMBbaud.Name = "cmbMBbaud"
        Me.cmbMBbaud.Size = New System.Drawing.Size(150, 21)
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(10, 53)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label99, "Label99")
        '
        'cmbMBparity
        '
        Me.cmbMBparity.Items.AddRange(New Object() {resources.GetString("cmbMBparity.Items"), resources.GetString("cmbMBparity.Items1"), resources.GetString("cmbMBparity.Items2")})
        Me.cmbMBparity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMBparity.Location = New System.Drawing.Point(160, 50)
        Me.cmbMBparity.Name = "cmbMBparity"
        Me.cmbMBparity.Size = New System.Drawing.Size(150, 21)
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(10, 83)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label100, "Label100")
        '
        'numMBaddr
        '
        Me.numMBaddr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMBaddr.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numMBaddr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numMBaddr.Location = New System.Drawing.Point(160, 80)
        Me.numMBaddr.Name = "numMBaddr"
        Me.numMBaddr.Size = New System.Drawing.Size(150, 20)
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(10, 113)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label101, "Label101")
        '
        'ComboBoxDelay
        '
        Me.ComboBoxDelay.Items.AddRange(New Object() {"0 ms", "200 ms"})
        Me.ComboBoxDelay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDelay.Location = New System.Drawing.Point(160, 110)
        Me.ComboBoxDelay.Name = "ComboBoxDelay"
        Me.ComboBoxDelay.Size = New System.Drawing.Size(150, 21)
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(10, 10)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label123, "Label123")
        '
        'Picture1_Dip
        '
        Me.Picture1_Dip.Location = New System.Drawing.Point(10, 60)
        Me.Picture1_Dip.Name = "Picture1_Dip"
        Me.Picture1_Dip.Size = New System.Drawing.Size(200, 60)
        '
        'Label_addr_sw
        '
        Me.Label_addr_sw.Location = New System.Drawing.Point(220, 60)
        Me.Label_addr_sw.Name = "Label_addr_sw"
        Me.Label_addr_sw.Size = New System.Drawing.Size(330, 20)
        resources.ApplyResources(Me.Label_addr_sw, "Label_addr_sw")
        '
        'Label_baud_sw
        '
        Me.Label_baud_sw.Location = New System.Drawing.Point(220, 85)
        Me.Label_baud_sw.Name = "Label_baud_sw"
        Me.Label_baud_sw.Size = New System.Drawing.Size(330, 20)
        resources.ApplyResources(Me.Label_baud_sw, "Label_baud_sw")
        '
        'Btn_InviaCfg
        '
        Me.Btn_InviaCfg.Location = New System.Drawing.Point(10, 140)
        Me.Btn_InviaCfg.Name = "Btn_InviaCfg"
        Me.Btn_InviaCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.Btn_InviaCfg, "Btn_InviaCfg")
        '
        'pBar1
        '
        Me.pBar1.Visible = False
        Me.pBar1.Location = New System.Drawing.Point(220, 144)
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(330, 23)
        '
        'btnSaveCfgFile
        '
        Me.btnSaveCfgFile.Location = New System.Drawing.Point(10, 180)
        Me.btnSaveCfgFile.Name = "btnSaveCfgFile"
        Me.btnSaveCfgFile.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSaveCfgFile, "btnSaveCfgFile")
        '
        'Label124
        '
        Me.Label124.Location = New System.Drawing.Point(10, 10)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label124, "Label124")
        '
        'btnNuovaCfg
        '
        Me.btnNuovaCfg.Location = New System.Drawing.Point(10, 60)
        Me.btnNuovaCfg.Name = "btnNuovaCfg"
        Me.btnNuovaCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnNuovaCfg, "btnNuovaCfg")
        '
        'btnModCfg
        '
        Me.btnModCfg.Location = New System.Drawing.Point(10, 100)
        Me.btnModCfg.Name = "btnModCfg"
        Me.btnModCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnModCfg, "btnModCfg")
        '
        'btnTestCfg
        '
        Me.btnTestCfg.Location = New System.Drawing.Point(10, 140)
        Me.btnTestCfg.Name = "btnTestCfg"
        Me.btnTestCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnTestCfg, "btnTestCfg")
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(10, 10)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label125, "Label125")
        '
        'btnLoadFile
        '
        Me.btnLoadFile.Location = New System.Drawing.Point(10, 60)
        Me.btnLoadFile.Name = "btnLoadFile"
        Me.btnLoadFile.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnLoadFile, "btnLoadFile")
        '
        'btnLoadStrum
        '
        Me.btnLoadStrum.Location = New System.Drawing.Point(10, 100)
        Me.btnLoadStrum.Name = "btnLoadStrum"
        Me.btnLoadStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnLoadStrum, "btnLoadStrum")
        '
        'pBar2
        '
        Me.pBar2.Visible = False
        Me.pBar2.Location = New System.Drawing.Point(220, 104)
        Me.pBar2.Name = "pBar2"
        Me.pBar2.Size = New System.Drawing.Size(330, 23)
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(10, 10)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label126, "Label126")
        '
        'btnChangeCfg
        '
        Me.btnChangeCfg.Location = New System.Drawing.Point(10, 60)
        Me.btnChangeCfg.Name = "btnChangeCfg"
        Me.btnChangeCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnChangeCfg, "btnChangeCfg")
        '
        'btnSendStrum
        '
        Me.btnSendStrum.Location = New System.Drawing.Point(10, 100)
        Me.btnSendStrum.Name = "btnSendStrum"
        Me.btnSendStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSendStrum, "btnSendStrum")
        '
        'pBar3
        '
        Me.pBar3.Visible = False
        Me.pBar3.Location = New System.Drawing.Point(220, 104)
        Me.pBar3.Name = "pBar3"
        Me.pBar3.Size = New System.Drawing.Size(330, 23)
        '
        'btnSendMultipleStrum
        '
        Me.btnSendMultipleStrum.Location = New System.Drawing.Point(10, 140)
        Me.btnSendMultipleStrum.Name = "btnSendMultipleStrum"
        Me.btnSendMultipleStrum.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btnSendMultipleStrum, "btnSendMultipleStrum")
        '
        'ButtonTornaMenuCfg
        '
        Me.ButtonTornaMenuCfg.Location = New System.Drawing.Point(10, 180)
        Me.ButtonTornaMenuCfg.Name = "ButtonTornaMenuCfg"
        Me.ButtonTornaMenuCfg.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.ButtonTornaMenuCfg, "ButtonTornaMenuCfg")
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(10, 10)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label127, "Label127")
        '
        'Label128
        '
        Me.Label128.Location = New System.Drawing.Point(10, 63)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(150, 20)
        resources.ApplyResources(Me.Label128, "Label128")
        '
        'numAddrSendMult
        '
        Me.numAddrSendMult.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAddrSendMult.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.numAddrSendMult.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numAddrSendMult.Location = New System.Drawing.Point(170, 60)
        Me.numAddrSendMult.Name = "numAddrSendMult"
        Me.numAddrSendMult.Size = New System.Drawing.Size(150, 20)
        '
        'btn_sendClone
        '
        Me.btn_sendClone.Location = New System.Drawing.Point(10, 100)
        Me.btn_sendClone.Name = "btn_sendClone"
        Me.btn_sendClone.Size = New System.Drawing.Size(200, 30)
        resources.ApplyResources(Me.btn_sendClone, "btn_sendClone")
        '
        'pBarMult
        '
        Me.pBarMult.Visible = False
        Me.pBarMult.Location = New System.Drawing.Point(220, 104)
        Me.pBarMult.Name = "pBarMult"
        Me.pBarMult.Size = New System.Drawing.Size(330, 23)
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(10, 10)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(540, 40)
        resources.ApplyResources(Me.Label129, "Label129")
        '
        'Led_out1
        '
        Me.Led_out1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Led_out1.Location = New System.Drawing.Point(20, 60)
        Me.Led_out1.Name = "Led_out1"
        Me.Led_out1.Size = New System.Drawing.Size(24, 24)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(10, 95)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 30)
        resources.ApplyResources(Me.Button1, "Button1")
        '
        'Led_out2
        '
        Me.Led_out2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Led_out2.Location = New System.Drawing.Point(125, 60)
        Me.Led_out2.Name = "Led_out2"
        Me.Led_out2.Size = New System.Drawing.Size(24, 24)
        '
        'Button_output2
        '
        Me.Button_output2.Location = New System.Drawing.Point(115, 95)
        Me.Button_output2.Name = "Button_output2"
        Me.Button_output2.Size = New System.Drawing.Size(95, 30)
        resources.ApplyResources(Me.Button_output2, "Button_output2")
        '
        'Led_out3
        '
        Me.Led_out3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Led_out3.Location = New System.Drawing.Point(230, 60)
        Me.Led_out3.Name = "Led_out3"
        Me.Led_out3.Size = New System.Drawing.Size(24, 24)
        '
        'Button_output3
        '
        Me.Button_output3.Location = New System.Drawing.Point(220, 95)
        Me.Button_output3.Name = "Button_output3"
        Me.Button_output3.Size = New System.Drawing.Size(95, 30)
        resources.ApplyResources(Me.Button_output3, "Button_output3")
        '
        'Led_out4
        '
        Me.Led_out4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Led_out4.Location = New System.Drawing.Point(335, 60)
        Me.Led_out4.Name = "Led_out4"
        Me.Led_out4.Size = New System.Drawing.Size(24, 24)
        '
        'Button_output4
        '
        Me.Button_output4.Location = New System.Drawing.Point(325, 95)
        Me.Button_output4.Name = "Button_output4"
        Me.Button_output4.Size = New System.Drawing.Size(95, 30)
        resources.ApplyResources(Me.Button_output4, "Button_output4")
        '
        'Led_out5
        '
        Me.Led_out5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Led_out5.Location = New System.Drawing.Point(440, 60)
        Me.Led_out5.Name = "Led_out5"
        Me.Led_out5.Size = New System.Drawing.Size(24, 24)
        '
        'Button_output5
        '
        Me.Button_output5.Location = New System.Drawing.Point(430, 95)
        Me.Button_output5.Name = "Button_output5"
        Me.Button_output5.Size = New System.Drawing.Size(95, 30)
        resources.ApplyResources(Me.Button_output5, "Button_output5")
        '
        'pBarReading
        '
        Me.pBarReading.Location = New System.Drawing.Point(10, 140)
        Me.pBarReading.Name = "pBarReading"
        Me.pBarReading.Size = New System.Drawing.Size(540, 23)
        '
        'txtStato
        '
        Me.txtStato.ReadOnly = True
        Me.txtStato.Location = New System.Drawing.Point(12, 370)
        Me.txtStato.Name = "txtStato"
        Me.txtStato.Size = New System.Drawing.Size(400, 20)
        '
        'Label_versione
        '
        Me.Label_versione.Location = New System.Drawing.Point(12, 430)
        Me.Label_versione.Name = "Label_versione"
        Me.Label_versione.Size = New System.Drawing.Size(100, 20)
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(200, 425)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        '
        'ButtonHome
        '
        Me.ButtonHome.Location = New System.Drawing.Point(281, 425)
        Me.ButtonHome.Name = "ButtonHome"
        Me.ButtonHome.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.ButtonHome, "ButtonHome")
        '
        'btnIndietro
        '
        Me.btnIndietro.Location = New System.Drawing.Point(432, 425)
        Me.btnIndietro.Name = "btnIndietro"
        Me.btnIndietro.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnIndietro, "btnIndietro")
        '
        'btnAvanti
        '
        Me.btnAvanti.Location = New System.Drawing.Point(513, 425)
        Me.btnAvanti.Name = "btnAvanti"
        Me.btnAvanti.Size = New System.Drawing.Size(75, 25)
        resources.ApplyResources(Me.btnAvanti, "btnAvanti")
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'Timer3
        '
        Me.Timer3.Interval = 50
        '
        'Timer4
        '
        Me.Timer4.Interval = 1000
        '
        'Procedura_guidata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabControl1, Me.txtStato, Me.Label_versione, Me.btnHelp, Me.ButtonHome, Me.btnIndietro, Me.btnAvanti, Me.MenuStrip1})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Procedura_guidata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        resources.ApplyResources(Me, "$this")
        CType(Me.numModbusAddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBarSafeTimer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numMBaddr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1_Dip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAddrSendMult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led_out1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led_out2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led_out3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led_out4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Led_out5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxValoriSicurezza.ResumeLayout(False)
        Me.GroupBoxTraffico.ResumeLayout(False)
        Me.gboxModbus.ResumeLayout(False)
        Me.TabPage0.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
