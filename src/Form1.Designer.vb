Partial Class Form1
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CloseTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenchTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculationParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelivTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tab_Res = New System.Windows.Forms.TabPage()
        Me.RTB_DomVal = New System.Windows.Forms.RichTextBox()
        Me.PB_Calculs = New System.Windows.Forms.ProgressBar()
        Me.RTB_ae = New System.Windows.Forms.RichTextBox()
        Me.RTB_ap = New System.Windows.Forms.RichTextBox()
        Me.GB_global = New System.Windows.Forms.GroupBox()
        Me.TB_acGz = New System.Windows.Forms.TextBox()
        Me.TB_acGy = New System.Windows.Forms.TextBox()
        Me.RTB_acGy = New System.Windows.Forms.RichTextBox()
        Me.RTB_acGz = New System.Windows.Forms.RichTextBox()
        Me.RTB_glo_rsz = New System.Windows.Forms.RichTextBox()
        Me.TB_glo_rsz = New System.Windows.Forms.TextBox()
        Me.RTB_glo_verif = New System.Windows.Forms.RichTextBox()
        Me.RTB_glo_if = New System.Windows.Forms.RichTextBox()
        Me.TB_glo_rsy = New System.Windows.Forms.TextBox()
        Me.TB_glo_if = New System.Windows.Forms.TextBox()
        Me.RTB_glo_rsy = New System.Windows.Forms.RichTextBox()
        Me.GB_local = New System.Windows.Forms.GroupBox()
        Me.RTB_loc_verif = New System.Windows.Forms.RichTextBox()
        Me.RTB_loc_if = New System.Windows.Forms.RichTextBox()
        Me.RTB_acL = New System.Windows.Forms.RichTextBox()
        Me.TB_loc_if = New System.Windows.Forms.TextBox()
        Me.RTB_loc_rs = New System.Windows.Forms.RichTextBox()
        Me.TB_loc_rs = New System.Windows.Forms.TextBox()
        Me.TB_ac = New System.Windows.Forms.TextBox()
        Me.CB_Deformee = New System.Windows.Forms.ComboBox()
        Me.TB_ae = New System.Windows.Forms.TextBox()
        Me.PB_DefPla = New System.Windows.Forms.PictureBox()
        Me.L_Position = New System.Windows.Forms.Label()
        Me.L_Combination = New System.Windows.Forms.Label()
        Me.CB_Position = New System.Windows.Forms.ComboBox()
        Me.CB_Combination = New System.Windows.Forms.ComboBox()
        Me.B_CalcSheet = New System.Windows.Forms.Button()
        Me.TB_ap = New System.Windows.Forms.TextBox()
        Me.B_Calcul = New System.Windows.Forms.Button()
        Me.Tab_Loads = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.Tab_G = New System.Windows.Forms.TabPage()
        Me.PB_Gzz = New System.Windows.Forms.PictureBox()
        Me.PB_Gyy = New System.Windows.Forms.PictureBox()
        Me.GB_Gzz = New System.Windows.Forms.GroupBox()
        Me.L_GzzMrUnit = New System.Windows.Forms.Label()
        Me.TB_GzzMr = New System.Windows.Forms.TextBox()
        Me.L_GzzMr = New System.Windows.Forms.Label()
        Me.CB_GzzEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_GzzPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_GzzDisLoad = New System.Windows.Forms.CheckBox()
        Me.L_GzzMlUnit = New System.Windows.Forms.Label()
        Me.L_GzzFUnit = New System.Windows.Forms.Label()
        Me.L_GzzpUnit = New System.Windows.Forms.Label()
        Me.TB_GzzMl = New System.Windows.Forms.TextBox()
        Me.TB_GzzPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_GzzDisLoad = New System.Windows.Forms.TextBox()
        Me.L_GzzMl = New System.Windows.Forms.Label()
        Me.L_GzzF = New System.Windows.Forms.Label()
        Me.L_Gzzp = New System.Windows.Forms.Label()
        Me.GB_GAxialEffort = New System.Windows.Forms.GroupBox()
        Me.L_GIndicN = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_GAxialEffort = New System.Windows.Forms.TextBox()
        Me.L_N = New System.Windows.Forms.Label()
        Me.GB_Gyy = New System.Windows.Forms.GroupBox()
        Me.L_GyyMrUnit = New System.Windows.Forms.Label()
        Me.TB_GyyMr = New System.Windows.Forms.TextBox()
        Me.L_GyyMr = New System.Windows.Forms.Label()
        Me.CB_GyyEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_GyyPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_GyyDisLoad = New System.Windows.Forms.CheckBox()
        Me.L_GyyMlUnit = New System.Windows.Forms.Label()
        Me.L_GyyFUnit = New System.Windows.Forms.Label()
        Me.L_GyypUnit = New System.Windows.Forms.Label()
        Me.TB_GyyMl = New System.Windows.Forms.TextBox()
        Me.TB_GyyPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_GyyDisLoad = New System.Windows.Forms.TextBox()
        Me.L_GyyMl = New System.Windows.Forms.Label()
        Me.L_GyyF = New System.Windows.Forms.Label()
        Me.L_Gyyp = New System.Windows.Forms.Label()
        Me.Tab_Q1 = New System.Windows.Forms.TabPage()
        Me.PB_Q1zz = New System.Windows.Forms.PictureBox()
        Me.PB_Q1yy = New System.Windows.Forms.PictureBox()
        Me.GB_Q1zz = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_Q1zzMr = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CB_Q1zzEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_Q1zzPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_Q1zzDisLoad = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_Q1zzMl = New System.Windows.Forms.TextBox()
        Me.TB_Q1zzPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_Q1zzDisLoad = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GB_Q1yy = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TB_Q1yyMr = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CB_Q1yyEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_Q1yyPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_Q1yyDisLoad = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TB_Q1yyMl = New System.Windows.Forms.TextBox()
        Me.TB_Q1yyPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_Q1yyDisLoad = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GB_Q1AxialEffort = New System.Windows.Forms.GroupBox()
        Me.L_Q1IndicN = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Q1AxialEffort = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Tab_Q2 = New System.Windows.Forms.TabPage()
        Me.PB_Q2zz = New System.Windows.Forms.PictureBox()
        Me.PB_Q2yy = New System.Windows.Forms.PictureBox()
        Me.GB_Q2zz = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Q2zzMr = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CB_Q2zzEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_Q2zzPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_Q2zzDisLoad = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TB_Q2zzMl = New System.Windows.Forms.TextBox()
        Me.TB_Q2zzPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_Q2zzDisLoad = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GB_Q2yy = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TB_Q2yyMr = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CB_Q2yyEndMoments = New System.Windows.Forms.CheckBox()
        Me.CB_Q2yyPointLoad = New System.Windows.Forms.CheckBox()
        Me.CB_Q2yyDisLoad = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TB_Q2yyMl = New System.Windows.Forms.TextBox()
        Me.TB_Q2yyPointLoad = New System.Windows.Forms.TextBox()
        Me.TB_Q2yyDisLoad = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GB_Q2AxialEffort = New System.Windows.Forms.GroupBox()
        Me.L_Q2IndicN = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TB_Q2AxialEffort = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Tab_DesPar = New System.Windows.Forms.TabPage()
        Me.RTB_Combinations = New System.Windows.Forms.RichTextBox()
        Me.GB_CombFac = New System.Windows.Forms.GroupBox()
        Me.TB_Psi02 = New System.Windows.Forms.TextBox()
        Me.TB_Psi01 = New System.Windows.Forms.TextBox()
        Me.RTB_CombFac = New System.Windows.Forms.RichTextBox()
        Me.GB_ResFac = New System.Windows.Forms.GroupBox()
        Me.TB_GammaM1 = New System.Windows.Forms.TextBox()
        Me.TB_GammaM0 = New System.Windows.Forms.TextBox()
        Me.RTB_ResFac = New System.Windows.Forms.RichTextBox()
        Me.GB_LoadsFac = New System.Windows.Forms.GroupBox()
        Me.TB_GammaQ = New System.Windows.Forms.TextBox()
        Me.TB_GammaGinf = New System.Windows.Forms.TextBox()
        Me.TB_GammaGsup = New System.Windows.Forms.TextBox()
        Me.RTB_LoadsFac = New System.Windows.Forms.RichTextBox()
        Me.Tab_GenPar = New System.Windows.Forms.TabPage()
        Me.RTB_Iz_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wplz_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Welz_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Iy_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wply_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wely_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_A_u = New System.Windows.Forms.RichTextBox()
        Me.RTB_Iz = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wplz = New System.Windows.Forms.RichTextBox()
        Me.RTB_Welz = New System.Windows.Forms.RichTextBox()
        Me.RTB_Iy = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wply = New System.Windows.Forms.RichTextBox()
        Me.RTB_A = New System.Windows.Forms.RichTextBox()
        Me.RTB_Wely = New System.Windows.Forms.RichTextBox()
        Me.PB_Profile = New System.Windows.Forms.PictureBox()
        Me.TB_Iz = New System.Windows.Forms.TextBox()
        Me.TB_Wplz = New System.Windows.Forms.TextBox()
        Me.TB_Welz = New System.Windows.Forms.TextBox()
        Me.TB_Iy = New System.Windows.Forms.TextBox()
        Me.TB_Wply = New System.Windows.Forms.TextBox()
        Me.TB_Wely = New System.Windows.Forms.TextBox()
        Me.TB_Aire = New System.Windows.Forms.TextBox()
        Me.GB_Length = New System.Windows.Forms.GroupBox()
        Me.L_LengthUnit = New System.Windows.Forms.Label()
        Me.TB_L = New System.Windows.Forms.TextBox()
        Me.L_L = New System.Windows.Forms.Label()
        Me.L_ExistingProf = New System.Windows.Forms.Label()
        Me.LB_Profile = New System.Windows.Forms.ListBox()
        Me.GB_Sections = New System.Windows.Forms.GroupBox()
        Me.RB_SHS = New System.Windows.Forms.RadioButton()
        Me.RB_RHS = New System.Windows.Forms.RadioButton()
        Me.RB_EHS = New System.Windows.Forms.RadioButton()
        Me.RB_CHS = New System.Windows.Forms.RadioButton()
        Me.GB_EurStand = New System.Windows.Forms.GroupBox()
        Me.RB_EN10219 = New System.Windows.Forms.RadioButton()
        Me.RB_EN10210 = New System.Windows.Forms.RadioButton()
        Me.GB_SteelGrade = New System.Windows.Forms.GroupBox()
        Me.RB_SOther = New System.Windows.Forms.RadioButton()
        Me.RB_S460 = New System.Windows.Forms.RadioButton()
        Me.RB_S420 = New System.Windows.Forms.RadioButton()
        Me.RB_S355 = New System.Windows.Forms.RadioButton()
        Me.RB_S275 = New System.Windows.Forms.RadioButton()
        Me.RB_S235 = New System.Windows.Forms.RadioButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.RTB_Noverif = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.Tab_Res.SuspendLayout()
        Me.GB_global.SuspendLayout()
        Me.GB_local.SuspendLayout()
        CType(Me.PB_DefPla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Loads.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.Tab_G.SuspendLayout()
        CType(Me.PB_Gzz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Gyy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Gzz.SuspendLayout()
        Me.GB_GAxialEffort.SuspendLayout()
        Me.GB_Gyy.SuspendLayout()
        Me.Tab_Q1.SuspendLayout()
        CType(Me.PB_Q1zz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Q1yy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Q1zz.SuspendLayout()
        Me.GB_Q1yy.SuspendLayout()
        Me.GB_Q1AxialEffort.SuspendLayout()
        Me.Tab_Q2.SuspendLayout()
        CType(Me.PB_Q2zz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Q2yy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Q2zz.SuspendLayout()
        Me.GB_Q2yy.SuspendLayout()
        Me.GB_Q2AxialEffort.SuspendLayout()
        Me.Tab_DesPar.SuspendLayout()
        Me.GB_CombFac.SuspendLayout()
        Me.GB_ResFac.SuspendLayout()
        Me.GB_LoadsFac.SuspendLayout()
        Me.Tab_GenPar.SuspendLayout()
        CType(Me.PB_Profile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Length.SuspendLayout()
        Me.GB_Sections.SuspendLayout()
        Me.GB_EurStand.SuspendLayout()
        Me.GB_SteelGrade.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileTSMI, Me.SettingsTSMI, Me.HelpTSMI})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(725, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileTSMI
        '
        Me.FileTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewTSMI, Me.OpenTSMI, Me.SaveTSMI, Me.SaveAsTSMI, Me.ToolStripMenuItem2, Me.CloseTSMI})
        Me.FileTSMI.Name = "FileTSMI"
        Me.FileTSMI.Size = New System.Drawing.Size(37, 20)
        Me.FileTSMI.Text = "&File"
        '
        'NewTSMI
        '
        Me.NewTSMI.Name = "NewTSMI"
        Me.NewTSMI.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewTSMI.Size = New System.Drawing.Size(146, 22)
        Me.NewTSMI.Text = "New"
        '
        'OpenTSMI
        '
        Me.OpenTSMI.Name = "OpenTSMI"
        Me.OpenTSMI.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenTSMI.Size = New System.Drawing.Size(146, 22)
        Me.OpenTSMI.Text = "Open"
        '
        'SaveTSMI
        '
        Me.SaveTSMI.Name = "SaveTSMI"
        Me.SaveTSMI.Size = New System.Drawing.Size(146, 22)
        Me.SaveTSMI.Text = "Save"
        '
        'SaveAsTSMI
        '
        Me.SaveAsTSMI.Name = "SaveAsTSMI"
        Me.SaveAsTSMI.Size = New System.Drawing.Size(146, 22)
        Me.SaveAsTSMI.Text = "Save as..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(143, 6)
        '
        'CloseTSMI
        '
        Me.CloseTSMI.Name = "CloseTSMI"
        Me.CloseTSMI.Size = New System.Drawing.Size(146, 22)
        Me.CloseTSMI.Text = "Close"
        '
        'SettingsTSMI
        '
        Me.SettingsTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LanguageTSMI, Me.CalculationParametersToolStripMenuItem})
        Me.SettingsTSMI.Name = "SettingsTSMI"
        Me.SettingsTSMI.Size = New System.Drawing.Size(61, 20)
        Me.SettingsTSMI.Text = "&Settings"
        '
        'LanguageTSMI
        '
        Me.LanguageTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishTSMI, Me.FrenchTSMI})
        Me.LanguageTSMI.Name = "LanguageTSMI"
        Me.LanguageTSMI.Size = New System.Drawing.Size(196, 22)
        Me.LanguageTSMI.Text = "Language"
        '
        'EnglishTSMI
        '
        Me.EnglishTSMI.CheckOnClick = True
        Me.EnglishTSMI.Name = "EnglishTSMI"
        Me.EnglishTSMI.Size = New System.Drawing.Size(112, 22)
        Me.EnglishTSMI.Text = "English"
        '
        'FrenchTSMI
        '
        Me.FrenchTSMI.CheckOnClick = True
        Me.FrenchTSMI.Name = "FrenchTSMI"
        Me.FrenchTSMI.Size = New System.Drawing.Size(112, 22)
        Me.FrenchTSMI.Text = "French"
        '
        'CalculationParametersToolStripMenuItem
        '
        Me.CalculationParametersToolStripMenuItem.Name = "CalculationParametersToolStripMenuItem"
        Me.CalculationParametersToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CalculationParametersToolStripMenuItem.Text = "Calculation parameters"
        '
        'HelpTSMI
        '
        Me.HelpTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DelivTSMI})
        Me.HelpTSMI.Name = "HelpTSMI"
        Me.HelpTSMI.Size = New System.Drawing.Size(44, 20)
        Me.HelpTSMI.Text = "Help"
        '
        'DelivTSMI
        '
        Me.DelivTSMI.Name = "DelivTSMI"
        Me.DelivTSMI.Size = New System.Drawing.Size(158, 22)
        Me.DelivTSMI.Text = "Deliverable D4.8"
        '
        'Tab_Res
        '
        Me.Tab_Res.Controls.Add(Me.RTB_Noverif)
        Me.Tab_Res.Controls.Add(Me.RTB_DomVal)
        Me.Tab_Res.Controls.Add(Me.PB_Calculs)
        Me.Tab_Res.Controls.Add(Me.RTB_ae)
        Me.Tab_Res.Controls.Add(Me.RTB_ap)
        Me.Tab_Res.Controls.Add(Me.GB_global)
        Me.Tab_Res.Controls.Add(Me.GB_local)
        Me.Tab_Res.Controls.Add(Me.CB_Deformee)
        Me.Tab_Res.Controls.Add(Me.TB_ae)
        Me.Tab_Res.Controls.Add(Me.PB_DefPla)
        Me.Tab_Res.Controls.Add(Me.L_Position)
        Me.Tab_Res.Controls.Add(Me.L_Combination)
        Me.Tab_Res.Controls.Add(Me.CB_Position)
        Me.Tab_Res.Controls.Add(Me.CB_Combination)
        Me.Tab_Res.Controls.Add(Me.B_CalcSheet)
        Me.Tab_Res.Controls.Add(Me.TB_ap)
        Me.Tab_Res.Controls.Add(Me.B_Calcul)
        Me.Tab_Res.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Res.Name = "Tab_Res"
        Me.Tab_Res.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Res.Size = New System.Drawing.Size(693, 405)
        Me.Tab_Res.TabIndex = 3
        Me.Tab_Res.Text = "Results"
        Me.Tab_Res.UseVisualStyleBackColor = True
        '
        'RTB_DomVal
        '
        Me.RTB_DomVal.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_DomVal.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_DomVal.Location = New System.Drawing.Point(591, 6)
        Me.RTB_DomVal.Name = "RTB_DomVal"
        Me.RTB_DomVal.ReadOnly = True
        Me.RTB_DomVal.Size = New System.Drawing.Size(96, 16)
        Me.RTB_DomVal.TabIndex = 62
        Me.RTB_DomVal.Text = "RTB_DomVal"
        '
        'PB_Calculs
        '
        Me.PB_Calculs.Location = New System.Drawing.Point(320, 6)
        Me.PB_Calculs.Maximum = 33
        Me.PB_Calculs.Name = "PB_Calculs"
        Me.PB_Calculs.Size = New System.Drawing.Size(367, 27)
        Me.PB_Calculs.TabIndex = 0
        '
        'RTB_ae
        '
        Me.RTB_ae.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_ae.Location = New System.Drawing.Point(6, 118)
        Me.RTB_ae.Name = "RTB_ae"
        Me.RTB_ae.ReadOnly = True
        Me.RTB_ae.Size = New System.Drawing.Size(177, 22)
        Me.RTB_ae.TabIndex = 61
        Me.RTB_ae.Text = ""
        '
        'RTB_ap
        '
        Me.RTB_ap.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_ap.Location = New System.Drawing.Point(6, 94)
        Me.RTB_ap.Name = "RTB_ap"
        Me.RTB_ap.ReadOnly = True
        Me.RTB_ap.Size = New System.Drawing.Size(177, 22)
        Me.RTB_ap.TabIndex = 35
        Me.RTB_ap.Text = ""
        '
        'GB_global
        '
        Me.GB_global.Controls.Add(Me.TB_acGz)
        Me.GB_global.Controls.Add(Me.TB_acGy)
        Me.GB_global.Controls.Add(Me.RTB_acGy)
        Me.GB_global.Controls.Add(Me.RTB_acGz)
        Me.GB_global.Controls.Add(Me.RTB_glo_rsz)
        Me.GB_global.Controls.Add(Me.TB_glo_rsz)
        Me.GB_global.Controls.Add(Me.RTB_glo_verif)
        Me.GB_global.Controls.Add(Me.RTB_glo_if)
        Me.GB_global.Controls.Add(Me.TB_glo_rsy)
        Me.GB_global.Controls.Add(Me.TB_glo_if)
        Me.GB_global.Controls.Add(Me.RTB_glo_rsy)
        Me.GB_global.Location = New System.Drawing.Point(320, 223)
        Me.GB_global.Name = "GB_global"
        Me.GB_global.Size = New System.Drawing.Size(283, 176)
        Me.GB_global.TabIndex = 60
        Me.GB_global.TabStop = False
        Me.GB_global.Text = "GB_global"
        '
        'TB_acGz
        '
        Me.TB_acGz.Enabled = False
        Me.TB_acGz.Location = New System.Drawing.Point(178, 68)
        Me.TB_acGz.Name = "TB_acGz"
        Me.TB_acGz.Size = New System.Drawing.Size(99, 20)
        Me.TB_acGz.TabIndex = 66
        '
        'TB_acGy
        '
        Me.TB_acGy.Enabled = False
        Me.TB_acGy.Location = New System.Drawing.Point(178, 16)
        Me.TB_acGy.Name = "TB_acGy"
        Me.TB_acGy.Size = New System.Drawing.Size(99, 20)
        Me.TB_acGy.TabIndex = 65
        '
        'RTB_acGy
        '
        Me.RTB_acGy.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_acGy.Location = New System.Drawing.Point(6, 21)
        Me.RTB_acGy.Name = "RTB_acGy"
        Me.RTB_acGy.ReadOnly = True
        Me.RTB_acGy.Size = New System.Drawing.Size(166, 22)
        Me.RTB_acGy.TabIndex = 63
        Me.RTB_acGy.Text = ""
        '
        'RTB_acGz
        '
        Me.RTB_acGz.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_acGz.Location = New System.Drawing.Point(6, 73)
        Me.RTB_acGz.Name = "RTB_acGz"
        Me.RTB_acGz.ReadOnly = True
        Me.RTB_acGz.Size = New System.Drawing.Size(166, 22)
        Me.RTB_acGz.TabIndex = 64
        Me.RTB_acGz.Text = ""
        '
        'RTB_glo_rsz
        '
        Me.RTB_glo_rsz.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_glo_rsz.Location = New System.Drawing.Point(6, 94)
        Me.RTB_glo_rsz.Name = "RTB_glo_rsz"
        Me.RTB_glo_rsz.ReadOnly = True
        Me.RTB_glo_rsz.Size = New System.Drawing.Size(166, 22)
        Me.RTB_glo_rsz.TabIndex = 36
        Me.RTB_glo_rsz.Text = ""
        '
        'TB_glo_rsz
        '
        Me.TB_glo_rsz.Enabled = False
        Me.TB_glo_rsz.Location = New System.Drawing.Point(178, 94)
        Me.TB_glo_rsz.Name = "TB_glo_rsz"
        Me.TB_glo_rsz.Size = New System.Drawing.Size(99, 20)
        Me.TB_glo_rsz.TabIndex = 35
        '
        'RTB_glo_verif
        '
        Me.RTB_glo_verif.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_glo_verif.Location = New System.Drawing.Point(6, 148)
        Me.RTB_glo_verif.Name = "RTB_glo_verif"
        Me.RTB_glo_verif.ReadOnly = True
        Me.RTB_glo_verif.Size = New System.Drawing.Size(271, 22)
        Me.RTB_glo_verif.TabIndex = 34
        Me.RTB_glo_verif.Text = ""
        '
        'RTB_glo_if
        '
        Me.RTB_glo_if.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_glo_if.Location = New System.Drawing.Point(6, 120)
        Me.RTB_glo_if.Name = "RTB_glo_if"
        Me.RTB_glo_if.ReadOnly = True
        Me.RTB_glo_if.Size = New System.Drawing.Size(166, 22)
        Me.RTB_glo_if.TabIndex = 33
        Me.RTB_glo_if.Text = ""
        '
        'TB_glo_rsy
        '
        Me.TB_glo_rsy.Enabled = False
        Me.TB_glo_rsy.Location = New System.Drawing.Point(178, 42)
        Me.TB_glo_rsy.Name = "TB_glo_rsy"
        Me.TB_glo_rsy.Size = New System.Drawing.Size(99, 20)
        Me.TB_glo_rsy.TabIndex = 29
        '
        'TB_glo_if
        '
        Me.TB_glo_if.Enabled = False
        Me.TB_glo_if.Location = New System.Drawing.Point(178, 120)
        Me.TB_glo_if.Name = "TB_glo_if"
        Me.TB_glo_if.Size = New System.Drawing.Size(99, 20)
        Me.TB_glo_if.TabIndex = 32
        '
        'RTB_glo_rsy
        '
        Me.RTB_glo_rsy.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_glo_rsy.Location = New System.Drawing.Point(6, 42)
        Me.RTB_glo_rsy.Name = "RTB_glo_rsy"
        Me.RTB_glo_rsy.ReadOnly = True
        Me.RTB_glo_rsy.Size = New System.Drawing.Size(166, 22)
        Me.RTB_glo_rsy.TabIndex = 31
        Me.RTB_glo_rsy.Text = ""
        '
        'GB_local
        '
        Me.GB_local.BackColor = System.Drawing.Color.Transparent
        Me.GB_local.Controls.Add(Me.RTB_loc_verif)
        Me.GB_local.Controls.Add(Me.RTB_loc_if)
        Me.GB_local.Controls.Add(Me.RTB_acL)
        Me.GB_local.Controls.Add(Me.TB_loc_if)
        Me.GB_local.Controls.Add(Me.RTB_loc_rs)
        Me.GB_local.Controls.Add(Me.TB_loc_rs)
        Me.GB_local.Controls.Add(Me.TB_ac)
        Me.GB_local.Location = New System.Drawing.Point(320, 91)
        Me.GB_local.Name = "GB_local"
        Me.GB_local.Size = New System.Drawing.Size(283, 126)
        Me.GB_local.TabIndex = 59
        Me.GB_local.TabStop = False
        Me.GB_local.Text = "GB_local"
        '
        'RTB_loc_verif
        '
        Me.RTB_loc_verif.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_loc_verif.Location = New System.Drawing.Point(6, 98)
        Me.RTB_loc_verif.Name = "RTB_loc_verif"
        Me.RTB_loc_verif.ReadOnly = True
        Me.RTB_loc_verif.Size = New System.Drawing.Size(271, 22)
        Me.RTB_loc_verif.TabIndex = 34
        Me.RTB_loc_verif.Text = ""
        '
        'RTB_loc_if
        '
        Me.RTB_loc_if.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_loc_if.Location = New System.Drawing.Point(6, 72)
        Me.RTB_loc_if.Name = "RTB_loc_if"
        Me.RTB_loc_if.ReadOnly = True
        Me.RTB_loc_if.Size = New System.Drawing.Size(166, 22)
        Me.RTB_loc_if.TabIndex = 33
        Me.RTB_loc_if.Text = ""
        '
        'RTB_acL
        '
        Me.RTB_acL.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_acL.Location = New System.Drawing.Point(6, 25)
        Me.RTB_acL.Name = "RTB_acL"
        Me.RTB_acL.ReadOnly = True
        Me.RTB_acL.Size = New System.Drawing.Size(166, 22)
        Me.RTB_acL.TabIndex = 62
        Me.RTB_acL.Text = ""
        '
        'TB_loc_if
        '
        Me.TB_loc_if.Enabled = False
        Me.TB_loc_if.Location = New System.Drawing.Point(178, 72)
        Me.TB_loc_if.Name = "TB_loc_if"
        Me.TB_loc_if.Size = New System.Drawing.Size(99, 20)
        Me.TB_loc_if.TabIndex = 32
        '
        'RTB_loc_rs
        '
        Me.RTB_loc_rs.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_loc_rs.Location = New System.Drawing.Point(6, 46)
        Me.RTB_loc_rs.Name = "RTB_loc_rs"
        Me.RTB_loc_rs.ReadOnly = True
        Me.RTB_loc_rs.Size = New System.Drawing.Size(166, 22)
        Me.RTB_loc_rs.TabIndex = 31
        Me.RTB_loc_rs.Text = ""
        '
        'TB_loc_rs
        '
        Me.TB_loc_rs.Enabled = False
        Me.TB_loc_rs.Location = New System.Drawing.Point(178, 46)
        Me.TB_loc_rs.Name = "TB_loc_rs"
        Me.TB_loc_rs.Size = New System.Drawing.Size(99, 20)
        Me.TB_loc_rs.TabIndex = 29
        '
        'TB_ac
        '
        Me.TB_ac.Enabled = False
        Me.TB_ac.Location = New System.Drawing.Point(178, 20)
        Me.TB_ac.Name = "TB_ac"
        Me.TB_ac.Size = New System.Drawing.Size(99, 20)
        Me.TB_ac.TabIndex = 13
        '
        'CB_Deformee
        '
        Me.CB_Deformee.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Deformee.FormattingEnabled = True
        Me.CB_Deformee.Location = New System.Drawing.Point(8, 143)
        Me.CB_Deformee.Name = "CB_Deformee"
        Me.CB_Deformee.Size = New System.Drawing.Size(167, 21)
        Me.CB_Deformee.TabIndex = 54
        '
        'TB_ae
        '
        Me.TB_ae.Enabled = False
        Me.TB_ae.Location = New System.Drawing.Point(189, 115)
        Me.TB_ae.Name = "TB_ae"
        Me.TB_ae.Size = New System.Drawing.Size(93, 20)
        Me.TB_ae.TabIndex = 53
        '
        'PB_DefPla
        '
        Me.PB_DefPla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_DefPla.Location = New System.Drawing.Point(6, 170)
        Me.PB_DefPla.Name = "PB_DefPla"
        Me.PB_DefPla.Size = New System.Drawing.Size(276, 229)
        Me.PB_DefPla.TabIndex = 48
        Me.PB_DefPla.TabStop = False
        '
        'L_Position
        '
        Me.L_Position.AutoSize = True
        Me.L_Position.Location = New System.Drawing.Point(213, 39)
        Me.L_Position.Name = "L_Position"
        Me.L_Position.Size = New System.Drawing.Size(56, 13)
        Me.L_Position.TabIndex = 45
        Me.L_Position.Text = "L_Position"
        '
        'L_Combination
        '
        Me.L_Combination.AutoSize = True
        Me.L_Combination.Location = New System.Drawing.Point(8, 39)
        Me.L_Combination.Name = "L_Combination"
        Me.L_Combination.Size = New System.Drawing.Size(77, 13)
        Me.L_Combination.TabIndex = 44
        Me.L_Combination.Text = "L_Combination"
        '
        'CB_Position
        '
        Me.CB_Position.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Position.FormattingEnabled = True
        Me.CB_Position.Location = New System.Drawing.Point(216, 55)
        Me.CB_Position.Name = "CB_Position"
        Me.CB_Position.Size = New System.Drawing.Size(66, 21)
        Me.CB_Position.TabIndex = 43
        '
        'CB_Combination
        '
        Me.CB_Combination.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_Combination.FormattingEnabled = True
        Me.CB_Combination.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.CB_Combination.Location = New System.Drawing.Point(8, 55)
        Me.CB_Combination.Name = "CB_Combination"
        Me.CB_Combination.Size = New System.Drawing.Size(167, 21)
        Me.CB_Combination.TabIndex = 42
        '
        'B_CalcSheet
        '
        Me.B_CalcSheet.Location = New System.Drawing.Point(161, 6)
        Me.B_CalcSheet.Name = "B_CalcSheet"
        Me.B_CalcSheet.Size = New System.Drawing.Size(152, 27)
        Me.B_CalcSheet.TabIndex = 40
        Me.B_CalcSheet.Text = "Calculation sheet"
        Me.B_CalcSheet.UseVisualStyleBackColor = True
        '
        'TB_ap
        '
        Me.TB_ap.Enabled = False
        Me.TB_ap.Location = New System.Drawing.Point(189, 91)
        Me.TB_ap.Name = "TB_ap"
        Me.TB_ap.Size = New System.Drawing.Size(93, 20)
        Me.TB_ap.TabIndex = 21
        '
        'B_Calcul
        '
        Me.B_Calcul.Location = New System.Drawing.Point(3, 6)
        Me.B_Calcul.Name = "B_Calcul"
        Me.B_Calcul.Size = New System.Drawing.Size(152, 27)
        Me.B_Calcul.TabIndex = 0
        Me.B_Calcul.Text = "Calculate"
        Me.B_Calcul.UseVisualStyleBackColor = True
        '
        'Tab_Loads
        '
        Me.Tab_Loads.Controls.Add(Me.TabControl2)
        Me.Tab_Loads.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Loads.Name = "Tab_Loads"
        Me.Tab_Loads.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Loads.Size = New System.Drawing.Size(693, 405)
        Me.Tab_Loads.TabIndex = 2
        Me.Tab_Loads.Text = "Loads"
        Me.Tab_Loads.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.Tab_G)
        Me.TabControl2.Controls.Add(Me.Tab_Q1)
        Me.TabControl2.Controls.Add(Me.Tab_Q2)
        Me.TabControl2.Location = New System.Drawing.Point(6, 6)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(681, 393)
        Me.TabControl2.TabIndex = 1
        '
        'Tab_G
        '
        Me.Tab_G.Controls.Add(Me.PB_Gzz)
        Me.Tab_G.Controls.Add(Me.PB_Gyy)
        Me.Tab_G.Controls.Add(Me.GB_Gzz)
        Me.Tab_G.Controls.Add(Me.GB_GAxialEffort)
        Me.Tab_G.Controls.Add(Me.GB_Gyy)
        Me.Tab_G.Location = New System.Drawing.Point(4, 22)
        Me.Tab_G.Name = "Tab_G"
        Me.Tab_G.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_G.Size = New System.Drawing.Size(673, 367)
        Me.Tab_G.TabIndex = 0
        Me.Tab_G.Text = "G"
        Me.Tab_G.UseVisualStyleBackColor = True
        '
        'PB_Gzz
        '
        Me.PB_Gzz.Location = New System.Drawing.Point(6, 288)
        Me.PB_Gzz.Name = "PB_Gzz"
        Me.PB_Gzz.Size = New System.Drawing.Size(661, 75)
        Me.PB_Gzz.TabIndex = 20
        Me.PB_Gzz.TabStop = False
        '
        'PB_Gyy
        '
        Me.PB_Gyy.Location = New System.Drawing.Point(6, 133)
        Me.PB_Gyy.Name = "PB_Gyy"
        Me.PB_Gyy.Size = New System.Drawing.Size(661, 75)
        Me.PB_Gyy.TabIndex = 19
        Me.PB_Gyy.TabStop = False
        '
        'GB_Gzz
        '
        Me.GB_Gzz.Controls.Add(Me.L_GzzMrUnit)
        Me.GB_Gzz.Controls.Add(Me.TB_GzzMr)
        Me.GB_Gzz.Controls.Add(Me.L_GzzMr)
        Me.GB_Gzz.Controls.Add(Me.CB_GzzEndMoments)
        Me.GB_Gzz.Controls.Add(Me.CB_GzzPointLoad)
        Me.GB_Gzz.Controls.Add(Me.CB_GzzDisLoad)
        Me.GB_Gzz.Controls.Add(Me.L_GzzMlUnit)
        Me.GB_Gzz.Controls.Add(Me.L_GzzFUnit)
        Me.GB_Gzz.Controls.Add(Me.L_GzzpUnit)
        Me.GB_Gzz.Controls.Add(Me.TB_GzzMl)
        Me.GB_Gzz.Controls.Add(Me.TB_GzzPointLoad)
        Me.GB_Gzz.Controls.Add(Me.TB_GzzDisLoad)
        Me.GB_Gzz.Controls.Add(Me.L_GzzMl)
        Me.GB_Gzz.Controls.Add(Me.L_GzzF)
        Me.GB_Gzz.Controls.Add(Me.L_Gzzp)
        Me.GB_Gzz.Location = New System.Drawing.Point(6, 214)
        Me.GB_Gzz.Name = "GB_Gzz"
        Me.GB_Gzz.Size = New System.Drawing.Size(661, 68)
        Me.GB_Gzz.TabIndex = 18
        Me.GB_Gzz.TabStop = False
        Me.GB_Gzz.Text = "z-z axis"
        '
        'L_GzzMrUnit
        '
        Me.L_GzzMrUnit.AutoSize = True
        Me.L_GzzMrUnit.Location = New System.Drawing.Point(615, 43)
        Me.L_GzzMrUnit.Name = "L_GzzMrUnit"
        Me.L_GzzMrUnit.Size = New System.Drawing.Size(32, 13)
        Me.L_GzzMrUnit.TabIndex = 17
        Me.L_GzzMrUnit.Text = "kN.m"
        '
        'TB_GzzMr
        '
        Me.TB_GzzMr.Enabled = False
        Me.TB_GzzMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_GzzMr.Name = "TB_GzzMr"
        Me.TB_GzzMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_GzzMr.TabIndex = 16
        Me.TB_GzzMr.Text = "0"
        Me.TB_GzzMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_GzzMr
        '
        Me.L_GzzMr.AutoSize = True
        Me.L_GzzMr.Location = New System.Drawing.Point(529, 43)
        Me.L_GzzMr.Name = "L_GzzMr"
        Me.L_GzzMr.Size = New System.Drawing.Size(28, 13)
        Me.L_GzzMr.TabIndex = 15
        Me.L_GzzMr.Text = "Mr ="
        '
        'CB_GzzEndMoments
        '
        Me.CB_GzzEndMoments.AutoSize = True
        Me.CB_GzzEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_GzzEndMoments.Name = "CB_GzzEndMoments"
        Me.CB_GzzEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_GzzEndMoments.TabIndex = 14
        Me.CB_GzzEndMoments.Text = "End moments"
        Me.CB_GzzEndMoments.UseVisualStyleBackColor = True
        '
        'CB_GzzPointLoad
        '
        Me.CB_GzzPointLoad.AutoSize = True
        Me.CB_GzzPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_GzzPointLoad.Name = "CB_GzzPointLoad"
        Me.CB_GzzPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_GzzPointLoad.TabIndex = 13
        Me.CB_GzzPointLoad.Text = "Point load at midspan"
        Me.CB_GzzPointLoad.UseVisualStyleBackColor = True
        '
        'CB_GzzDisLoad
        '
        Me.CB_GzzDisLoad.AutoSize = True
        Me.CB_GzzDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_GzzDisLoad.Name = "CB_GzzDisLoad"
        Me.CB_GzzDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_GzzDisLoad.TabIndex = 12
        Me.CB_GzzDisLoad.Text = "Distributed load"
        Me.CB_GzzDisLoad.UseVisualStyleBackColor = True
        '
        'L_GzzMlUnit
        '
        Me.L_GzzMlUnit.AutoSize = True
        Me.L_GzzMlUnit.Location = New System.Drawing.Point(483, 43)
        Me.L_GzzMlUnit.Name = "L_GzzMlUnit"
        Me.L_GzzMlUnit.Size = New System.Drawing.Size(32, 13)
        Me.L_GzzMlUnit.TabIndex = 11
        Me.L_GzzMlUnit.Text = "kN.m"
        '
        'L_GzzFUnit
        '
        Me.L_GzzFUnit.AutoSize = True
        Me.L_GzzFUnit.Location = New System.Drawing.Point(275, 43)
        Me.L_GzzFUnit.Name = "L_GzzFUnit"
        Me.L_GzzFUnit.Size = New System.Drawing.Size(21, 13)
        Me.L_GzzFUnit.TabIndex = 10
        Me.L_GzzFUnit.Text = "kN"
        '
        'L_GzzpUnit
        '
        Me.L_GzzpUnit.AutoSize = True
        Me.L_GzzpUnit.Location = New System.Drawing.Point(86, 43)
        Me.L_GzzpUnit.Name = "L_GzzpUnit"
        Me.L_GzzpUnit.Size = New System.Drawing.Size(34, 13)
        Me.L_GzzpUnit.TabIndex = 9
        Me.L_GzzpUnit.Text = "kN/m"
        '
        'TB_GzzMl
        '
        Me.TB_GzzMl.Enabled = False
        Me.TB_GzzMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_GzzMl.Name = "TB_GzzMl"
        Me.TB_GzzMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_GzzMl.TabIndex = 8
        Me.TB_GzzMl.Text = "0"
        Me.TB_GzzMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GzzPointLoad
        '
        Me.TB_GzzPointLoad.Enabled = False
        Me.TB_GzzPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_GzzPointLoad.Name = "TB_GzzPointLoad"
        Me.TB_GzzPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_GzzPointLoad.TabIndex = 7
        Me.TB_GzzPointLoad.Text = "0"
        Me.TB_GzzPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GzzDisLoad
        '
        Me.TB_GzzDisLoad.Enabled = False
        Me.TB_GzzDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_GzzDisLoad.Name = "TB_GzzDisLoad"
        Me.TB_GzzDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_GzzDisLoad.TabIndex = 6
        Me.TB_GzzDisLoad.Text = "0"
        Me.TB_GzzDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_GzzMl
        '
        Me.L_GzzMl.AutoSize = True
        Me.L_GzzMl.Location = New System.Drawing.Point(397, 43)
        Me.L_GzzMl.Name = "L_GzzMl"
        Me.L_GzzMl.Size = New System.Drawing.Size(27, 13)
        Me.L_GzzMl.TabIndex = 5
        Me.L_GzzMl.Text = "Ml ="
        '
        'L_GzzF
        '
        Me.L_GzzF.AutoSize = True
        Me.L_GzzF.Location = New System.Drawing.Point(195, 43)
        Me.L_GzzF.Name = "L_GzzF"
        Me.L_GzzF.Size = New System.Drawing.Size(22, 13)
        Me.L_GzzF.TabIndex = 4
        Me.L_GzzF.Text = "F ="
        '
        'L_Gzzp
        '
        Me.L_Gzzp.AutoSize = True
        Me.L_Gzzp.Location = New System.Drawing.Point(6, 43)
        Me.L_Gzzp.Name = "L_Gzzp"
        Me.L_Gzzp.Size = New System.Drawing.Size(22, 13)
        Me.L_Gzzp.TabIndex = 3
        Me.L_Gzzp.Text = "p ="
        '
        'GB_GAxialEffort
        '
        Me.GB_GAxialEffort.Controls.Add(Me.L_GIndicN)
        Me.GB_GAxialEffort.Controls.Add(Me.Label1)
        Me.GB_GAxialEffort.Controls.Add(Me.TB_GAxialEffort)
        Me.GB_GAxialEffort.Controls.Add(Me.L_N)
        Me.GB_GAxialEffort.Location = New System.Drawing.Point(6, 6)
        Me.GB_GAxialEffort.Name = "GB_GAxialEffort"
        Me.GB_GAxialEffort.Size = New System.Drawing.Size(661, 47)
        Me.GB_GAxialEffort.TabIndex = 1
        Me.GB_GAxialEffort.TabStop = False
        Me.GB_GAxialEffort.Text = "Axial effort"
        '
        'L_GIndicN
        '
        Me.L_GIndicN.AutoSize = True
        Me.L_GIndicN.ForeColor = System.Drawing.SystemColors.Highlight
        Me.L_GIndicN.Location = New System.Drawing.Point(125, 21)
        Me.L_GIndicN.Name = "L_GIndicN"
        Me.L_GIndicN.Size = New System.Drawing.Size(58, 13)
        Me.L_GIndicN.TabIndex = 16
        Me.L_GIndicN.Text = "L_GIndicN"
        Me.L_GIndicN.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(86, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "kN"
        '
        'TB_GAxialEffort
        '
        Me.TB_GAxialEffort.Location = New System.Drawing.Point(37, 18)
        Me.TB_GAxialEffort.Name = "TB_GAxialEffort"
        Me.TB_GAxialEffort.Size = New System.Drawing.Size(43, 20)
        Me.TB_GAxialEffort.TabIndex = 1
        Me.TB_GAxialEffort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_N
        '
        Me.L_N.AutoSize = True
        Me.L_N.Location = New System.Drawing.Point(6, 21)
        Me.L_N.Name = "L_N"
        Me.L_N.Size = New System.Drawing.Size(24, 13)
        Me.L_N.TabIndex = 0
        Me.L_N.Text = "N ="
        '
        'GB_Gyy
        '
        Me.GB_Gyy.Controls.Add(Me.L_GyyMrUnit)
        Me.GB_Gyy.Controls.Add(Me.TB_GyyMr)
        Me.GB_Gyy.Controls.Add(Me.L_GyyMr)
        Me.GB_Gyy.Controls.Add(Me.CB_GyyEndMoments)
        Me.GB_Gyy.Controls.Add(Me.CB_GyyPointLoad)
        Me.GB_Gyy.Controls.Add(Me.CB_GyyDisLoad)
        Me.GB_Gyy.Controls.Add(Me.L_GyyMlUnit)
        Me.GB_Gyy.Controls.Add(Me.L_GyyFUnit)
        Me.GB_Gyy.Controls.Add(Me.L_GyypUnit)
        Me.GB_Gyy.Controls.Add(Me.TB_GyyMl)
        Me.GB_Gyy.Controls.Add(Me.TB_GyyPointLoad)
        Me.GB_Gyy.Controls.Add(Me.TB_GyyDisLoad)
        Me.GB_Gyy.Controls.Add(Me.L_GyyMl)
        Me.GB_Gyy.Controls.Add(Me.L_GyyF)
        Me.GB_Gyy.Controls.Add(Me.L_Gyyp)
        Me.GB_Gyy.Location = New System.Drawing.Point(6, 59)
        Me.GB_Gyy.Name = "GB_Gyy"
        Me.GB_Gyy.Size = New System.Drawing.Size(661, 68)
        Me.GB_Gyy.TabIndex = 0
        Me.GB_Gyy.TabStop = False
        Me.GB_Gyy.Text = "y-y axis"
        '
        'L_GyyMrUnit
        '
        Me.L_GyyMrUnit.AutoSize = True
        Me.L_GyyMrUnit.Location = New System.Drawing.Point(615, 43)
        Me.L_GyyMrUnit.Name = "L_GyyMrUnit"
        Me.L_GyyMrUnit.Size = New System.Drawing.Size(32, 13)
        Me.L_GyyMrUnit.TabIndex = 17
        Me.L_GyyMrUnit.Text = "kN.m"
        '
        'TB_GyyMr
        '
        Me.TB_GyyMr.Enabled = False
        Me.TB_GyyMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_GyyMr.Name = "TB_GyyMr"
        Me.TB_GyyMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_GyyMr.TabIndex = 16
        Me.TB_GyyMr.Text = "0"
        Me.TB_GyyMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_GyyMr
        '
        Me.L_GyyMr.AutoSize = True
        Me.L_GyyMr.Location = New System.Drawing.Point(529, 43)
        Me.L_GyyMr.Name = "L_GyyMr"
        Me.L_GyyMr.Size = New System.Drawing.Size(28, 13)
        Me.L_GyyMr.TabIndex = 15
        Me.L_GyyMr.Text = "Mr ="
        '
        'CB_GyyEndMoments
        '
        Me.CB_GyyEndMoments.AutoSize = True
        Me.CB_GyyEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_GyyEndMoments.Name = "CB_GyyEndMoments"
        Me.CB_GyyEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_GyyEndMoments.TabIndex = 14
        Me.CB_GyyEndMoments.Text = "End moments"
        Me.CB_GyyEndMoments.UseVisualStyleBackColor = True
        '
        'CB_GyyPointLoad
        '
        Me.CB_GyyPointLoad.AutoSize = True
        Me.CB_GyyPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_GyyPointLoad.Name = "CB_GyyPointLoad"
        Me.CB_GyyPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_GyyPointLoad.TabIndex = 13
        Me.CB_GyyPointLoad.Text = "Point load at midspan"
        Me.CB_GyyPointLoad.UseVisualStyleBackColor = True
        '
        'CB_GyyDisLoad
        '
        Me.CB_GyyDisLoad.AutoSize = True
        Me.CB_GyyDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_GyyDisLoad.Name = "CB_GyyDisLoad"
        Me.CB_GyyDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_GyyDisLoad.TabIndex = 12
        Me.CB_GyyDisLoad.Text = "Distributed load"
        Me.CB_GyyDisLoad.UseVisualStyleBackColor = True
        '
        'L_GyyMlUnit
        '
        Me.L_GyyMlUnit.AutoSize = True
        Me.L_GyyMlUnit.Location = New System.Drawing.Point(483, 43)
        Me.L_GyyMlUnit.Name = "L_GyyMlUnit"
        Me.L_GyyMlUnit.Size = New System.Drawing.Size(32, 13)
        Me.L_GyyMlUnit.TabIndex = 11
        Me.L_GyyMlUnit.Text = "kN.m"
        '
        'L_GyyFUnit
        '
        Me.L_GyyFUnit.AutoSize = True
        Me.L_GyyFUnit.Location = New System.Drawing.Point(275, 43)
        Me.L_GyyFUnit.Name = "L_GyyFUnit"
        Me.L_GyyFUnit.Size = New System.Drawing.Size(21, 13)
        Me.L_GyyFUnit.TabIndex = 10
        Me.L_GyyFUnit.Text = "kN"
        '
        'L_GyypUnit
        '
        Me.L_GyypUnit.AutoSize = True
        Me.L_GyypUnit.Location = New System.Drawing.Point(86, 43)
        Me.L_GyypUnit.Name = "L_GyypUnit"
        Me.L_GyypUnit.Size = New System.Drawing.Size(34, 13)
        Me.L_GyypUnit.TabIndex = 9
        Me.L_GyypUnit.Text = "kN/m"
        '
        'TB_GyyMl
        '
        Me.TB_GyyMl.Enabled = False
        Me.TB_GyyMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_GyyMl.Name = "TB_GyyMl"
        Me.TB_GyyMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_GyyMl.TabIndex = 8
        Me.TB_GyyMl.Text = "0"
        Me.TB_GyyMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GyyPointLoad
        '
        Me.TB_GyyPointLoad.Enabled = False
        Me.TB_GyyPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_GyyPointLoad.Name = "TB_GyyPointLoad"
        Me.TB_GyyPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_GyyPointLoad.TabIndex = 7
        Me.TB_GyyPointLoad.Text = "0"
        Me.TB_GyyPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GyyDisLoad
        '
        Me.TB_GyyDisLoad.Enabled = False
        Me.TB_GyyDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_GyyDisLoad.Name = "TB_GyyDisLoad"
        Me.TB_GyyDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_GyyDisLoad.TabIndex = 6
        Me.TB_GyyDisLoad.Text = "0"
        Me.TB_GyyDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_GyyMl
        '
        Me.L_GyyMl.AutoSize = True
        Me.L_GyyMl.Location = New System.Drawing.Point(397, 43)
        Me.L_GyyMl.Name = "L_GyyMl"
        Me.L_GyyMl.Size = New System.Drawing.Size(27, 13)
        Me.L_GyyMl.TabIndex = 5
        Me.L_GyyMl.Text = "Ml ="
        '
        'L_GyyF
        '
        Me.L_GyyF.AutoSize = True
        Me.L_GyyF.Location = New System.Drawing.Point(195, 43)
        Me.L_GyyF.Name = "L_GyyF"
        Me.L_GyyF.Size = New System.Drawing.Size(22, 13)
        Me.L_GyyF.TabIndex = 4
        Me.L_GyyF.Text = "F ="
        '
        'L_Gyyp
        '
        Me.L_Gyyp.AutoSize = True
        Me.L_Gyyp.Location = New System.Drawing.Point(6, 43)
        Me.L_Gyyp.Name = "L_Gyyp"
        Me.L_Gyyp.Size = New System.Drawing.Size(22, 13)
        Me.L_Gyyp.TabIndex = 3
        Me.L_Gyyp.Text = "p ="
        '
        'Tab_Q1
        '
        Me.Tab_Q1.Controls.Add(Me.PB_Q1zz)
        Me.Tab_Q1.Controls.Add(Me.PB_Q1yy)
        Me.Tab_Q1.Controls.Add(Me.GB_Q1zz)
        Me.Tab_Q1.Controls.Add(Me.GB_Q1yy)
        Me.Tab_Q1.Controls.Add(Me.GB_Q1AxialEffort)
        Me.Tab_Q1.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Q1.Name = "Tab_Q1"
        Me.Tab_Q1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Q1.Size = New System.Drawing.Size(673, 367)
        Me.Tab_Q1.TabIndex = 1
        Me.Tab_Q1.Text = "Q1"
        Me.Tab_Q1.UseVisualStyleBackColor = True
        '
        'PB_Q1zz
        '
        Me.PB_Q1zz.Location = New System.Drawing.Point(6, 288)
        Me.PB_Q1zz.Name = "PB_Q1zz"
        Me.PB_Q1zz.Size = New System.Drawing.Size(661, 75)
        Me.PB_Q1zz.TabIndex = 24
        Me.PB_Q1zz.TabStop = False
        '
        'PB_Q1yy
        '
        Me.PB_Q1yy.Location = New System.Drawing.Point(6, 133)
        Me.PB_Q1yy.Name = "PB_Q1yy"
        Me.PB_Q1yy.Size = New System.Drawing.Size(661, 75)
        Me.PB_Q1yy.TabIndex = 23
        Me.PB_Q1yy.TabStop = False
        '
        'GB_Q1zz
        '
        Me.GB_Q1zz.Controls.Add(Me.Label5)
        Me.GB_Q1zz.Controls.Add(Me.TB_Q1zzMr)
        Me.GB_Q1zz.Controls.Add(Me.Label6)
        Me.GB_Q1zz.Controls.Add(Me.CB_Q1zzEndMoments)
        Me.GB_Q1zz.Controls.Add(Me.CB_Q1zzPointLoad)
        Me.GB_Q1zz.Controls.Add(Me.CB_Q1zzDisLoad)
        Me.GB_Q1zz.Controls.Add(Me.Label7)
        Me.GB_Q1zz.Controls.Add(Me.Label8)
        Me.GB_Q1zz.Controls.Add(Me.Label9)
        Me.GB_Q1zz.Controls.Add(Me.TB_Q1zzMl)
        Me.GB_Q1zz.Controls.Add(Me.TB_Q1zzPointLoad)
        Me.GB_Q1zz.Controls.Add(Me.TB_Q1zzDisLoad)
        Me.GB_Q1zz.Controls.Add(Me.Label10)
        Me.GB_Q1zz.Controls.Add(Me.Label11)
        Me.GB_Q1zz.Controls.Add(Me.Label12)
        Me.GB_Q1zz.Location = New System.Drawing.Point(6, 214)
        Me.GB_Q1zz.Name = "GB_Q1zz"
        Me.GB_Q1zz.Size = New System.Drawing.Size(661, 68)
        Me.GB_Q1zz.TabIndex = 22
        Me.GB_Q1zz.TabStop = False
        Me.GB_Q1zz.Text = "z-z axis"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(615, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "kN.m"
        '
        'TB_Q1zzMr
        '
        Me.TB_Q1zzMr.Enabled = False
        Me.TB_Q1zzMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_Q1zzMr.Name = "TB_Q1zzMr"
        Me.TB_Q1zzMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1zzMr.TabIndex = 16
        Me.TB_Q1zzMr.Text = "0"
        Me.TB_Q1zzMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(529, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Mr ="
        '
        'CB_Q1zzEndMoments
        '
        Me.CB_Q1zzEndMoments.AutoSize = True
        Me.CB_Q1zzEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_Q1zzEndMoments.Name = "CB_Q1zzEndMoments"
        Me.CB_Q1zzEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_Q1zzEndMoments.TabIndex = 14
        Me.CB_Q1zzEndMoments.Text = "End moments"
        Me.CB_Q1zzEndMoments.UseVisualStyleBackColor = True
        '
        'CB_Q1zzPointLoad
        '
        Me.CB_Q1zzPointLoad.AutoSize = True
        Me.CB_Q1zzPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_Q1zzPointLoad.Name = "CB_Q1zzPointLoad"
        Me.CB_Q1zzPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_Q1zzPointLoad.TabIndex = 13
        Me.CB_Q1zzPointLoad.Text = "Point load at midspan"
        Me.CB_Q1zzPointLoad.UseVisualStyleBackColor = True
        '
        'CB_Q1zzDisLoad
        '
        Me.CB_Q1zzDisLoad.AutoSize = True
        Me.CB_Q1zzDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_Q1zzDisLoad.Name = "CB_Q1zzDisLoad"
        Me.CB_Q1zzDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_Q1zzDisLoad.TabIndex = 12
        Me.CB_Q1zzDisLoad.Text = "Distributed load"
        Me.CB_Q1zzDisLoad.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(483, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "kN.m"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(275, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(21, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(86, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "kN/m"
        '
        'TB_Q1zzMl
        '
        Me.TB_Q1zzMl.Enabled = False
        Me.TB_Q1zzMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_Q1zzMl.Name = "TB_Q1zzMl"
        Me.TB_Q1zzMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1zzMl.TabIndex = 8
        Me.TB_Q1zzMl.Text = "0"
        Me.TB_Q1zzMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q1zzPointLoad
        '
        Me.TB_Q1zzPointLoad.Enabled = False
        Me.TB_Q1zzPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_Q1zzPointLoad.Name = "TB_Q1zzPointLoad"
        Me.TB_Q1zzPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1zzPointLoad.TabIndex = 7
        Me.TB_Q1zzPointLoad.Text = "0"
        Me.TB_Q1zzPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q1zzDisLoad
        '
        Me.TB_Q1zzDisLoad.Enabled = False
        Me.TB_Q1zzDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_Q1zzDisLoad.Name = "TB_Q1zzDisLoad"
        Me.TB_Q1zzDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1zzDisLoad.TabIndex = 6
        Me.TB_Q1zzDisLoad.Text = "0"
        Me.TB_Q1zzDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(397, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Ml ="
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(195, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "F ="
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 13)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "p ="
        '
        'GB_Q1yy
        '
        Me.GB_Q1yy.Controls.Add(Me.Label13)
        Me.GB_Q1yy.Controls.Add(Me.TB_Q1yyMr)
        Me.GB_Q1yy.Controls.Add(Me.Label14)
        Me.GB_Q1yy.Controls.Add(Me.CB_Q1yyEndMoments)
        Me.GB_Q1yy.Controls.Add(Me.CB_Q1yyPointLoad)
        Me.GB_Q1yy.Controls.Add(Me.CB_Q1yyDisLoad)
        Me.GB_Q1yy.Controls.Add(Me.Label15)
        Me.GB_Q1yy.Controls.Add(Me.Label16)
        Me.GB_Q1yy.Controls.Add(Me.Label17)
        Me.GB_Q1yy.Controls.Add(Me.TB_Q1yyMl)
        Me.GB_Q1yy.Controls.Add(Me.TB_Q1yyPointLoad)
        Me.GB_Q1yy.Controls.Add(Me.TB_Q1yyDisLoad)
        Me.GB_Q1yy.Controls.Add(Me.Label18)
        Me.GB_Q1yy.Controls.Add(Me.Label19)
        Me.GB_Q1yy.Controls.Add(Me.Label20)
        Me.GB_Q1yy.Location = New System.Drawing.Point(6, 59)
        Me.GB_Q1yy.Name = "GB_Q1yy"
        Me.GB_Q1yy.Size = New System.Drawing.Size(661, 68)
        Me.GB_Q1yy.TabIndex = 21
        Me.GB_Q1yy.TabStop = False
        Me.GB_Q1yy.Text = "y-y axis"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(615, 43)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "kN.m"
        '
        'TB_Q1yyMr
        '
        Me.TB_Q1yyMr.Enabled = False
        Me.TB_Q1yyMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_Q1yyMr.Name = "TB_Q1yyMr"
        Me.TB_Q1yyMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1yyMr.TabIndex = 16
        Me.TB_Q1yyMr.Text = "0"
        Me.TB_Q1yyMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(529, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Mr ="
        '
        'CB_Q1yyEndMoments
        '
        Me.CB_Q1yyEndMoments.AutoSize = True
        Me.CB_Q1yyEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_Q1yyEndMoments.Name = "CB_Q1yyEndMoments"
        Me.CB_Q1yyEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_Q1yyEndMoments.TabIndex = 14
        Me.CB_Q1yyEndMoments.Text = "End moments"
        Me.CB_Q1yyEndMoments.UseVisualStyleBackColor = True
        '
        'CB_Q1yyPointLoad
        '
        Me.CB_Q1yyPointLoad.AutoSize = True
        Me.CB_Q1yyPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_Q1yyPointLoad.Name = "CB_Q1yyPointLoad"
        Me.CB_Q1yyPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_Q1yyPointLoad.TabIndex = 13
        Me.CB_Q1yyPointLoad.Text = "Point load at midspan"
        Me.CB_Q1yyPointLoad.UseVisualStyleBackColor = True
        '
        'CB_Q1yyDisLoad
        '
        Me.CB_Q1yyDisLoad.AutoSize = True
        Me.CB_Q1yyDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_Q1yyDisLoad.Name = "CB_Q1yyDisLoad"
        Me.CB_Q1yyDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_Q1yyDisLoad.TabIndex = 12
        Me.CB_Q1yyDisLoad.Text = "Distributed load"
        Me.CB_Q1yyDisLoad.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(483, 43)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "kN.m"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(275, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(21, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "kN"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(86, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(34, 13)
        Me.Label17.TabIndex = 9
        Me.Label17.Text = "kN/m"
        '
        'TB_Q1yyMl
        '
        Me.TB_Q1yyMl.Enabled = False
        Me.TB_Q1yyMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_Q1yyMl.Name = "TB_Q1yyMl"
        Me.TB_Q1yyMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1yyMl.TabIndex = 8
        Me.TB_Q1yyMl.Text = "0"
        Me.TB_Q1yyMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q1yyPointLoad
        '
        Me.TB_Q1yyPointLoad.Enabled = False
        Me.TB_Q1yyPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_Q1yyPointLoad.Name = "TB_Q1yyPointLoad"
        Me.TB_Q1yyPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1yyPointLoad.TabIndex = 7
        Me.TB_Q1yyPointLoad.Text = "0"
        Me.TB_Q1yyPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q1yyDisLoad
        '
        Me.TB_Q1yyDisLoad.Enabled = False
        Me.TB_Q1yyDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_Q1yyDisLoad.Name = "TB_Q1yyDisLoad"
        Me.TB_Q1yyDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1yyDisLoad.TabIndex = 6
        Me.TB_Q1yyDisLoad.Text = "0"
        Me.TB_Q1yyDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(397, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Ml ="
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(195, 43)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "F ="
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 13)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "p ="
        '
        'GB_Q1AxialEffort
        '
        Me.GB_Q1AxialEffort.Controls.Add(Me.L_Q1IndicN)
        Me.GB_Q1AxialEffort.Controls.Add(Me.Label3)
        Me.GB_Q1AxialEffort.Controls.Add(Me.TB_Q1AxialEffort)
        Me.GB_Q1AxialEffort.Controls.Add(Me.Label4)
        Me.GB_Q1AxialEffort.Location = New System.Drawing.Point(6, 6)
        Me.GB_Q1AxialEffort.Name = "GB_Q1AxialEffort"
        Me.GB_Q1AxialEffort.Size = New System.Drawing.Size(661, 47)
        Me.GB_Q1AxialEffort.TabIndex = 2
        Me.GB_Q1AxialEffort.TabStop = False
        Me.GB_Q1AxialEffort.Text = "Axial effort"
        '
        'L_Q1IndicN
        '
        Me.L_Q1IndicN.AutoSize = True
        Me.L_Q1IndicN.ForeColor = System.Drawing.SystemColors.Highlight
        Me.L_Q1IndicN.Location = New System.Drawing.Point(125, 21)
        Me.L_Q1IndicN.Name = "L_Q1IndicN"
        Me.L_Q1IndicN.Size = New System.Drawing.Size(64, 13)
        Me.L_Q1IndicN.TabIndex = 16
        Me.L_Q1IndicN.Text = "L_Q1IndicN"
        Me.L_Q1IndicN.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "kN"
        '
        'TB_Q1AxialEffort
        '
        Me.TB_Q1AxialEffort.Location = New System.Drawing.Point(37, 18)
        Me.TB_Q1AxialEffort.Name = "TB_Q1AxialEffort"
        Me.TB_Q1AxialEffort.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q1AxialEffort.TabIndex = 1
        Me.TB_Q1AxialEffort.Text = "0"
        Me.TB_Q1AxialEffort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "N ="
        '
        'Tab_Q2
        '
        Me.Tab_Q2.Controls.Add(Me.PB_Q2zz)
        Me.Tab_Q2.Controls.Add(Me.PB_Q2yy)
        Me.Tab_Q2.Controls.Add(Me.GB_Q2zz)
        Me.Tab_Q2.Controls.Add(Me.GB_Q2yy)
        Me.Tab_Q2.Controls.Add(Me.GB_Q2AxialEffort)
        Me.Tab_Q2.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Q2.Name = "Tab_Q2"
        Me.Tab_Q2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Q2.Size = New System.Drawing.Size(673, 367)
        Me.Tab_Q2.TabIndex = 2
        Me.Tab_Q2.Text = "Q2"
        Me.Tab_Q2.UseVisualStyleBackColor = True
        '
        'PB_Q2zz
        '
        Me.PB_Q2zz.Location = New System.Drawing.Point(6, 288)
        Me.PB_Q2zz.Name = "PB_Q2zz"
        Me.PB_Q2zz.Size = New System.Drawing.Size(661, 75)
        Me.PB_Q2zz.TabIndex = 29
        Me.PB_Q2zz.TabStop = False
        '
        'PB_Q2yy
        '
        Me.PB_Q2yy.Location = New System.Drawing.Point(6, 133)
        Me.PB_Q2yy.Name = "PB_Q2yy"
        Me.PB_Q2yy.Size = New System.Drawing.Size(661, 75)
        Me.PB_Q2yy.TabIndex = 28
        Me.PB_Q2yy.TabStop = False
        '
        'GB_Q2zz
        '
        Me.GB_Q2zz.Controls.Add(Me.Label2)
        Me.GB_Q2zz.Controls.Add(Me.TB_Q2zzMr)
        Me.GB_Q2zz.Controls.Add(Me.Label21)
        Me.GB_Q2zz.Controls.Add(Me.CB_Q2zzEndMoments)
        Me.GB_Q2zz.Controls.Add(Me.CB_Q2zzPointLoad)
        Me.GB_Q2zz.Controls.Add(Me.CB_Q2zzDisLoad)
        Me.GB_Q2zz.Controls.Add(Me.Label22)
        Me.GB_Q2zz.Controls.Add(Me.Label23)
        Me.GB_Q2zz.Controls.Add(Me.Label24)
        Me.GB_Q2zz.Controls.Add(Me.TB_Q2zzMl)
        Me.GB_Q2zz.Controls.Add(Me.TB_Q2zzPointLoad)
        Me.GB_Q2zz.Controls.Add(Me.TB_Q2zzDisLoad)
        Me.GB_Q2zz.Controls.Add(Me.Label25)
        Me.GB_Q2zz.Controls.Add(Me.Label26)
        Me.GB_Q2zz.Controls.Add(Me.Label27)
        Me.GB_Q2zz.Location = New System.Drawing.Point(6, 214)
        Me.GB_Q2zz.Name = "GB_Q2zz"
        Me.GB_Q2zz.Size = New System.Drawing.Size(661, 68)
        Me.GB_Q2zz.TabIndex = 27
        Me.GB_Q2zz.TabStop = False
        Me.GB_Q2zz.Text = "z-z axis"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(615, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "kN.m"
        '
        'TB_Q2zzMr
        '
        Me.TB_Q2zzMr.Enabled = False
        Me.TB_Q2zzMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_Q2zzMr.Name = "TB_Q2zzMr"
        Me.TB_Q2zzMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2zzMr.TabIndex = 16
        Me.TB_Q2zzMr.Text = "0"
        Me.TB_Q2zzMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(529, 43)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(28, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Mr ="
        '
        'CB_Q2zzEndMoments
        '
        Me.CB_Q2zzEndMoments.AutoSize = True
        Me.CB_Q2zzEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_Q2zzEndMoments.Name = "CB_Q2zzEndMoments"
        Me.CB_Q2zzEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_Q2zzEndMoments.TabIndex = 14
        Me.CB_Q2zzEndMoments.Text = "End moments"
        Me.CB_Q2zzEndMoments.UseVisualStyleBackColor = True
        '
        'CB_Q2zzPointLoad
        '
        Me.CB_Q2zzPointLoad.AutoSize = True
        Me.CB_Q2zzPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_Q2zzPointLoad.Name = "CB_Q2zzPointLoad"
        Me.CB_Q2zzPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_Q2zzPointLoad.TabIndex = 13
        Me.CB_Q2zzPointLoad.Text = "Point load at midspan"
        Me.CB_Q2zzPointLoad.UseVisualStyleBackColor = True
        '
        'CB_Q2zzDisLoad
        '
        Me.CB_Q2zzDisLoad.AutoSize = True
        Me.CB_Q2zzDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_Q2zzDisLoad.Name = "CB_Q2zzDisLoad"
        Me.CB_Q2zzDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_Q2zzDisLoad.TabIndex = 12
        Me.CB_Q2zzDisLoad.Text = "Distributed load"
        Me.CB_Q2zzDisLoad.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(483, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(32, 13)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "kN.m"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(275, 43)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(21, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "kN"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(86, 43)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 13)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "kN/m"
        '
        'TB_Q2zzMl
        '
        Me.TB_Q2zzMl.Enabled = False
        Me.TB_Q2zzMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_Q2zzMl.Name = "TB_Q2zzMl"
        Me.TB_Q2zzMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2zzMl.TabIndex = 8
        Me.TB_Q2zzMl.Text = "0"
        Me.TB_Q2zzMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q2zzPointLoad
        '
        Me.TB_Q2zzPointLoad.Enabled = False
        Me.TB_Q2zzPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_Q2zzPointLoad.Name = "TB_Q2zzPointLoad"
        Me.TB_Q2zzPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2zzPointLoad.TabIndex = 7
        Me.TB_Q2zzPointLoad.Text = "0"
        Me.TB_Q2zzPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q2zzDisLoad
        '
        Me.TB_Q2zzDisLoad.Enabled = False
        Me.TB_Q2zzDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_Q2zzDisLoad.Name = "TB_Q2zzDisLoad"
        Me.TB_Q2zzDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2zzDisLoad.TabIndex = 6
        Me.TB_Q2zzDisLoad.Text = "0"
        Me.TB_Q2zzDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(397, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Ml ="
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(195, 43)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "F ="
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 43)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "p ="
        '
        'GB_Q2yy
        '
        Me.GB_Q2yy.Controls.Add(Me.Label28)
        Me.GB_Q2yy.Controls.Add(Me.TB_Q2yyMr)
        Me.GB_Q2yy.Controls.Add(Me.Label29)
        Me.GB_Q2yy.Controls.Add(Me.CB_Q2yyEndMoments)
        Me.GB_Q2yy.Controls.Add(Me.CB_Q2yyPointLoad)
        Me.GB_Q2yy.Controls.Add(Me.CB_Q2yyDisLoad)
        Me.GB_Q2yy.Controls.Add(Me.Label30)
        Me.GB_Q2yy.Controls.Add(Me.Label31)
        Me.GB_Q2yy.Controls.Add(Me.Label32)
        Me.GB_Q2yy.Controls.Add(Me.TB_Q2yyMl)
        Me.GB_Q2yy.Controls.Add(Me.TB_Q2yyPointLoad)
        Me.GB_Q2yy.Controls.Add(Me.TB_Q2yyDisLoad)
        Me.GB_Q2yy.Controls.Add(Me.Label33)
        Me.GB_Q2yy.Controls.Add(Me.Label34)
        Me.GB_Q2yy.Controls.Add(Me.Label35)
        Me.GB_Q2yy.Location = New System.Drawing.Point(6, 59)
        Me.GB_Q2yy.Name = "GB_Q2yy"
        Me.GB_Q2yy.Size = New System.Drawing.Size(661, 68)
        Me.GB_Q2yy.TabIndex = 26
        Me.GB_Q2yy.TabStop = False
        Me.GB_Q2yy.Text = "y-y axis"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(615, 43)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 17
        Me.Label28.Text = "kN.m"
        '
        'TB_Q2yyMr
        '
        Me.TB_Q2yyMr.Enabled = False
        Me.TB_Q2yyMr.Location = New System.Drawing.Point(566, 40)
        Me.TB_Q2yyMr.Name = "TB_Q2yyMr"
        Me.TB_Q2yyMr.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2yyMr.TabIndex = 16
        Me.TB_Q2yyMr.Text = "0"
        Me.TB_Q2yyMr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(529, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(28, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Mr ="
        '
        'CB_Q2yyEndMoments
        '
        Me.CB_Q2yyEndMoments.AutoSize = True
        Me.CB_Q2yyEndMoments.Location = New System.Drawing.Point(400, 21)
        Me.CB_Q2yyEndMoments.Name = "CB_Q2yyEndMoments"
        Me.CB_Q2yyEndMoments.Size = New System.Drawing.Size(90, 17)
        Me.CB_Q2yyEndMoments.TabIndex = 14
        Me.CB_Q2yyEndMoments.Text = "End moments"
        Me.CB_Q2yyEndMoments.UseVisualStyleBackColor = True
        '
        'CB_Q2yyPointLoad
        '
        Me.CB_Q2yyPointLoad.AutoSize = True
        Me.CB_Q2yyPointLoad.Location = New System.Drawing.Point(198, 21)
        Me.CB_Q2yyPointLoad.Name = "CB_Q2yyPointLoad"
        Me.CB_Q2yyPointLoad.Size = New System.Drawing.Size(127, 17)
        Me.CB_Q2yyPointLoad.TabIndex = 13
        Me.CB_Q2yyPointLoad.Text = "Point load at midspan"
        Me.CB_Q2yyPointLoad.UseVisualStyleBackColor = True
        '
        'CB_Q2yyDisLoad
        '
        Me.CB_Q2yyDisLoad.AutoSize = True
        Me.CB_Q2yyDisLoad.Location = New System.Drawing.Point(9, 21)
        Me.CB_Q2yyDisLoad.Name = "CB_Q2yyDisLoad"
        Me.CB_Q2yyDisLoad.Size = New System.Drawing.Size(99, 17)
        Me.CB_Q2yyDisLoad.TabIndex = 12
        Me.CB_Q2yyDisLoad.Text = "Distributed load"
        Me.CB_Q2yyDisLoad.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(483, 43)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 13)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "kN.m"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(275, 43)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(21, 13)
        Me.Label31.TabIndex = 10
        Me.Label31.Text = "kN"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(86, 43)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 13)
        Me.Label32.TabIndex = 9
        Me.Label32.Text = "kN/m"
        '
        'TB_Q2yyMl
        '
        Me.TB_Q2yyMl.Enabled = False
        Me.TB_Q2yyMl.Location = New System.Drawing.Point(434, 40)
        Me.TB_Q2yyMl.Name = "TB_Q2yyMl"
        Me.TB_Q2yyMl.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2yyMl.TabIndex = 8
        Me.TB_Q2yyMl.Text = "0"
        Me.TB_Q2yyMl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q2yyPointLoad
        '
        Me.TB_Q2yyPointLoad.Enabled = False
        Me.TB_Q2yyPointLoad.Location = New System.Drawing.Point(226, 40)
        Me.TB_Q2yyPointLoad.Name = "TB_Q2yyPointLoad"
        Me.TB_Q2yyPointLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2yyPointLoad.TabIndex = 7
        Me.TB_Q2yyPointLoad.Text = "0"
        Me.TB_Q2yyPointLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Q2yyDisLoad
        '
        Me.TB_Q2yyDisLoad.Enabled = False
        Me.TB_Q2yyDisLoad.Location = New System.Drawing.Point(37, 40)
        Me.TB_Q2yyDisLoad.Name = "TB_Q2yyDisLoad"
        Me.TB_Q2yyDisLoad.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2yyDisLoad.TabIndex = 6
        Me.TB_Q2yyDisLoad.Text = "0"
        Me.TB_Q2yyDisLoad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(397, 43)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(27, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Ml ="
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(195, 43)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(22, 13)
        Me.Label34.TabIndex = 4
        Me.Label34.Text = "F ="
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 43)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "p ="
        '
        'GB_Q2AxialEffort
        '
        Me.GB_Q2AxialEffort.Controls.Add(Me.L_Q2IndicN)
        Me.GB_Q2AxialEffort.Controls.Add(Me.Label37)
        Me.GB_Q2AxialEffort.Controls.Add(Me.TB_Q2AxialEffort)
        Me.GB_Q2AxialEffort.Controls.Add(Me.Label38)
        Me.GB_Q2AxialEffort.Location = New System.Drawing.Point(6, 6)
        Me.GB_Q2AxialEffort.Name = "GB_Q2AxialEffort"
        Me.GB_Q2AxialEffort.Size = New System.Drawing.Size(661, 47)
        Me.GB_Q2AxialEffort.TabIndex = 25
        Me.GB_Q2AxialEffort.TabStop = False
        Me.GB_Q2AxialEffort.Text = "Axial effort"
        '
        'L_Q2IndicN
        '
        Me.L_Q2IndicN.AutoSize = True
        Me.L_Q2IndicN.ForeColor = System.Drawing.SystemColors.Highlight
        Me.L_Q2IndicN.Location = New System.Drawing.Point(125, 21)
        Me.L_Q2IndicN.Name = "L_Q2IndicN"
        Me.L_Q2IndicN.Size = New System.Drawing.Size(64, 13)
        Me.L_Q2IndicN.TabIndex = 16
        Me.L_Q2IndicN.Text = "L_Q2IndicN"
        Me.L_Q2IndicN.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(86, 21)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(21, 13)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "kN"
        '
        'TB_Q2AxialEffort
        '
        Me.TB_Q2AxialEffort.Location = New System.Drawing.Point(37, 18)
        Me.TB_Q2AxialEffort.Name = "TB_Q2AxialEffort"
        Me.TB_Q2AxialEffort.Size = New System.Drawing.Size(43, 20)
        Me.TB_Q2AxialEffort.TabIndex = 1
        Me.TB_Q2AxialEffort.Text = "0"
        Me.TB_Q2AxialEffort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(24, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "N ="
        '
        'Tab_DesPar
        '
        Me.Tab_DesPar.Controls.Add(Me.RTB_Combinations)
        Me.Tab_DesPar.Controls.Add(Me.GB_CombFac)
        Me.Tab_DesPar.Controls.Add(Me.GB_ResFac)
        Me.Tab_DesPar.Controls.Add(Me.GB_LoadsFac)
        Me.Tab_DesPar.Location = New System.Drawing.Point(4, 22)
        Me.Tab_DesPar.Name = "Tab_DesPar"
        Me.Tab_DesPar.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_DesPar.Size = New System.Drawing.Size(693, 405)
        Me.Tab_DesPar.TabIndex = 1
        Me.Tab_DesPar.Text = "Design parameters"
        Me.Tab_DesPar.UseVisualStyleBackColor = True
        '
        'RTB_Combinations
        '
        Me.RTB_Combinations.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Combinations.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Combinations.Location = New System.Drawing.Point(15, 16)
        Me.RTB_Combinations.Name = "RTB_Combinations"
        Me.RTB_Combinations.ReadOnly = True
        Me.RTB_Combinations.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.RTB_Combinations.Size = New System.Drawing.Size(663, 127)
        Me.RTB_Combinations.TabIndex = 7
        Me.RTB_Combinations.TabStop = False
        Me.RTB_Combinations.Text = ""
        '
        'GB_CombFac
        '
        Me.GB_CombFac.Controls.Add(Me.TB_Psi02)
        Me.GB_CombFac.Controls.Add(Me.TB_Psi01)
        Me.GB_CombFac.Controls.Add(Me.RTB_CombFac)
        Me.GB_CombFac.Location = New System.Drawing.Point(15, 254)
        Me.GB_CombFac.Name = "GB_CombFac"
        Me.GB_CombFac.Size = New System.Drawing.Size(342, 79)
        Me.GB_CombFac.TabIndex = 6
        Me.GB_CombFac.TabStop = False
        Me.GB_CombFac.Text = "Combination factors"
        '
        'TB_Psi02
        '
        Me.TB_Psi02.Location = New System.Drawing.Point(293, 45)
        Me.TB_Psi02.Name = "TB_Psi02"
        Me.TB_Psi02.Size = New System.Drawing.Size(44, 20)
        Me.TB_Psi02.TabIndex = 4
        Me.TB_Psi02.Text = "1,0"
        Me.TB_Psi02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Psi01
        '
        Me.TB_Psi01.Location = New System.Drawing.Point(293, 23)
        Me.TB_Psi01.Name = "TB_Psi01"
        Me.TB_Psi01.Size = New System.Drawing.Size(44, 20)
        Me.TB_Psi01.TabIndex = 3
        Me.TB_Psi01.Text = "1,0"
        Me.TB_Psi01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTB_CombFac
        '
        Me.RTB_CombFac.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_CombFac.Location = New System.Drawing.Point(6, 19)
        Me.RTB_CombFac.Name = "RTB_CombFac"
        Me.RTB_CombFac.Size = New System.Drawing.Size(281, 53)
        Me.RTB_CombFac.TabIndex = 0
        Me.RTB_CombFac.TabStop = False
        Me.RTB_CombFac.Text = ""
        '
        'GB_ResFac
        '
        Me.GB_ResFac.Controls.Add(Me.TB_GammaM1)
        Me.GB_ResFac.Controls.Add(Me.TB_GammaM0)
        Me.GB_ResFac.Controls.Add(Me.RTB_ResFac)
        Me.GB_ResFac.Location = New System.Drawing.Point(363, 149)
        Me.GB_ResFac.Name = "GB_ResFac"
        Me.GB_ResFac.Size = New System.Drawing.Size(315, 79)
        Me.GB_ResFac.TabIndex = 1
        Me.GB_ResFac.TabStop = False
        Me.GB_ResFac.Text = "Resistance factors"
        '
        'TB_GammaM1
        '
        Me.TB_GammaM1.Enabled = False
        Me.TB_GammaM1.Location = New System.Drawing.Point(266, 45)
        Me.TB_GammaM1.Name = "TB_GammaM1"
        Me.TB_GammaM1.Size = New System.Drawing.Size(44, 20)
        Me.TB_GammaM1.TabIndex = 6
        Me.TB_GammaM1.Text = "1,0"
        Me.TB_GammaM1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GammaM0
        '
        Me.TB_GammaM0.Enabled = False
        Me.TB_GammaM0.Location = New System.Drawing.Point(266, 23)
        Me.TB_GammaM0.Name = "TB_GammaM0"
        Me.TB_GammaM0.Size = New System.Drawing.Size(44, 20)
        Me.TB_GammaM0.TabIndex = 5
        Me.TB_GammaM0.Text = "1,0"
        Me.TB_GammaM0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTB_ResFac
        '
        Me.RTB_ResFac.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_ResFac.Location = New System.Drawing.Point(6, 19)
        Me.RTB_ResFac.Name = "RTB_ResFac"
        Me.RTB_ResFac.Size = New System.Drawing.Size(254, 53)
        Me.RTB_ResFac.TabIndex = 0
        Me.RTB_ResFac.TabStop = False
        Me.RTB_ResFac.Text = ""
        '
        'GB_LoadsFac
        '
        Me.GB_LoadsFac.Controls.Add(Me.TB_GammaQ)
        Me.GB_LoadsFac.Controls.Add(Me.TB_GammaGinf)
        Me.GB_LoadsFac.Controls.Add(Me.TB_GammaGsup)
        Me.GB_LoadsFac.Controls.Add(Me.RTB_LoadsFac)
        Me.GB_LoadsFac.Location = New System.Drawing.Point(15, 149)
        Me.GB_LoadsFac.Name = "GB_LoadsFac"
        Me.GB_LoadsFac.Size = New System.Drawing.Size(342, 99)
        Me.GB_LoadsFac.TabIndex = 0
        Me.GB_LoadsFac.TabStop = False
        Me.GB_LoadsFac.Text = "Loads factors"
        '
        'TB_GammaQ
        '
        Me.TB_GammaQ.Location = New System.Drawing.Point(292, 67)
        Me.TB_GammaQ.Name = "TB_GammaQ"
        Me.TB_GammaQ.Size = New System.Drawing.Size(44, 20)
        Me.TB_GammaQ.TabIndex = 2
        Me.TB_GammaQ.Text = "1,50"
        Me.TB_GammaQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GammaGinf
        '
        Me.TB_GammaGinf.Location = New System.Drawing.Point(292, 45)
        Me.TB_GammaGinf.Name = "TB_GammaGinf"
        Me.TB_GammaGinf.Size = New System.Drawing.Size(44, 20)
        Me.TB_GammaGinf.TabIndex = 1
        Me.TB_GammaGinf.Text = "1,00"
        Me.TB_GammaGinf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_GammaGsup
        '
        Me.TB_GammaGsup.Location = New System.Drawing.Point(292, 23)
        Me.TB_GammaGsup.Name = "TB_GammaGsup"
        Me.TB_GammaGsup.Size = New System.Drawing.Size(44, 20)
        Me.TB_GammaGsup.TabIndex = 0
        Me.TB_GammaGsup.Text = "1,35"
        Me.TB_GammaGsup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTB_LoadsFac
        '
        Me.RTB_LoadsFac.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_LoadsFac.Location = New System.Drawing.Point(6, 19)
        Me.RTB_LoadsFac.Name = "RTB_LoadsFac"
        Me.RTB_LoadsFac.Size = New System.Drawing.Size(280, 73)
        Me.RTB_LoadsFac.TabIndex = 0
        Me.RTB_LoadsFac.TabStop = False
        Me.RTB_LoadsFac.Text = ""
        '
        'Tab_GenPar
        '
        Me.Tab_GenPar.Controls.Add(Me.RTB_Iz_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wplz_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Welz_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Iy_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wply_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wely_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_A_u)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Iz)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wplz)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Welz)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Iy)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wply)
        Me.Tab_GenPar.Controls.Add(Me.RTB_A)
        Me.Tab_GenPar.Controls.Add(Me.RTB_Wely)
        Me.Tab_GenPar.Controls.Add(Me.PB_Profile)
        Me.Tab_GenPar.Controls.Add(Me.TB_Iz)
        Me.Tab_GenPar.Controls.Add(Me.TB_Wplz)
        Me.Tab_GenPar.Controls.Add(Me.TB_Welz)
        Me.Tab_GenPar.Controls.Add(Me.TB_Iy)
        Me.Tab_GenPar.Controls.Add(Me.TB_Wply)
        Me.Tab_GenPar.Controls.Add(Me.TB_Wely)
        Me.Tab_GenPar.Controls.Add(Me.TB_Aire)
        Me.Tab_GenPar.Controls.Add(Me.GB_Length)
        Me.Tab_GenPar.Controls.Add(Me.L_ExistingProf)
        Me.Tab_GenPar.Controls.Add(Me.LB_Profile)
        Me.Tab_GenPar.Controls.Add(Me.GB_Sections)
        Me.Tab_GenPar.Controls.Add(Me.GB_EurStand)
        Me.Tab_GenPar.Controls.Add(Me.GB_SteelGrade)
        Me.Tab_GenPar.Location = New System.Drawing.Point(4, 22)
        Me.Tab_GenPar.Name = "Tab_GenPar"
        Me.Tab_GenPar.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_GenPar.Size = New System.Drawing.Size(693, 405)
        Me.Tab_GenPar.TabIndex = 0
        Me.Tab_GenPar.Text = "General parameters"
        Me.Tab_GenPar.UseVisualStyleBackColor = True
        '
        'RTB_Iz_u
        '
        Me.RTB_Iz_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Iz_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Iz_u.Location = New System.Drawing.Point(647, 367)
        Me.RTB_Iz_u.Name = "RTB_Iz_u"
        Me.RTB_Iz_u.ReadOnly = True
        Me.RTB_Iz_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Iz_u.TabIndex = 49
        Me.RTB_Iz_u.Text = ""
        '
        'RTB_Wplz_u
        '
        Me.RTB_Wplz_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wplz_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wplz_u.Location = New System.Drawing.Point(647, 341)
        Me.RTB_Wplz_u.Name = "RTB_Wplz_u"
        Me.RTB_Wplz_u.ReadOnly = True
        Me.RTB_Wplz_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Wplz_u.TabIndex = 48
        Me.RTB_Wplz_u.Text = ""
        '
        'RTB_Welz_u
        '
        Me.RTB_Welz_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Welz_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Welz_u.Location = New System.Drawing.Point(647, 315)
        Me.RTB_Welz_u.Name = "RTB_Welz_u"
        Me.RTB_Welz_u.ReadOnly = True
        Me.RTB_Welz_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Welz_u.TabIndex = 47
        Me.RTB_Welz_u.Text = ""
        '
        'RTB_Iy_u
        '
        Me.RTB_Iy_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Iy_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Iy_u.Location = New System.Drawing.Point(467, 368)
        Me.RTB_Iy_u.Name = "RTB_Iy_u"
        Me.RTB_Iy_u.ReadOnly = True
        Me.RTB_Iy_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Iy_u.TabIndex = 46
        Me.RTB_Iy_u.Text = ""
        '
        'RTB_Wply_u
        '
        Me.RTB_Wply_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wply_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wply_u.Location = New System.Drawing.Point(467, 341)
        Me.RTB_Wply_u.Name = "RTB_Wply_u"
        Me.RTB_Wply_u.ReadOnly = True
        Me.RTB_Wply_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Wply_u.TabIndex = 45
        Me.RTB_Wply_u.Text = ""
        '
        'RTB_Wely_u
        '
        Me.RTB_Wely_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wely_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wely_u.Location = New System.Drawing.Point(467, 316)
        Me.RTB_Wely_u.Name = "RTB_Wely_u"
        Me.RTB_Wely_u.ReadOnly = True
        Me.RTB_Wely_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_Wely_u.TabIndex = 44
        Me.RTB_Wely_u.Text = ""
        '
        'RTB_A_u
        '
        Me.RTB_A_u.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_A_u.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_A_u.Location = New System.Drawing.Point(467, 289)
        Me.RTB_A_u.Name = "RTB_A_u"
        Me.RTB_A_u.ReadOnly = True
        Me.RTB_A_u.Size = New System.Drawing.Size(42, 27)
        Me.RTB_A_u.TabIndex = 43
        Me.RTB_A_u.Text = ""
        '
        'RTB_Iz
        '
        Me.RTB_Iz.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Iz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Iz.Location = New System.Drawing.Point(554, 367)
        Me.RTB_Iz.Name = "RTB_Iz"
        Me.RTB_Iz.ReadOnly = True
        Me.RTB_Iz.Size = New System.Drawing.Size(30, 27)
        Me.RTB_Iz.TabIndex = 42
        Me.RTB_Iz.Text = ""
        '
        'RTB_Wplz
        '
        Me.RTB_Wplz.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wplz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wplz.Location = New System.Drawing.Point(533, 341)
        Me.RTB_Wplz.Name = "RTB_Wplz"
        Me.RTB_Wplz.ReadOnly = True
        Me.RTB_Wplz.Size = New System.Drawing.Size(51, 27)
        Me.RTB_Wplz.TabIndex = 41
        Me.RTB_Wplz.Text = ""
        '
        'RTB_Welz
        '
        Me.RTB_Welz.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Welz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Welz.Location = New System.Drawing.Point(533, 316)
        Me.RTB_Welz.Name = "RTB_Welz"
        Me.RTB_Welz.ReadOnly = True
        Me.RTB_Welz.Size = New System.Drawing.Size(51, 27)
        Me.RTB_Welz.TabIndex = 40
        Me.RTB_Welz.Text = ""
        '
        'RTB_Iy
        '
        Me.RTB_Iy.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Iy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Iy.Location = New System.Drawing.Point(374, 367)
        Me.RTB_Iy.Name = "RTB_Iy"
        Me.RTB_Iy.ReadOnly = True
        Me.RTB_Iy.Size = New System.Drawing.Size(30, 27)
        Me.RTB_Iy.TabIndex = 39
        Me.RTB_Iy.Text = ""
        '
        'RTB_Wply
        '
        Me.RTB_Wply.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wply.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wply.Location = New System.Drawing.Point(353, 341)
        Me.RTB_Wply.Name = "RTB_Wply"
        Me.RTB_Wply.ReadOnly = True
        Me.RTB_Wply.Size = New System.Drawing.Size(51, 27)
        Me.RTB_Wply.TabIndex = 38
        Me.RTB_Wply.Text = ""
        '
        'RTB_A
        '
        Me.RTB_A.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_A.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_A.Location = New System.Drawing.Point(374, 289)
        Me.RTB_A.Name = "RTB_A"
        Me.RTB_A.ReadOnly = True
        Me.RTB_A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RTB_A.Size = New System.Drawing.Size(30, 27)
        Me.RTB_A.TabIndex = 37
        Me.RTB_A.Text = ""
        '
        'RTB_Wely
        '
        Me.RTB_Wely.BackColor = System.Drawing.SystemColors.Window
        Me.RTB_Wely.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Wely.Location = New System.Drawing.Point(353, 316)
        Me.RTB_Wely.Name = "RTB_Wely"
        Me.RTB_Wely.ReadOnly = True
        Me.RTB_Wely.Size = New System.Drawing.Size(51, 27)
        Me.RTB_Wely.TabIndex = 36
        Me.RTB_Wely.Text = ""
        '
        'PB_Profile
        '
        Me.PB_Profile.BackColor = System.Drawing.Color.White
        Me.PB_Profile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_Profile.Location = New System.Drawing.Point(365, 31)
        Me.PB_Profile.Name = "PB_Profile"
        Me.PB_Profile.Size = New System.Drawing.Size(296, 231)
        Me.PB_Profile.TabIndex = 35
        Me.PB_Profile.TabStop = False
        '
        'TB_Iz
        '
        Me.TB_Iz.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Iz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Iz.Enabled = False
        Me.TB_Iz.Location = New System.Drawing.Point(585, 368)
        Me.TB_Iz.Name = "TB_Iz"
        Me.TB_Iz.Size = New System.Drawing.Size(53, 13)
        Me.TB_Iz.TabIndex = 27
        Me.TB_Iz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wplz
        '
        Me.TB_Wplz.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Wplz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Wplz.Enabled = False
        Me.TB_Wplz.Location = New System.Drawing.Point(585, 342)
        Me.TB_Wplz.Name = "TB_Wplz"
        Me.TB_Wplz.Size = New System.Drawing.Size(53, 13)
        Me.TB_Wplz.TabIndex = 26
        Me.TB_Wplz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Welz
        '
        Me.TB_Welz.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Welz.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Welz.Enabled = False
        Me.TB_Welz.Location = New System.Drawing.Point(585, 316)
        Me.TB_Welz.Name = "TB_Welz"
        Me.TB_Welz.Size = New System.Drawing.Size(53, 13)
        Me.TB_Welz.TabIndex = 25
        Me.TB_Welz.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Iy
        '
        Me.TB_Iy.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Iy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Iy.Enabled = False
        Me.TB_Iy.Location = New System.Drawing.Point(405, 368)
        Me.TB_Iy.Name = "TB_Iy"
        Me.TB_Iy.Size = New System.Drawing.Size(53, 13)
        Me.TB_Iy.TabIndex = 19
        Me.TB_Iy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wply
        '
        Me.TB_Wply.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Wply.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Wply.Enabled = False
        Me.TB_Wply.Location = New System.Drawing.Point(405, 342)
        Me.TB_Wply.Name = "TB_Wply"
        Me.TB_Wply.Size = New System.Drawing.Size(53, 13)
        Me.TB_Wply.TabIndex = 18
        Me.TB_Wply.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wely
        '
        Me.TB_Wely.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Wely.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Wely.Enabled = False
        Me.TB_Wely.Location = New System.Drawing.Point(405, 316)
        Me.TB_Wely.Name = "TB_Wely"
        Me.TB_Wely.Size = New System.Drawing.Size(53, 13)
        Me.TB_Wely.TabIndex = 17
        Me.TB_Wely.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Aire
        '
        Me.TB_Aire.BackColor = System.Drawing.SystemColors.Window
        Me.TB_Aire.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Aire.Enabled = False
        Me.TB_Aire.Location = New System.Drawing.Point(405, 290)
        Me.TB_Aire.Name = "TB_Aire"
        Me.TB_Aire.Size = New System.Drawing.Size(53, 13)
        Me.TB_Aire.TabIndex = 16
        Me.TB_Aire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GB_Length
        '
        Me.GB_Length.Controls.Add(Me.L_LengthUnit)
        Me.GB_Length.Controls.Add(Me.TB_L)
        Me.GB_Length.Controls.Add(Me.L_L)
        Me.GB_Length.Location = New System.Drawing.Point(15, 334)
        Me.GB_Length.Name = "GB_Length"
        Me.GB_Length.Size = New System.Drawing.Size(175, 52)
        Me.GB_Length.TabIndex = 7
        Me.GB_Length.TabStop = False
        Me.GB_Length.Text = "Length"
        '
        'L_LengthUnit
        '
        Me.L_LengthUnit.AutoSize = True
        Me.L_LengthUnit.Location = New System.Drawing.Point(85, 24)
        Me.L_LengthUnit.Name = "L_LengthUnit"
        Me.L_LengthUnit.Size = New System.Drawing.Size(15, 13)
        Me.L_LengthUnit.TabIndex = 2
        Me.L_LengthUnit.Text = "m"
        '
        'TB_L
        '
        Me.TB_L.Location = New System.Drawing.Point(34, 21)
        Me.TB_L.Name = "TB_L"
        Me.TB_L.Size = New System.Drawing.Size(45, 20)
        Me.TB_L.TabIndex = 1
        Me.TB_L.Text = "5"
        Me.TB_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'L_L
        '
        Me.L_L.AutoSize = True
        Me.L_L.Location = New System.Drawing.Point(6, 24)
        Me.L_L.Name = "L_L"
        Me.L_L.Size = New System.Drawing.Size(22, 13)
        Me.L_L.TabIndex = 0
        Me.L_L.Text = "L ="
        '
        'L_ExistingProf
        '
        Me.L_ExistingProf.AutoSize = True
        Me.L_ExistingProf.Location = New System.Drawing.Point(206, 15)
        Me.L_ExistingProf.Name = "L_ExistingProf"
        Me.L_ExistingProf.Size = New System.Drawing.Size(75, 13)
        Me.L_ExistingProf.TabIndex = 4
        Me.L_ExistingProf.Text = "Existing Profile"
        '
        'LB_Profile
        '
        Me.LB_Profile.FormattingEnabled = True
        Me.LB_Profile.Location = New System.Drawing.Point(205, 31)
        Me.LB_Profile.Name = "LB_Profile"
        Me.LB_Profile.Size = New System.Drawing.Size(140, 355)
        Me.LB_Profile.TabIndex = 3
        '
        'GB_Sections
        '
        Me.GB_Sections.Controls.Add(Me.RB_SHS)
        Me.GB_Sections.Controls.Add(Me.RB_RHS)
        Me.GB_Sections.Controls.Add(Me.RB_EHS)
        Me.GB_Sections.Controls.Add(Me.RB_CHS)
        Me.GB_Sections.Location = New System.Drawing.Point(15, 203)
        Me.GB_Sections.Name = "GB_Sections"
        Me.GB_Sections.Size = New System.Drawing.Size(175, 116)
        Me.GB_Sections.TabIndex = 2
        Me.GB_Sections.TabStop = False
        Me.GB_Sections.Text = "Sections"
        '
        'RB_SHS
        '
        Me.RB_SHS.AutoSize = True
        Me.RB_SHS.Location = New System.Drawing.Point(6, 88)
        Me.RB_SHS.Name = "RB_SHS"
        Me.RB_SHS.Size = New System.Drawing.Size(138, 17)
        Me.RB_SHS.TabIndex = 4
        Me.RB_SHS.Text = "Square Hollow Sections"
        Me.RB_SHS.UseVisualStyleBackColor = True
        '
        'RB_RHS
        '
        Me.RB_RHS.AutoSize = True
        Me.RB_RHS.Location = New System.Drawing.Point(6, 65)
        Me.RB_RHS.Name = "RB_RHS"
        Me.RB_RHS.Size = New System.Drawing.Size(162, 17)
        Me.RB_RHS.TabIndex = 3
        Me.RB_RHS.Text = "Rectangular Hollow Sections"
        Me.RB_RHS.UseVisualStyleBackColor = True
        '
        'RB_EHS
        '
        Me.RB_EHS.AutoSize = True
        Me.RB_EHS.Location = New System.Drawing.Point(6, 42)
        Me.RB_EHS.Name = "RB_EHS"
        Me.RB_EHS.Size = New System.Drawing.Size(142, 17)
        Me.RB_EHS.TabIndex = 2
        Me.RB_EHS.Text = "Elliptical Hollow Sections"
        Me.RB_EHS.UseVisualStyleBackColor = True
        '
        'RB_CHS
        '
        Me.RB_CHS.AutoSize = True
        Me.RB_CHS.Location = New System.Drawing.Point(6, 19)
        Me.RB_CHS.Name = "RB_CHS"
        Me.RB_CHS.Size = New System.Drawing.Size(139, 17)
        Me.RB_CHS.TabIndex = 1
        Me.RB_CHS.Text = "Circular Hollow Sections"
        Me.RB_CHS.UseVisualStyleBackColor = True
        '
        'GB_EurStand
        '
        Me.GB_EurStand.Controls.Add(Me.RB_EN10219)
        Me.GB_EurStand.Controls.Add(Me.RB_EN10210)
        Me.GB_EurStand.Location = New System.Drawing.Point(15, 120)
        Me.GB_EurStand.Name = "GB_EurStand"
        Me.GB_EurStand.Size = New System.Drawing.Size(175, 68)
        Me.GB_EurStand.TabIndex = 1
        Me.GB_EurStand.TabStop = False
        Me.GB_EurStand.Text = "European Standard"
        '
        'RB_EN10219
        '
        Me.RB_EN10219.AutoSize = True
        Me.RB_EN10219.Location = New System.Drawing.Point(6, 42)
        Me.RB_EN10219.Name = "RB_EN10219"
        Me.RB_EN10219.Size = New System.Drawing.Size(73, 17)
        Me.RB_EN10219.TabIndex = 2
        Me.RB_EN10219.TabStop = True
        Me.RB_EN10219.Text = "EN 10219"
        Me.RB_EN10219.UseVisualStyleBackColor = True
        '
        'RB_EN10210
        '
        Me.RB_EN10210.AutoSize = True
        Me.RB_EN10210.Checked = True
        Me.RB_EN10210.Location = New System.Drawing.Point(6, 19)
        Me.RB_EN10210.Name = "RB_EN10210"
        Me.RB_EN10210.Size = New System.Drawing.Size(73, 17)
        Me.RB_EN10210.TabIndex = 1
        Me.RB_EN10210.TabStop = True
        Me.RB_EN10210.Text = "EN 10210"
        Me.RB_EN10210.UseVisualStyleBackColor = True
        '
        'GB_SteelGrade
        '
        Me.GB_SteelGrade.Controls.Add(Me.RB_SOther)
        Me.GB_SteelGrade.Controls.Add(Me.RB_S460)
        Me.GB_SteelGrade.Controls.Add(Me.RB_S420)
        Me.GB_SteelGrade.Controls.Add(Me.RB_S355)
        Me.GB_SteelGrade.Controls.Add(Me.RB_S275)
        Me.GB_SteelGrade.Controls.Add(Me.RB_S235)
        Me.GB_SteelGrade.Location = New System.Drawing.Point(15, 15)
        Me.GB_SteelGrade.Name = "GB_SteelGrade"
        Me.GB_SteelGrade.Size = New System.Drawing.Size(175, 90)
        Me.GB_SteelGrade.TabIndex = 0
        Me.GB_SteelGrade.TabStop = False
        Me.GB_SteelGrade.Text = "Steel grade"
        '
        'RB_SOther
        '
        Me.RB_SOther.AutoSize = True
        Me.RB_SOther.Location = New System.Drawing.Point(92, 65)
        Me.RB_SOther.Name = "RB_SOther"
        Me.RB_SOther.Size = New System.Drawing.Size(60, 17)
        Me.RB_SOther.TabIndex = 5
        Me.RB_SOther.TabStop = True
        Me.RB_SOther.Text = "Other..."
        Me.RB_SOther.UseVisualStyleBackColor = True
        '
        'RB_S460
        '
        Me.RB_S460.AutoSize = True
        Me.RB_S460.Location = New System.Drawing.Point(92, 42)
        Me.RB_S460.Name = "RB_S460"
        Me.RB_S460.Size = New System.Drawing.Size(50, 17)
        Me.RB_S460.TabIndex = 4
        Me.RB_S460.TabStop = True
        Me.RB_S460.Text = "S460"
        Me.RB_S460.UseVisualStyleBackColor = True
        '
        'RB_S420
        '
        Me.RB_S420.AutoSize = True
        Me.RB_S420.Location = New System.Drawing.Point(92, 19)
        Me.RB_S420.Name = "RB_S420"
        Me.RB_S420.Size = New System.Drawing.Size(50, 17)
        Me.RB_S420.TabIndex = 3
        Me.RB_S420.TabStop = True
        Me.RB_S420.Text = "S420"
        Me.RB_S420.UseVisualStyleBackColor = True
        '
        'RB_S355
        '
        Me.RB_S355.AutoSize = True
        Me.RB_S355.Location = New System.Drawing.Point(6, 65)
        Me.RB_S355.Name = "RB_S355"
        Me.RB_S355.Size = New System.Drawing.Size(50, 17)
        Me.RB_S355.TabIndex = 2
        Me.RB_S355.TabStop = True
        Me.RB_S355.Text = "S355"
        Me.RB_S355.UseVisualStyleBackColor = True
        '
        'RB_S275
        '
        Me.RB_S275.AutoSize = True
        Me.RB_S275.Location = New System.Drawing.Point(6, 42)
        Me.RB_S275.Name = "RB_S275"
        Me.RB_S275.Size = New System.Drawing.Size(50, 17)
        Me.RB_S275.TabIndex = 1
        Me.RB_S275.TabStop = True
        Me.RB_S275.Text = "S275"
        Me.RB_S275.UseVisualStyleBackColor = True
        '
        'RB_S235
        '
        Me.RB_S235.AutoSize = True
        Me.RB_S235.Checked = True
        Me.RB_S235.Location = New System.Drawing.Point(6, 19)
        Me.RB_S235.Name = "RB_S235"
        Me.RB_S235.Size = New System.Drawing.Size(50, 17)
        Me.RB_S235.TabIndex = 0
        Me.RB_S235.TabStop = True
        Me.RB_S235.Text = "S235"
        Me.RB_S235.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tab_GenPar)
        Me.TabControl1.Controls.Add(Me.Tab_DesPar)
        Me.TabControl1.Controls.Add(Me.Tab_Loads)
        Me.TabControl1.Controls.Add(Me.Tab_Res)
        Me.TabControl1.Location = New System.Drawing.Point(12, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(701, 431)
        Me.TabControl1.TabIndex = 1
        '
        'RTB_Noverif
        '
        Me.RTB_Noverif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_Noverif.Location = New System.Drawing.Point(326, 39)
        Me.RTB_Noverif.Name = "RTB_Noverif"
        Me.RTB_Noverif.Size = New System.Drawing.Size(271, 53)
        Me.RTB_Noverif.TabIndex = 63
        Me.RTB_Noverif.Text = ""
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 470)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HLS"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Tab_Res.ResumeLayout(False)
        Me.Tab_Res.PerformLayout()
        Me.GB_global.ResumeLayout(False)
        Me.GB_global.PerformLayout()
        Me.GB_local.ResumeLayout(False)
        Me.GB_local.PerformLayout()
        CType(Me.PB_DefPla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Loads.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.Tab_G.ResumeLayout(False)
        CType(Me.PB_Gzz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Gyy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Gzz.ResumeLayout(False)
        Me.GB_Gzz.PerformLayout()
        Me.GB_GAxialEffort.ResumeLayout(False)
        Me.GB_GAxialEffort.PerformLayout()
        Me.GB_Gyy.ResumeLayout(False)
        Me.GB_Gyy.PerformLayout()
        Me.Tab_Q1.ResumeLayout(False)
        CType(Me.PB_Q1zz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Q1yy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Q1zz.ResumeLayout(False)
        Me.GB_Q1zz.PerformLayout()
        Me.GB_Q1yy.ResumeLayout(False)
        Me.GB_Q1yy.PerformLayout()
        Me.GB_Q1AxialEffort.ResumeLayout(False)
        Me.GB_Q1AxialEffort.PerformLayout()
        Me.Tab_Q2.ResumeLayout(False)
        CType(Me.PB_Q2zz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Q2yy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Q2zz.ResumeLayout(False)
        Me.GB_Q2zz.PerformLayout()
        Me.GB_Q2yy.ResumeLayout(False)
        Me.GB_Q2yy.PerformLayout()
        Me.GB_Q2AxialEffort.ResumeLayout(False)
        Me.GB_Q2AxialEffort.PerformLayout()
        Me.Tab_DesPar.ResumeLayout(False)
        Me.GB_CombFac.ResumeLayout(False)
        Me.GB_CombFac.PerformLayout()
        Me.GB_ResFac.ResumeLayout(False)
        Me.GB_ResFac.PerformLayout()
        Me.GB_LoadsFac.ResumeLayout(False)
        Me.GB_LoadsFac.PerformLayout()
        Me.Tab_GenPar.ResumeLayout(False)
        Me.Tab_GenPar.PerformLayout()
        CType(Me.PB_Profile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Length.ResumeLayout(False)
        Me.GB_Length.PerformLayout()
        Me.GB_Sections.ResumeLayout(False)
        Me.GB_Sections.PerformLayout()
        Me.GB_EurStand.ResumeLayout(False)
        Me.GB_EurStand.PerformLayout()
        Me.GB_SteelGrade.ResumeLayout(False)
        Me.GB_SteelGrade.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
