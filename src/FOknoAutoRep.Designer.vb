Partial Class FOknoAutoRep
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOknoAutoRep))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.FileProgress = New System.Windows.Forms.ProgressBar()
        Me.Group_KnopkiTablici = New System.Windows.Forms.GroupBox()
        Me.Button_SaveSpisokFile = New System.Windows.Forms.Button()
        Me.Button_OpenSpisokFile = New System.Windows.Forms.Button()
        Me.Button_DownStroka = New System.Windows.Forms.Button()
        Me.Button_DeleteStroka = New System.Windows.Forms.Button()
        Me.Button_FUpStroka = New System.Windows.Forms.Button()
        Me.Button_UpStroka = New System.Windows.Forms.Button()
        Me.Button_FDownStroka = New System.Windows.Forms.Button()
        Me.Check_VlozeniiPapki = New System.Windows.Forms.CheckBox()
        Me.Button_DeleteAll = New System.Windows.Forms.Button()
        Me.Button_DobavitPapku = New System.Windows.Forms.Button()
        Me.Button_VibratFaili = New System.Windows.Forms.Button()
        Me.TXT_TablNomer = New System.Windows.Forms.Label()
        Me.TXT_TablPut = New System.Windows.Forms.Label()
        Me.TXT_TablName = New System.Windows.Forms.Label()
        Me.TabViborImport = New System.Windows.Forms.TabControl()
        Me.TabPageLisp = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_MoveDown = New System.Windows.Forms.Button()
        Me.Button_MoveUP = New System.Windows.Forms.Button()
        Me.Button_UdalitStroku = New System.Windows.Forms.Button()
        Me.Button_MoveFullDown = New System.Windows.Forms.Button()
        Me.Button_MoveFullUp = New System.Windows.Forms.Button()
        Me.Button_SozdatStroku = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.MSGOpenListText = New System.Windows.Forms.Label()
        Me.MSGSaveListText = New System.Windows.Forms.Label()
        Me.MSGBuferPusto = New System.Windows.Forms.Label()
        Me.TextProgress = New System.Windows.Forms.ProgressBar()
        Me.MSGNotReplaceProcess = New System.Windows.Forms.Label()
        Me.TXT_Stroka2 = New System.Windows.Forms.Label()
        Me.TXT_Stroka1 = New System.Windows.Forms.Label()
        Me.TextTablica = New System.Windows.Forms.DataGridView()
        Me.TextColumnNomer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumnShto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumnShem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextColumnAtribut = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Button_SaveSpisokTextFile = New System.Windows.Forms.Button()
        Me.Button_OpenSpisokTextFile = New System.Windows.Forms.Button()
        Me.Button_AddExcel = New System.Windows.Forms.Button()
        Me.Button_UdalitALL = New System.Windows.Forms.Button()
        Me.Option_AllStroki = New System.Windows.Forms.RadioButton()
        Me.Option_OdinStroka = New System.Windows.Forms.RadioButton()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Check_UseRegex = New System.Windows.Forms.CheckBox()
        Me.Check_UchitivatRegistr = New System.Windows.Forms.CheckBox()
        Me.Check_SlovoCeloe = New System.Windows.Forms.CheckBox()
        Me.TabPageScript = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.MSGImportExcelOK = New System.Windows.Forms.Label()
        Me.MSGExportExcelOK = New System.Windows.Forms.Label()
        Me.MSGOpenListTranslator = New System.Windows.Forms.Label()
        Me.MSGSaveListTranslator = New System.Windows.Forms.Label()
        Me.TranslatorProgress = New System.Windows.Forms.ProgressBar()
        Me.TranslatorTablica = New System.Windows.Forms.DataGridView()
        Me.ColumnTranslatorNomer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTranslatorObject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTranslatorHandle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTranslatorBlock = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTranslatorTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnTranslatorTEXT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Button_GetViborTextTranslator = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_SetTextTranslator = New System.Windows.Forms.Button()
        Me.Button_ImportTextTranslator = New System.Windows.Forms.Button()
        Me.Button_ExportTextTranslator = New System.Windows.Forms.Button()
        Me.Button_GetAllTextTranslator = New System.Windows.Forms.Button()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Button_SaveSpisokTranslatorFile = New System.Windows.Forms.Button()
        Me.Button_OpenSpisokTranslatorFile = New System.Windows.Forms.Button()
        Me.Button_UdalitALLTranslator = New System.Windows.Forms.Button()
        Me.Text_NameLayers = New System.Windows.Forms.TextBox()
        Me.Check_OnlyLayer = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Option_AllVkladki = New System.Windows.Forms.RadioButton()
        Me.Option_OnlyLayouts = New System.Windows.Forms.RadioButton()
        Me.Text_NameLayouts = New System.Windows.Forms.TextBox()
        Me.Check_IgnorSloiZablokir = New System.Windows.Forms.CheckBox()
        Me.MSGStopAfterClose = New System.Windows.Forms.Label()
        Me.Check_StopCloseFile = New System.Windows.Forms.CheckBox()
        Me.Group_Save = New System.Windows.Forms.GroupBox()
        Me.Option_SaveZamenitFile = New System.Windows.Forms.RadioButton()
        Me.Check_OpenFolderPosleRun = New System.Windows.Forms.CheckBox()
        Me.Text_NameNewPapkaSave = New System.Windows.Forms.TextBox()
        Me.Option_SaveRadomSFailom = New System.Windows.Forms.RadioButton()
        Me.Combo_SaveVersia = New System.Windows.Forms.ComboBox()
        Me.Option_SaveNewPapkaSave = New System.Windows.Forms.RadioButton()
        Me.Text_PutPapkaSaveVPapku = New System.Windows.Forms.TextBox()
        Me.Option_SaveVPapku = New System.Windows.Forms.RadioButton()
        Me.Button_ViborSaveVPapku = New System.Windows.Forms.Button()
        Me.TXT_SaveAsDWGorDXF = New System.Windows.Forms.Label()
        Me.Check_ClosePosleStart = New System.Windows.Forms.CheckBox()
        Me.Button_Prervat = New System.Windows.Forms.Button()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Combo_VersiaCAD = New System.Windows.Forms.ComboBox()
        Me.Combo_NomerAutoCAD = New System.Windows.Forms.ComboBox()
        Me.TXT_VersiaCAD = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Check_NameBlock = New System.Windows.Forms.CheckBox()
        Me.Text_NameBlock = New System.Windows.Forms.TextBox()
        Me.Check_MnogoStrokText = New System.Windows.Forms.CheckBox()
        Me.Check_VnutriBlock = New System.Windows.Forms.CheckBox()
        Me.Check_VinoskiText = New System.Windows.Forms.CheckBox()
        Me.Check_TabliciText = New System.Windows.Forms.CheckBox()
        Me.Check_RazmeriText = New System.Windows.Forms.CheckBox()
        Me.Check_AtributiText = New System.Windows.Forms.CheckBox()
        Me.Check_OdnoStrokText = New System.Windows.Forms.CheckBox()
        Me.Panel_Save = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Check_TablStart = New System.Windows.Forms.CheckBox()
        Me.TXT_TablStart = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.MSGCadNotOpen = New System.Windows.Forms.Label()
        Me.MSGOpenCAD = New System.Windows.Forms.Label()
        Me.MSGNotPosibleOpen = New System.Windows.Forms.Label()
        Me.MSGOkOpenCAD = New System.Windows.Forms.Label()
        Me.MSGNotOpenDrawing = New System.Windows.Forms.Label()
        Me.MSGChekNewVersion = New System.Windows.Forms.Label()
        Me.MSGEstNewVersion = New System.Windows.Forms.Label()
        Me.MSGOpenSite = New System.Windows.Forms.Label()
        Me.MSGIsklucheniCopyFile = New System.Windows.Forms.Label()
        Me.MSGNotPosibleOpenFile = New System.Windows.Forms.Label()
        Me.MSGProcessCompleted = New System.Windows.Forms.Label()
        Me.MSGNotFileProcess = New System.Windows.Forms.Label()
        Me.MSGProcessPrervan = New System.Windows.Forms.Label()
        Me.MSGSaveListFile = New System.Windows.Forms.Label()
        Me.MSGOpenListFile = New System.Windows.Forms.Label()
        Me.MSGprochitano = New System.Windows.Forms.Label()
        Me.MSGSozdatProfil = New System.Windows.Forms.Label()
        Me.MSGInterNameProfil = New System.Windows.Forms.Label()
        Me.MSGNoDeleteProfil = New System.Windows.Forms.Label()
        Me.MSGDeleteProfil = New System.Windows.Forms.Label()
        Me.MSGZamenitProfil = New System.Windows.Forms.Label()
        Me.MSGNotFoundFolderLog = New System.Windows.Forms.Label()
        Me.MSGNetVsehRun = New System.Windows.Forms.Label()
        Me.TXT_TablTolkoName = New System.Windows.Forms.Label()
        Me.Tablica = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Button_OpenFolderLog = New System.Windows.Forms.Button()
        Me.Button_GetFolderLog = New System.Windows.Forms.Button()
        Me.Check_LogFolder = New System.Windows.Forms.CheckBox()
        Me.Text_LogFolder = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Button_OtmetitInversia = New System.Windows.Forms.Button()
        Me.Button_NeOtmetitVse = New System.Windows.Forms.Button()
        Me.Button_OtmetitVse = New System.Windows.Forms.Button()
        Me.Option_RunOnlyNoCheckFiles = New System.Windows.Forms.RadioButton()
        Me.Option_RunAllFiles = New System.Windows.Forms.RadioButton()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Option_ViborDoc = New System.Windows.Forms.RadioButton()
        Me.Option_ActiveDoc = New System.Windows.Forms.RadioButton()
        Me.ImportMenu = New System.Windows.Forms.MenuStrip()
        Me.MnuOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuLangCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.MnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuProfilCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.MnuProfil = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuProfilAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuProfilDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuSaveOkno = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Menu_TextTablica = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menu_Excel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.Group_KnopkiTablici.SuspendLayout()
        Me.TabViborImport.SuspendLayout()
        Me.TabPageLisp.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.TextTablica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.TabPageScript.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.TranslatorTablica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Group_Save.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel_Save.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.Tablica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.ImportMenu.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Menu_TextTablica.SuspendLayout()
        Me.SuspendLayout()
        '
        'BottomToolStripPanel
        '
        resources.ApplyResources(Me.BottomToolStripPanel, "BottomToolStripPanel")
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ToolTip1.SetToolTip(Me.BottomToolStripPanel, resources.GetString("BottomToolStripPanel.ToolTip"))
        '
        'RightToolStripPanel
        '
        resources.ApplyResources(Me.RightToolStripPanel, "RightToolStripPanel")
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ToolTip1.SetToolTip(Me.RightToolStripPanel, resources.GetString("RightToolStripPanel.ToolTip"))
        '
        'LeftToolStripPanel
        '
        resources.ApplyResources(Me.LeftToolStripPanel, "LeftToolStripPanel")
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.ToolTip1.SetToolTip(Me.LeftToolStripPanel, resources.GetString("LeftToolStripPanel.ToolTip"))
        '
        'ContentPanel
        '
        resources.ApplyResources(Me.ContentPanel, "ContentPanel")
        Me.ToolTip1.SetToolTip(Me.ContentPanel, resources.GetString("ContentPanel.ToolTip"))
        '
        'FileProgress
        '
        resources.ApplyResources(Me.FileProgress, "FileProgress")
        Me.FileProgress.Name = "FileProgress"
        Me.ToolTip1.SetToolTip(Me.FileProgress, resources.GetString("FileProgress.ToolTip"))
        '
        'Group_KnopkiTablici
        '
        resources.ApplyResources(Me.Group_KnopkiTablici, "Group_KnopkiTablici")
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_SaveSpisokFile)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_OpenSpisokFile)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_DownStroka)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_DeleteStroka)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_FUpStroka)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_UpStroka)
        Me.Group_KnopkiTablici.Controls.Add(Me.Button_FDownStroka)
        Me.Group_KnopkiTablici.Name = "Group_KnopkiTablici"
        Me.Group_KnopkiTablici.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Group_KnopkiTablici, resources.GetString("Group_KnopkiTablici.ToolTip"))
        '
        'Button_SaveSpisokFile
        '
        resources.ApplyResources(Me.Button_SaveSpisokFile, "Button_SaveSpisokFile")
        Me.Button_SaveSpisokFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SaveSpisokFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SaveSpisokFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SaveSpisokFile.Name = "Button_SaveSpisokFile"
        Me.Button_SaveSpisokFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_SaveSpisokFile, resources.GetString("Button_SaveSpisokFile.ToolTip"))
        Me.Button_SaveSpisokFile.UseVisualStyleBackColor = False
        '
        'Button_OpenSpisokFile
        '
        resources.ApplyResources(Me.Button_OpenSpisokFile, "Button_OpenSpisokFile")
        Me.Button_OpenSpisokFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OpenSpisokFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_OpenSpisokFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenSpisokFile.Name = "Button_OpenSpisokFile"
        Me.Button_OpenSpisokFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_OpenSpisokFile, resources.GetString("Button_OpenSpisokFile.ToolTip"))
        Me.Button_OpenSpisokFile.UseVisualStyleBackColor = False
        '
        'Button_DownStroka
        '
        resources.ApplyResources(Me.Button_DownStroka, "Button_DownStroka")
        Me.Button_DownStroka.Name = "Button_DownStroka"
        Me.ToolTip1.SetToolTip(Me.Button_DownStroka, resources.GetString("Button_DownStroka.ToolTip"))
        Me.Button_DownStroka.UseVisualStyleBackColor = True
        '
        'Button_DeleteStroka
        '
        resources.ApplyResources(Me.Button_DeleteStroka, "Button_DeleteStroka")
        Me.Button_DeleteStroka.BackColor = System.Drawing.SystemColors.Control
        Me.Button_DeleteStroka.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_DeleteStroka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_DeleteStroka.Name = "Button_DeleteStroka"
        Me.ToolTip1.SetToolTip(Me.Button_DeleteStroka, resources.GetString("Button_DeleteStroka.ToolTip"))
        Me.Button_DeleteStroka.UseVisualStyleBackColor = False
        '
        'Button_FUpStroka
        '
        resources.ApplyResources(Me.Button_FUpStroka, "Button_FUpStroka")
        Me.Button_FUpStroka.Name = "Button_FUpStroka"
        Me.ToolTip1.SetToolTip(Me.Button_FUpStroka, resources.GetString("Button_FUpStroka.ToolTip"))
        Me.Button_FUpStroka.UseVisualStyleBackColor = True
        '
        'Button_UpStroka
        '
        resources.ApplyResources(Me.Button_UpStroka, "Button_UpStroka")
        Me.Button_UpStroka.Name = "Button_UpStroka"
        Me.ToolTip1.SetToolTip(Me.Button_UpStroka, resources.GetString("Button_UpStroka.ToolTip"))
        Me.Button_UpStroka.UseVisualStyleBackColor = True
        '
        'Button_FDownStroka
        '
        resources.ApplyResources(Me.Button_FDownStroka, "Button_FDownStroka")
        Me.Button_FDownStroka.Name = "Button_FDownStroka"
        Me.ToolTip1.SetToolTip(Me.Button_FDownStroka, resources.GetString("Button_FDownStroka.ToolTip"))
        Me.Button_FDownStroka.UseVisualStyleBackColor = True
        '
        'Check_VlozeniiPapki
        '
        resources.ApplyResources(Me.Check_VlozeniiPapki, "Check_VlozeniiPapki")
        Me.Check_VlozeniiPapki.BackColor = System.Drawing.SystemColors.Control
        Me.Check_VlozeniiPapki.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_VlozeniiPapki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_VlozeniiPapki.Name = "Check_VlozeniiPapki"
        Me.ToolTip1.SetToolTip(Me.Check_VlozeniiPapki, resources.GetString("Check_VlozeniiPapki.ToolTip"))
        Me.Check_VlozeniiPapki.UseVisualStyleBackColor = False
        '
        'Button_DeleteAll
        '
        resources.ApplyResources(Me.Button_DeleteAll, "Button_DeleteAll")
        Me.Button_DeleteAll.BackColor = System.Drawing.SystemColors.Control
        Me.Button_DeleteAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_DeleteAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_DeleteAll.Name = "Button_DeleteAll"
        Me.ToolTip1.SetToolTip(Me.Button_DeleteAll, resources.GetString("Button_DeleteAll.ToolTip"))
        Me.Button_DeleteAll.UseVisualStyleBackColor = False
        '
        'Button_DobavitPapku
        '
        resources.ApplyResources(Me.Button_DobavitPapku, "Button_DobavitPapku")
        Me.Button_DobavitPapku.BackColor = System.Drawing.SystemColors.Control
        Me.Button_DobavitPapku.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_DobavitPapku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_DobavitPapku.Name = "Button_DobavitPapku"
        Me.ToolTip1.SetToolTip(Me.Button_DobavitPapku, resources.GetString("Button_DobavitPapku.ToolTip"))
        Me.Button_DobavitPapku.UseVisualStyleBackColor = False
        '
        'Button_VibratFaili
        '
        resources.ApplyResources(Me.Button_VibratFaili, "Button_VibratFaili")
        Me.Button_VibratFaili.BackColor = System.Drawing.SystemColors.Control
        Me.Button_VibratFaili.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_VibratFaili.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_VibratFaili.Name = "Button_VibratFaili"
        Me.ToolTip1.SetToolTip(Me.Button_VibratFaili, resources.GetString("Button_VibratFaili.ToolTip"))
        Me.Button_VibratFaili.UseVisualStyleBackColor = False
        '
        'TXT_TablNomer
        '
        resources.ApplyResources(Me.TXT_TablNomer, "TXT_TablNomer")
        Me.TXT_TablNomer.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_TablNomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_TablNomer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_TablNomer.Name = "TXT_TablNomer"
        Me.ToolTip1.SetToolTip(Me.TXT_TablNomer, resources.GetString("TXT_TablNomer.ToolTip"))
        '
        'TXT_TablPut
        '
        resources.ApplyResources(Me.TXT_TablPut, "TXT_TablPut")
        Me.TXT_TablPut.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_TablPut.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_TablPut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_TablPut.Name = "TXT_TablPut"
        Me.ToolTip1.SetToolTip(Me.TXT_TablPut, resources.GetString("TXT_TablPut.ToolTip"))
        '
        'TXT_TablName
        '
        resources.ApplyResources(Me.TXT_TablName, "TXT_TablName")
        Me.TXT_TablName.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_TablName.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_TablName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_TablName.Name = "TXT_TablName"
        Me.ToolTip1.SetToolTip(Me.TXT_TablName, resources.GetString("TXT_TablName.ToolTip"))
        '
        'TabViborImport
        '
        resources.ApplyResources(Me.TabViborImport, "TabViborImport")
        Me.TabViborImport.Controls.Add(Me.TabPageLisp)
        Me.TabViborImport.Controls.Add(Me.TabPageScript)
        Me.TabViborImport.Name = "TabViborImport"
        Me.TabViborImport.SelectedIndex = 0
        Me.ToolTip1.SetToolTip(Me.TabViborImport, resources.GetString("TabViborImport.ToolTip"))
        '
        'TabPageLisp
        '
        resources.ApplyResources(Me.TabPageLisp, "TabPageLisp")
        Me.TabPageLisp.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageLisp.Controls.Add(Me.Panel7)
        Me.TabPageLisp.Name = "TabPageLisp"
        Me.ToolTip1.SetToolTip(Me.TabPageLisp, resources.GetString("TabPageLisp.ToolTip"))
        '
        'Panel7
        '
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel7.Name = "Panel7"
        Me.ToolTip1.SetToolTip(Me.Panel7, resources.GetString("Panel7.ToolTip"))
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel13, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Panel15, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel8, resources.GetString("TableLayoutPanel8.ToolTip"))
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel6, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel6, resources.GetString("TableLayoutPanel6.ToolTip"))
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Button_MoveDown, 0, 7)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_MoveUP, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_UdalitStroku, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_MoveFullDown, 0, 11)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_MoveFullUp, 0, 9)
        Me.TableLayoutPanel7.Controls.Add(Me.Button_SozdatStroku, 0, 1)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel7, resources.GetString("TableLayoutPanel7.ToolTip"))
        '
        'Button_MoveDown
        '
        resources.ApplyResources(Me.Button_MoveDown, "Button_MoveDown")
        Me.Button_MoveDown.BackColor = System.Drawing.SystemColors.Control
        Me.Button_MoveDown.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_MoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_MoveDown.Name = "Button_MoveDown"
        Me.ToolTip1.SetToolTip(Me.Button_MoveDown, resources.GetString("Button_MoveDown.ToolTip"))
        Me.Button_MoveDown.UseVisualStyleBackColor = False
        '
        'Button_MoveUP
        '
        resources.ApplyResources(Me.Button_MoveUP, "Button_MoveUP")
        Me.Button_MoveUP.BackColor = System.Drawing.SystemColors.Control
        Me.Button_MoveUP.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_MoveUP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_MoveUP.Name = "Button_MoveUP"
        Me.ToolTip1.SetToolTip(Me.Button_MoveUP, resources.GetString("Button_MoveUP.ToolTip"))
        Me.Button_MoveUP.UseVisualStyleBackColor = False
        '
        'Button_UdalitStroku
        '
        resources.ApplyResources(Me.Button_UdalitStroku, "Button_UdalitStroku")
        Me.Button_UdalitStroku.BackColor = System.Drawing.SystemColors.Control
        Me.Button_UdalitStroku.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_UdalitStroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_UdalitStroku.Name = "Button_UdalitStroku"
        Me.ToolTip1.SetToolTip(Me.Button_UdalitStroku, resources.GetString("Button_UdalitStroku.ToolTip"))
        Me.Button_UdalitStroku.UseVisualStyleBackColor = False
        '
        'Button_MoveFullDown
        '
        resources.ApplyResources(Me.Button_MoveFullDown, "Button_MoveFullDown")
        Me.Button_MoveFullDown.BackColor = System.Drawing.SystemColors.Control
        Me.Button_MoveFullDown.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_MoveFullDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_MoveFullDown.Name = "Button_MoveFullDown"
        Me.ToolTip1.SetToolTip(Me.Button_MoveFullDown, resources.GetString("Button_MoveFullDown.ToolTip"))
        Me.Button_MoveFullDown.UseVisualStyleBackColor = False
        '
        'Button_MoveFullUp
        '
        resources.ApplyResources(Me.Button_MoveFullUp, "Button_MoveFullUp")
        Me.Button_MoveFullUp.BackColor = System.Drawing.SystemColors.Control
        Me.Button_MoveFullUp.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_MoveFullUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_MoveFullUp.Name = "Button_MoveFullUp"
        Me.ToolTip1.SetToolTip(Me.Button_MoveFullUp, resources.GetString("Button_MoveFullUp.ToolTip"))
        Me.Button_MoveFullUp.UseVisualStyleBackColor = False
        '
        'Button_SozdatStroku
        '
        resources.ApplyResources(Me.Button_SozdatStroku, "Button_SozdatStroku")
        Me.Button_SozdatStroku.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SozdatStroku.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_SozdatStroku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SozdatStroku.Name = "Button_SozdatStroku"
        Me.ToolTip1.SetToolTip(Me.Button_SozdatStroku, resources.GetString("Button_SozdatStroku.ToolTip"))
        Me.Button_SozdatStroku.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Controls.Add(Me.MSGOpenListText)
        Me.Panel6.Controls.Add(Me.MSGSaveListText)
        Me.Panel6.Controls.Add(Me.MSGBuferPusto)
        Me.Panel6.Controls.Add(Me.TextProgress)
        Me.Panel6.Controls.Add(Me.MSGNotReplaceProcess)
        Me.Panel6.Controls.Add(Me.TXT_Stroka2)
        Me.Panel6.Controls.Add(Me.TXT_Stroka1)
        Me.Panel6.Controls.Add(Me.TextTablica)
        Me.Panel6.Name = "Panel6"
        Me.ToolTip1.SetToolTip(Me.Panel6, resources.GetString("Panel6.ToolTip"))
        '
        'MSGOpenListText
        '
        resources.ApplyResources(Me.MSGOpenListText, "MSGOpenListText")
        Me.MSGOpenListText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOpenListText.Name = "MSGOpenListText"
        Me.ToolTip1.SetToolTip(Me.MSGOpenListText, resources.GetString("MSGOpenListText.ToolTip"))
        '
        'MSGSaveListText
        '
        resources.ApplyResources(Me.MSGSaveListText, "MSGSaveListText")
        Me.MSGSaveListText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGSaveListText.Name = "MSGSaveListText"
        Me.ToolTip1.SetToolTip(Me.MSGSaveListText, resources.GetString("MSGSaveListText.ToolTip"))
        '
        'MSGBuferPusto
        '
        resources.ApplyResources(Me.MSGBuferPusto, "MSGBuferPusto")
        Me.MSGBuferPusto.Name = "MSGBuferPusto"
        Me.ToolTip1.SetToolTip(Me.MSGBuferPusto, resources.GetString("MSGBuferPusto.ToolTip"))
        '
        'TextProgress
        '
        resources.ApplyResources(Me.TextProgress, "TextProgress")
        Me.TextProgress.Name = "TextProgress"
        Me.ToolTip1.SetToolTip(Me.TextProgress, resources.GetString("TextProgress.ToolTip"))
        '
        'MSGNotReplaceProcess
        '
        resources.ApplyResources(Me.MSGNotReplaceProcess, "MSGNotReplaceProcess")
        Me.MSGNotReplaceProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotReplaceProcess.Name = "MSGNotReplaceProcess"
        Me.ToolTip1.SetToolTip(Me.MSGNotReplaceProcess, resources.GetString("MSGNotReplaceProcess.ToolTip"))
        '
        'TXT_Stroka2
        '
        resources.ApplyResources(Me.TXT_Stroka2, "TXT_Stroka2")
        Me.TXT_Stroka2.Name = "TXT_Stroka2"
        Me.ToolTip1.SetToolTip(Me.TXT_Stroka2, resources.GetString("TXT_Stroka2.ToolTip"))
        '
        'TXT_Stroka1
        '
        resources.ApplyResources(Me.TXT_Stroka1, "TXT_Stroka1")
        Me.TXT_Stroka1.Name = "TXT_Stroka1"
        Me.ToolTip1.SetToolTip(Me.TXT_Stroka1, resources.GetString("TXT_Stroka1.ToolTip"))
        '
        'TextTablica
        '
        resources.ApplyResources(Me.TextTablica, "TextTablica")
        Me.TextTablica.AllowUserToAddRows = False
        Me.TextTablica.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TextTablica.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.TextTablica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TextTablica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TextColumnNomer, Me.TextColumnShto, Me.TextColumnShem, Me.TextColumnAtribut})
        Me.TextTablica.EnableHeadersVisualStyles = False
        Me.TextTablica.Name = "TextTablica"
        Me.TextTablica.RowHeadersVisible = False
        Me.ToolTip1.SetToolTip(Me.TextTablica, resources.GetString("TextTablica.ToolTip"))
        '
        'TextColumnNomer
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        Me.TextColumnNomer.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.TextColumnNomer, "TextColumnNomer")
        Me.TextColumnNomer.Name = "TextColumnNomer"
        Me.TextColumnNomer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextColumnShto
        '
        Me.TextColumnShto.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.TextColumnShto.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.TextColumnShto, "TextColumnShto")
        Me.TextColumnShto.Name = "TextColumnShto"
        Me.TextColumnShto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextColumnShem
        '
        Me.TextColumnShem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.TextColumnShem.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.TextColumnShem, "TextColumnShem")
        Me.TextColumnShem.Name = "TextColumnShem"
        Me.TextColumnShem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextColumnAtribut
        '
        Me.TextColumnAtribut.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        resources.ApplyResources(Me.TextColumnAtribut, "TextColumnAtribut")
        Me.TextColumnAtribut.Name = "TextColumnAtribut"
        Me.TextColumnAtribut.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel13
        '
        resources.ApplyResources(Me.Panel13, "Panel13")
        Me.Panel13.Controls.Add(Me.Button_SaveSpisokTextFile)
        Me.Panel13.Controls.Add(Me.Button_OpenSpisokTextFile)
        Me.Panel13.Controls.Add(Me.Button_AddExcel)
        Me.Panel13.Controls.Add(Me.Button_UdalitALL)
        Me.Panel13.Controls.Add(Me.Option_AllStroki)
        Me.Panel13.Controls.Add(Me.Option_OdinStroka)
        Me.Panel13.Name = "Panel13"
        Me.ToolTip1.SetToolTip(Me.Panel13, resources.GetString("Panel13.ToolTip"))
        '
        'Button_SaveSpisokTextFile
        '
        resources.ApplyResources(Me.Button_SaveSpisokTextFile, "Button_SaveSpisokTextFile")
        Me.Button_SaveSpisokTextFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SaveSpisokTextFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SaveSpisokTextFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SaveSpisokTextFile.Name = "Button_SaveSpisokTextFile"
        Me.Button_SaveSpisokTextFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_SaveSpisokTextFile, resources.GetString("Button_SaveSpisokTextFile.ToolTip"))
        Me.Button_SaveSpisokTextFile.UseVisualStyleBackColor = False
        '
        'Button_OpenSpisokTextFile
        '
        resources.ApplyResources(Me.Button_OpenSpisokTextFile, "Button_OpenSpisokTextFile")
        Me.Button_OpenSpisokTextFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OpenSpisokTextFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_OpenSpisokTextFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenSpisokTextFile.Name = "Button_OpenSpisokTextFile"
        Me.Button_OpenSpisokTextFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_OpenSpisokTextFile, resources.GetString("Button_OpenSpisokTextFile.ToolTip"))
        Me.Button_OpenSpisokTextFile.UseVisualStyleBackColor = False
        '
        'Button_AddExcel
        '
        resources.ApplyResources(Me.Button_AddExcel, "Button_AddExcel")
        Me.Button_AddExcel.BackColor = System.Drawing.SystemColors.Control
        Me.Button_AddExcel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.Button_AddExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_AddExcel.Name = "Button_AddExcel"
        Me.ToolTip1.SetToolTip(Me.Button_AddExcel, resources.GetString("Button_AddExcel.ToolTip"))
        Me.Button_AddExcel.UseVisualStyleBackColor = True
        '
        'Button_UdalitALL
        '
        resources.ApplyResources(Me.Button_UdalitALL, "Button_UdalitALL")
        Me.Button_UdalitALL.Name = "Button_UdalitALL"
        Me.ToolTip1.SetToolTip(Me.Button_UdalitALL, resources.GetString("Button_UdalitALL.ToolTip"))
        Me.Button_UdalitALL.UseVisualStyleBackColor = True
        '
        'Option_AllStroki
        '
        resources.ApplyResources(Me.Option_AllStroki, "Option_AllStroki")
        Me.Option_AllStroki.Name = "Option_AllStroki"
        Me.ToolTip1.SetToolTip(Me.Option_AllStroki, resources.GetString("Option_AllStroki.ToolTip"))
        Me.Option_AllStroki.UseVisualStyleBackColor = True
        '
        'Option_OdinStroka
        '
        resources.ApplyResources(Me.Option_OdinStroka, "Option_OdinStroka")
        Me.Option_OdinStroka.Checked = True
        Me.Option_OdinStroka.Name = "Option_OdinStroka"
        Me.Option_OdinStroka.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_OdinStroka, resources.GetString("Option_OdinStroka.ToolTip"))
        Me.Option_OdinStroka.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        resources.ApplyResources(Me.Panel15, "Panel15")
        Me.Panel15.Controls.Add(Me.Check_UseRegex)
        Me.Panel15.Controls.Add(Me.Check_UchitivatRegistr)
        Me.Panel15.Controls.Add(Me.Check_SlovoCeloe)
        Me.Panel15.Name = "Panel15"
        Me.ToolTip1.SetToolTip(Me.Panel15, resources.GetString("Panel15.ToolTip"))
        '
        'Check_UseRegex
        '
        resources.ApplyResources(Me.Check_UseRegex, "Check_UseRegex")
        Me.Check_UseRegex.Name = "Check_UseRegex"
        Me.ToolTip1.SetToolTip(Me.Check_UseRegex, resources.GetString("Check_UseRegex.ToolTip"))
        Me.Check_UseRegex.UseVisualStyleBackColor = True
        '
        'Check_UchitivatRegistr
        '
        resources.ApplyResources(Me.Check_UchitivatRegistr, "Check_UchitivatRegistr")
        Me.Check_UchitivatRegistr.Name = "Check_UchitivatRegistr"
        Me.ToolTip1.SetToolTip(Me.Check_UchitivatRegistr, resources.GetString("Check_UchitivatRegistr.ToolTip"))
        Me.Check_UchitivatRegistr.UseVisualStyleBackColor = True
        '
        'Check_SlovoCeloe
        '
        resources.ApplyResources(Me.Check_SlovoCeloe, "Check_SlovoCeloe")
        Me.Check_SlovoCeloe.Name = "Check_SlovoCeloe"
        Me.ToolTip1.SetToolTip(Me.Check_SlovoCeloe, resources.GetString("Check_SlovoCeloe.ToolTip"))
        Me.Check_SlovoCeloe.UseVisualStyleBackColor = True
        '
        'TabPageScript
        '
        resources.ApplyResources(Me.TabPageScript, "TabPageScript")
        Me.TabPageScript.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageScript.Controls.Add(Me.Panel9)
        Me.TabPageScript.Name = "TabPageScript"
        Me.ToolTip1.SetToolTip(Me.TabPageScript, resources.GetString("TabPageScript.ToolTip"))
        '
        'Panel9
        '
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Controls.Add(Me.TableLayoutPanel9)
        Me.Panel9.Name = "Panel9"
        Me.ToolTip1.SetToolTip(Me.Panel9, resources.GetString("Panel9.ToolTip"))
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.Panel16, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel17, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel18, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel9, resources.GetString("TableLayoutPanel9.ToolTip"))
        '
        'Panel16
        '
        resources.ApplyResources(Me.Panel16, "Panel16")
        Me.Panel16.Controls.Add(Me.MSGImportExcelOK)
        Me.Panel16.Controls.Add(Me.MSGExportExcelOK)
        Me.Panel16.Controls.Add(Me.MSGOpenListTranslator)
        Me.Panel16.Controls.Add(Me.MSGSaveListTranslator)
        Me.Panel16.Controls.Add(Me.TranslatorProgress)
        Me.Panel16.Controls.Add(Me.TranslatorTablica)
        Me.Panel16.Name = "Panel16"
        Me.ToolTip1.SetToolTip(Me.Panel16, resources.GetString("Panel16.ToolTip"))
        '
        'MSGImportExcelOK
        '
        resources.ApplyResources(Me.MSGImportExcelOK, "MSGImportExcelOK")
        Me.MSGImportExcelOK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGImportExcelOK.Name = "MSGImportExcelOK"
        Me.ToolTip1.SetToolTip(Me.MSGImportExcelOK, resources.GetString("MSGImportExcelOK.ToolTip"))
        '
        'MSGExportExcelOK
        '
        resources.ApplyResources(Me.MSGExportExcelOK, "MSGExportExcelOK")
        Me.MSGExportExcelOK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGExportExcelOK.Name = "MSGExportExcelOK"
        Me.ToolTip1.SetToolTip(Me.MSGExportExcelOK, resources.GetString("MSGExportExcelOK.ToolTip"))
        '
        'MSGOpenListTranslator
        '
        resources.ApplyResources(Me.MSGOpenListTranslator, "MSGOpenListTranslator")
        Me.MSGOpenListTranslator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOpenListTranslator.Name = "MSGOpenListTranslator"
        Me.ToolTip1.SetToolTip(Me.MSGOpenListTranslator, resources.GetString("MSGOpenListTranslator.ToolTip"))
        '
        'MSGSaveListTranslator
        '
        resources.ApplyResources(Me.MSGSaveListTranslator, "MSGSaveListTranslator")
        Me.MSGSaveListTranslator.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGSaveListTranslator.Name = "MSGSaveListTranslator"
        Me.ToolTip1.SetToolTip(Me.MSGSaveListTranslator, resources.GetString("MSGSaveListTranslator.ToolTip"))
        '
        'TranslatorProgress
        '
        resources.ApplyResources(Me.TranslatorProgress, "TranslatorProgress")
        Me.TranslatorProgress.Name = "TranslatorProgress"
        Me.ToolTip1.SetToolTip(Me.TranslatorProgress, resources.GetString("TranslatorProgress.ToolTip"))
        '
        'TranslatorTablica
        '
        resources.ApplyResources(Me.TranslatorTablica, "TranslatorTablica")
        Me.TranslatorTablica.AllowUserToAddRows = False
        Me.TranslatorTablica.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TranslatorTablica.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.TranslatorTablica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TranslatorTablica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnTranslatorNomer, Me.ColumnTranslatorObject, Me.ColumnTranslatorHandle, Me.ColumnTranslatorBlock, Me.ColumnTranslatorTag, Me.ColumnTranslatorTEXT})
        Me.TranslatorTablica.EnableHeadersVisualStyles = False
        Me.TranslatorTablica.Name = "TranslatorTablica"
        Me.TranslatorTablica.RowHeadersVisible = False
        Me.ToolTip1.SetToolTip(Me.TranslatorTablica, resources.GetString("TranslatorTablica.ToolTip"))
        '
        'ColumnTranslatorNomer
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        Me.ColumnTranslatorNomer.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.ColumnTranslatorNomer, "ColumnTranslatorNomer")
        Me.ColumnTranslatorNomer.Name = "ColumnTranslatorNomer"
        Me.ColumnTranslatorNomer.ReadOnly = True
        Me.ColumnTranslatorNomer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnTranslatorObject
        '
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.ColumnTranslatorObject.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.ColumnTranslatorObject, "ColumnTranslatorObject")
        Me.ColumnTranslatorObject.Name = "ColumnTranslatorObject"
        Me.ColumnTranslatorObject.ReadOnly = True
        Me.ColumnTranslatorObject.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnTranslatorHandle
        '
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.WindowText
        Me.ColumnTranslatorHandle.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ColumnTranslatorHandle, "ColumnTranslatorHandle")
        Me.ColumnTranslatorHandle.Name = "ColumnTranslatorHandle"
        Me.ColumnTranslatorHandle.ReadOnly = True
        Me.ColumnTranslatorHandle.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnTranslatorBlock
        '
        resources.ApplyResources(Me.ColumnTranslatorBlock, "ColumnTranslatorBlock")
        Me.ColumnTranslatorBlock.Name = "ColumnTranslatorBlock"
        Me.ColumnTranslatorBlock.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnTranslatorTag
        '
        resources.ApplyResources(Me.ColumnTranslatorTag, "ColumnTranslatorTag")
        Me.ColumnTranslatorTag.Name = "ColumnTranslatorTag"
        Me.ColumnTranslatorTag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnTranslatorTEXT
        '
        Me.ColumnTranslatorTEXT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(255, 224, 192)
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnTranslatorTEXT.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.ColumnTranslatorTEXT, "ColumnTranslatorTEXT")
        Me.ColumnTranslatorTEXT.Name = "ColumnTranslatorTEXT"
        Me.ColumnTranslatorTEXT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Panel17
        '
        resources.ApplyResources(Me.Panel17, "Panel17")
        Me.Panel17.Controls.Add(Me.Button_GetViborTextTranslator)
        Me.Panel17.Controls.Add(Me.Label1)
        Me.Panel17.Controls.Add(Me.Button_SetTextTranslator)
        Me.Panel17.Controls.Add(Me.Button_ImportTextTranslator)
        Me.Panel17.Controls.Add(Me.Button_ExportTextTranslator)
        Me.Panel17.Controls.Add(Me.Button_GetAllTextTranslator)
        Me.Panel17.Name = "Panel17"
        Me.ToolTip1.SetToolTip(Me.Panel17, resources.GetString("Panel17.ToolTip"))
        '
        'Button_GetViborTextTranslator
        '
        resources.ApplyResources(Me.Button_GetViborTextTranslator, "Button_GetViborTextTranslator")
        Me.Button_GetViborTextTranslator.Name = "Button_GetViborTextTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_GetViborTextTranslator, resources.GetString("Button_GetViborTextTranslator.ToolTip"))
        Me.Button_GetViborTextTranslator.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Button_SetTextTranslator
        '
        resources.ApplyResources(Me.Button_SetTextTranslator, "Button_SetTextTranslator")
        Me.Button_SetTextTranslator.Name = "Button_SetTextTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_SetTextTranslator, resources.GetString("Button_SetTextTranslator.ToolTip"))
        Me.Button_SetTextTranslator.UseVisualStyleBackColor = True
        '
        'Button_ImportTextTranslator
        '
        resources.ApplyResources(Me.Button_ImportTextTranslator, "Button_ImportTextTranslator")
        Me.Button_ImportTextTranslator.Name = "Button_ImportTextTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_ImportTextTranslator, resources.GetString("Button_ImportTextTranslator.ToolTip"))
        Me.Button_ImportTextTranslator.UseVisualStyleBackColor = True
        '
        'Button_ExportTextTranslator
        '
        resources.ApplyResources(Me.Button_ExportTextTranslator, "Button_ExportTextTranslator")
        Me.Button_ExportTextTranslator.Name = "Button_ExportTextTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_ExportTextTranslator, resources.GetString("Button_ExportTextTranslator.ToolTip"))
        Me.Button_ExportTextTranslator.UseVisualStyleBackColor = True
        '
        'Button_GetAllTextTranslator
        '
        resources.ApplyResources(Me.Button_GetAllTextTranslator, "Button_GetAllTextTranslator")
        Me.Button_GetAllTextTranslator.Name = "Button_GetAllTextTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_GetAllTextTranslator, resources.GetString("Button_GetAllTextTranslator.ToolTip"))
        Me.Button_GetAllTextTranslator.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        resources.ApplyResources(Me.Panel18, "Panel18")
        Me.Panel18.Controls.Add(Me.Button_SaveSpisokTranslatorFile)
        Me.Panel18.Controls.Add(Me.Button_OpenSpisokTranslatorFile)
        Me.Panel18.Controls.Add(Me.Button_UdalitALLTranslator)
        Me.Panel18.Name = "Panel18"
        Me.ToolTip1.SetToolTip(Me.Panel18, resources.GetString("Panel18.ToolTip"))
        '
        'Button_SaveSpisokTranslatorFile
        '
        resources.ApplyResources(Me.Button_SaveSpisokTranslatorFile, "Button_SaveSpisokTranslatorFile")
        Me.Button_SaveSpisokTranslatorFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_SaveSpisokTranslatorFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_SaveSpisokTranslatorFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_SaveSpisokTranslatorFile.Name = "Button_SaveSpisokTranslatorFile"
        Me.Button_SaveSpisokTranslatorFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_SaveSpisokTranslatorFile, resources.GetString("Button_SaveSpisokTranslatorFile.ToolTip"))
        Me.Button_SaveSpisokTranslatorFile.UseVisualStyleBackColor = False
        '
        'Button_OpenSpisokTranslatorFile
        '
        resources.ApplyResources(Me.Button_OpenSpisokTranslatorFile, "Button_OpenSpisokTranslatorFile")
        Me.Button_OpenSpisokTranslatorFile.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OpenSpisokTranslatorFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_OpenSpisokTranslatorFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenSpisokTranslatorFile.Name = "Button_OpenSpisokTranslatorFile"
        Me.Button_OpenSpisokTranslatorFile.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_OpenSpisokTranslatorFile, resources.GetString("Button_OpenSpisokTranslatorFile.ToolTip"))
        Me.Button_OpenSpisokTranslatorFile.UseVisualStyleBackColor = False
        '
        'Button_UdalitALLTranslator
        '
        resources.ApplyResources(Me.Button_UdalitALLTranslator, "Button_UdalitALLTranslator")
        Me.Button_UdalitALLTranslator.Name = "Button_UdalitALLTranslator"
        Me.ToolTip1.SetToolTip(Me.Button_UdalitALLTranslator, resources.GetString("Button_UdalitALLTranslator.ToolTip"))
        Me.Button_UdalitALLTranslator.UseVisualStyleBackColor = True
        '
        'Text_NameLayers
        '
        resources.ApplyResources(Me.Text_NameLayers, "Text_NameLayers")
        Me.Text_NameLayers.Name = "Text_NameLayers"
        Me.ToolTip1.SetToolTip(Me.Text_NameLayers, resources.GetString("Text_NameLayers.ToolTip"))
        '
        'Check_OnlyLayer
        '
        resources.ApplyResources(Me.Check_OnlyLayer, "Check_OnlyLayer")
        Me.Check_OnlyLayer.Name = "Check_OnlyLayer"
        Me.ToolTip1.SetToolTip(Me.Check_OnlyLayer, resources.GetString("Check_OnlyLayer.ToolTip"))
        Me.Check_OnlyLayer.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Controls.Add(Me.Option_AllVkladki)
        Me.Panel8.Controls.Add(Me.Option_OnlyLayouts)
        Me.Panel8.Controls.Add(Me.Text_NameLayouts)
        Me.Panel8.Name = "Panel8"
        Me.ToolTip1.SetToolTip(Me.Panel8, resources.GetString("Panel8.ToolTip"))
        '
        'Option_AllVkladki
        '
        resources.ApplyResources(Me.Option_AllVkladki, "Option_AllVkladki")
        Me.Option_AllVkladki.Checked = True
        Me.Option_AllVkladki.Name = "Option_AllVkladki"
        Me.Option_AllVkladki.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_AllVkladki, resources.GetString("Option_AllVkladki.ToolTip"))
        Me.Option_AllVkladki.UseVisualStyleBackColor = True
        '
        'Option_OnlyLayouts
        '
        resources.ApplyResources(Me.Option_OnlyLayouts, "Option_OnlyLayouts")
        Me.Option_OnlyLayouts.Name = "Option_OnlyLayouts"
        Me.Option_OnlyLayouts.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_OnlyLayouts, resources.GetString("Option_OnlyLayouts.ToolTip"))
        Me.Option_OnlyLayouts.UseVisualStyleBackColor = True
        '
        'Text_NameLayouts
        '
        resources.ApplyResources(Me.Text_NameLayouts, "Text_NameLayouts")
        Me.Text_NameLayouts.Name = "Text_NameLayouts"
        Me.ToolTip1.SetToolTip(Me.Text_NameLayouts, resources.GetString("Text_NameLayouts.ToolTip"))
        '
        'Check_IgnorSloiZablokir
        '
        resources.ApplyResources(Me.Check_IgnorSloiZablokir, "Check_IgnorSloiZablokir")
        Me.Check_IgnorSloiZablokir.Name = "Check_IgnorSloiZablokir"
        Me.ToolTip1.SetToolTip(Me.Check_IgnorSloiZablokir, resources.GetString("Check_IgnorSloiZablokir.ToolTip"))
        Me.Check_IgnorSloiZablokir.UseVisualStyleBackColor = True
        '
        'MSGStopAfterClose
        '
        resources.ApplyResources(Me.MSGStopAfterClose, "MSGStopAfterClose")
        Me.MSGStopAfterClose.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGStopAfterClose.Name = "MSGStopAfterClose"
        Me.ToolTip1.SetToolTip(Me.MSGStopAfterClose, resources.GetString("MSGStopAfterClose.ToolTip"))
        '
        'Check_StopCloseFile
        '
        resources.ApplyResources(Me.Check_StopCloseFile, "Check_StopCloseFile")
        Me.Check_StopCloseFile.Name = "Check_StopCloseFile"
        Me.ToolTip1.SetToolTip(Me.Check_StopCloseFile, resources.GetString("Check_StopCloseFile.ToolTip"))
        Me.Check_StopCloseFile.UseVisualStyleBackColor = True
        '
        'Group_Save
        '
        resources.ApplyResources(Me.Group_Save, "Group_Save")
        Me.Group_Save.Controls.Add(Me.Option_SaveZamenitFile)
        Me.Group_Save.Controls.Add(Me.Check_OpenFolderPosleRun)
        Me.Group_Save.Controls.Add(Me.Text_NameNewPapkaSave)
        Me.Group_Save.Controls.Add(Me.Option_SaveRadomSFailom)
        Me.Group_Save.Controls.Add(Me.Combo_SaveVersia)
        Me.Group_Save.Controls.Add(Me.Option_SaveNewPapkaSave)
        Me.Group_Save.Controls.Add(Me.Text_PutPapkaSaveVPapku)
        Me.Group_Save.Controls.Add(Me.Option_SaveVPapku)
        Me.Group_Save.Controls.Add(Me.Button_ViborSaveVPapku)
        Me.Group_Save.Controls.Add(Me.TXT_SaveAsDWGorDXF)
        Me.Group_Save.Name = "Group_Save"
        Me.Group_Save.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Group_Save, resources.GetString("Group_Save.ToolTip"))
        '
        'Option_SaveZamenitFile
        '
        resources.ApplyResources(Me.Option_SaveZamenitFile, "Option_SaveZamenitFile")
        Me.Option_SaveZamenitFile.Name = "Option_SaveZamenitFile"
        Me.ToolTip1.SetToolTip(Me.Option_SaveZamenitFile, resources.GetString("Option_SaveZamenitFile.ToolTip"))
        Me.Option_SaveZamenitFile.UseVisualStyleBackColor = True
        '
        'Check_OpenFolderPosleRun
        '
        resources.ApplyResources(Me.Check_OpenFolderPosleRun, "Check_OpenFolderPosleRun")
        Me.Check_OpenFolderPosleRun.Name = "Check_OpenFolderPosleRun"
        Me.ToolTip1.SetToolTip(Me.Check_OpenFolderPosleRun, resources.GetString("Check_OpenFolderPosleRun.ToolTip"))
        Me.Check_OpenFolderPosleRun.UseVisualStyleBackColor = True
        '
        'Text_NameNewPapkaSave
        '
        resources.ApplyResources(Me.Text_NameNewPapkaSave, "Text_NameNewPapkaSave")
        Me.Text_NameNewPapkaSave.Name = "Text_NameNewPapkaSave"
        Me.ToolTip1.SetToolTip(Me.Text_NameNewPapkaSave, resources.GetString("Text_NameNewPapkaSave.ToolTip"))
        '
        'Option_SaveRadomSFailom
        '
        resources.ApplyResources(Me.Option_SaveRadomSFailom, "Option_SaveRadomSFailom")
        Me.Option_SaveRadomSFailom.BackColor = System.Drawing.SystemColors.Control
        Me.Option_SaveRadomSFailom.Checked = True
        Me.Option_SaveRadomSFailom.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option_SaveRadomSFailom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_SaveRadomSFailom.Name = "Option_SaveRadomSFailom"
        Me.Option_SaveRadomSFailom.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_SaveRadomSFailom, resources.GetString("Option_SaveRadomSFailom.ToolTip"))
        Me.Option_SaveRadomSFailom.UseVisualStyleBackColor = False
        '
        'Combo_SaveVersia
        '
        resources.ApplyResources(Me.Combo_SaveVersia, "Combo_SaveVersia")
        Me.Combo_SaveVersia.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_SaveVersia.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_SaveVersia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_SaveVersia.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_SaveVersia.Items.AddRange(New Object() {resources.GetString("Combo_SaveVersia.Items"), resources.GetString("Combo_SaveVersia.Items1"), resources.GetString("Combo_SaveVersia.Items2"), resources.GetString("Combo_SaveVersia.Items3"), resources.GetString("Combo_SaveVersia.Items4"), resources.GetString("Combo_SaveVersia.Items5"), resources.GetString("Combo_SaveVersia.Items6"), resources.GetString("Combo_SaveVersia.Items7"), resources.GetString("Combo_SaveVersia.Items8"), resources.GetString("Combo_SaveVersia.Items9"), resources.GetString("Combo_SaveVersia.Items10"), resources.GetString("Combo_SaveVersia.Items11"), resources.GetString("Combo_SaveVersia.Items12"), resources.GetString("Combo_SaveVersia.Items13"), resources.GetString("Combo_SaveVersia.Items14"), resources.GetString("Combo_SaveVersia.Items15"), resources.GetString("Combo_SaveVersia.Items16"), resources.GetString("Combo_SaveVersia.Items17"), resources.GetString("Combo_SaveVersia.Items18"), resources.GetString("Combo_SaveVersia.Items19")})
        Me.Combo_SaveVersia.Name = "Combo_SaveVersia"
        Me.ToolTip1.SetToolTip(Me.Combo_SaveVersia, resources.GetString("Combo_SaveVersia.ToolTip"))
        '
        'Option_SaveNewPapkaSave
        '
        resources.ApplyResources(Me.Option_SaveNewPapkaSave, "Option_SaveNewPapkaSave")
        Me.Option_SaveNewPapkaSave.BackColor = System.Drawing.SystemColors.Control
        Me.Option_SaveNewPapkaSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option_SaveNewPapkaSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_SaveNewPapkaSave.Name = "Option_SaveNewPapkaSave"
        Me.ToolTip1.SetToolTip(Me.Option_SaveNewPapkaSave, resources.GetString("Option_SaveNewPapkaSave.ToolTip"))
        Me.Option_SaveNewPapkaSave.UseVisualStyleBackColor = False
        '
        'Text_PutPapkaSaveVPapku
        '
        resources.ApplyResources(Me.Text_PutPapkaSaveVPapku, "Text_PutPapkaSaveVPapku")
        Me.Text_PutPapkaSaveVPapku.Name = "Text_PutPapkaSaveVPapku"
        Me.ToolTip1.SetToolTip(Me.Text_PutPapkaSaveVPapku, resources.GetString("Text_PutPapkaSaveVPapku.ToolTip"))
        '
        'Option_SaveVPapku
        '
        resources.ApplyResources(Me.Option_SaveVPapku, "Option_SaveVPapku")
        Me.Option_SaveVPapku.BackColor = System.Drawing.SystemColors.Control
        Me.Option_SaveVPapku.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option_SaveVPapku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option_SaveVPapku.Name = "Option_SaveVPapku"
        Me.ToolTip1.SetToolTip(Me.Option_SaveVPapku, resources.GetString("Option_SaveVPapku.ToolTip"))
        Me.Option_SaveVPapku.UseVisualStyleBackColor = False
        '
        'Button_ViborSaveVPapku
        '
        resources.ApplyResources(Me.Button_ViborSaveVPapku, "Button_ViborSaveVPapku")
        Me.Button_ViborSaveVPapku.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ViborSaveVPapku.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_ViborSaveVPapku.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ViborSaveVPapku.Name = "Button_ViborSaveVPapku"
        Me.ToolTip1.SetToolTip(Me.Button_ViborSaveVPapku, resources.GetString("Button_ViborSaveVPapku.ToolTip"))
        Me.Button_ViborSaveVPapku.UseVisualStyleBackColor = False
        '
        'TXT_SaveAsDWGorDXF
        '
        resources.ApplyResources(Me.TXT_SaveAsDWGorDXF, "TXT_SaveAsDWGorDXF")
        Me.TXT_SaveAsDWGorDXF.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_SaveAsDWGorDXF.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_SaveAsDWGorDXF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_SaveAsDWGorDXF.Name = "TXT_SaveAsDWGorDXF"
        Me.ToolTip1.SetToolTip(Me.TXT_SaveAsDWGorDXF, resources.GetString("TXT_SaveAsDWGorDXF.ToolTip"))
        '
        'Check_ClosePosleStart
        '
        resources.ApplyResources(Me.Check_ClosePosleStart, "Check_ClosePosleStart")
        Me.Check_ClosePosleStart.Checked = True
        Me.Check_ClosePosleStart.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_ClosePosleStart.Name = "Check_ClosePosleStart"
        Me.ToolTip1.SetToolTip(Me.Check_ClosePosleStart, resources.GetString("Check_ClosePosleStart.ToolTip"))
        Me.Check_ClosePosleStart.UseVisualStyleBackColor = True
        '
        'Button_Prervat
        '
        resources.ApplyResources(Me.Button_Prervat, "Button_Prervat")
        Me.Button_Prervat.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Prervat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Prervat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Prervat.Name = "Button_Prervat"
        Me.ToolTip1.SetToolTip(Me.Button_Prervat, resources.GetString("Button_Prervat.ToolTip"))
        Me.Button_Prervat.UseVisualStyleBackColor = False
        '
        'Button_Start
        '
        resources.ApplyResources(Me.Button_Start, "Button_Start")
        Me.Button_Start.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Start.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Start.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Start.Name = "Button_Start"
        Me.ToolTip1.SetToolTip(Me.Button_Start, resources.GetString("Button_Start.ToolTip"))
        Me.Button_Start.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel1, resources.GetString("TableLayoutPanel1.ToolTip"))
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel2.Controls.Add(Me.FileProgress, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel2, resources.GetString("TableLayoutPanel2.ToolTip"))
        '
        'Panel5
        '
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Controls.Add(Me.Combo_VersiaCAD)
        Me.Panel5.Controls.Add(Me.Combo_NomerAutoCAD)
        Me.Panel5.Controls.Add(Me.TXT_VersiaCAD)
        Me.Panel5.Name = "Panel5"
        Me.ToolTip1.SetToolTip(Me.Panel5, resources.GetString("Panel5.ToolTip"))
        '
        'Combo_VersiaCAD
        '
        resources.ApplyResources(Me.Combo_VersiaCAD, "Combo_VersiaCAD")
        Me.Combo_VersiaCAD.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_VersiaCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_VersiaCAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_VersiaCAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_VersiaCAD.Items.AddRange(New Object() {resources.GetString("Combo_VersiaCAD.Items"), resources.GetString("Combo_VersiaCAD.Items1"), resources.GetString("Combo_VersiaCAD.Items2"), resources.GetString("Combo_VersiaCAD.Items3"), resources.GetString("Combo_VersiaCAD.Items4"), resources.GetString("Combo_VersiaCAD.Items5"), resources.GetString("Combo_VersiaCAD.Items6")})
        Me.Combo_VersiaCAD.Name = "Combo_VersiaCAD"
        Me.ToolTip1.SetToolTip(Me.Combo_VersiaCAD, resources.GetString("Combo_VersiaCAD.ToolTip"))
        '
        'Combo_NomerAutoCAD
        '
        resources.ApplyResources(Me.Combo_NomerAutoCAD, "Combo_NomerAutoCAD")
        Me.Combo_NomerAutoCAD.BackColor = System.Drawing.SystemColors.Window
        Me.Combo_NomerAutoCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.Combo_NomerAutoCAD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_NomerAutoCAD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_NomerAutoCAD.Items.AddRange(New Object() {resources.GetString("Combo_NomerAutoCAD.Items"), resources.GetString("Combo_NomerAutoCAD.Items1"), resources.GetString("Combo_NomerAutoCAD.Items2"), resources.GetString("Combo_NomerAutoCAD.Items3"), resources.GetString("Combo_NomerAutoCAD.Items4"), resources.GetString("Combo_NomerAutoCAD.Items5"), resources.GetString("Combo_NomerAutoCAD.Items6"), resources.GetString("Combo_NomerAutoCAD.Items7"), resources.GetString("Combo_NomerAutoCAD.Items8"), resources.GetString("Combo_NomerAutoCAD.Items9"), resources.GetString("Combo_NomerAutoCAD.Items10"), resources.GetString("Combo_NomerAutoCAD.Items11"), resources.GetString("Combo_NomerAutoCAD.Items12"), resources.GetString("Combo_NomerAutoCAD.Items13"), resources.GetString("Combo_NomerAutoCAD.Items14"), resources.GetString("Combo_NomerAutoCAD.Items15"), resources.GetString("Combo_NomerAutoCAD.Items16"), resources.GetString("Combo_NomerAutoCAD.Items17"), resources.GetString("Combo_NomerAutoCAD.Items18"), resources.GetString("Combo_NomerAutoCAD.Items19"), resources.GetString("Combo_NomerAutoCAD.Items20"), resources.GetString("Combo_NomerAutoCAD.Items21"), resources.GetString("Combo_NomerAutoCAD.Items22")})
        Me.Combo_NomerAutoCAD.Name = "Combo_NomerAutoCAD"
        Me.ToolTip1.SetToolTip(Me.Combo_NomerAutoCAD, resources.GetString("Combo_NomerAutoCAD.ToolTip"))
        '
        'TXT_VersiaCAD
        '
        resources.ApplyResources(Me.TXT_VersiaCAD, "TXT_VersiaCAD")
        Me.TXT_VersiaCAD.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_VersiaCAD.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_VersiaCAD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_VersiaCAD.Name = "TXT_VersiaCAD"
        Me.ToolTip1.SetToolTip(Me.TXT_VersiaCAD, resources.GetString("TXT_VersiaCAD.ToolTip"))
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel3, resources.GetString("TableLayoutPanel3.ToolTip"))
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel4.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TabViborImport, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_Save, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel14, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel4, resources.GetString("TableLayoutPanel4.ToolTip"))
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Check_NameBlock)
        Me.GroupBox1.Controls.Add(Me.Text_NameBlock)
        Me.GroupBox1.Controls.Add(Me.Check_MnogoStrokText)
        Me.GroupBox1.Controls.Add(Me.Check_VnutriBlock)
        Me.GroupBox1.Controls.Add(Me.Check_VinoskiText)
        Me.GroupBox1.Controls.Add(Me.Check_TabliciText)
        Me.GroupBox1.Controls.Add(Me.Check_RazmeriText)
        Me.GroupBox1.Controls.Add(Me.Check_AtributiText)
        Me.GroupBox1.Controls.Add(Me.Check_OdnoStrokText)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'Check_NameBlock
        '
        resources.ApplyResources(Me.Check_NameBlock, "Check_NameBlock")
        Me.Check_NameBlock.Name = "Check_NameBlock"
        Me.ToolTip1.SetToolTip(Me.Check_NameBlock, resources.GetString("Check_NameBlock.ToolTip"))
        Me.Check_NameBlock.UseVisualStyleBackColor = True
        '
        'Text_NameBlock
        '
        resources.ApplyResources(Me.Text_NameBlock, "Text_NameBlock")
        Me.Text_NameBlock.Name = "Text_NameBlock"
        Me.ToolTip1.SetToolTip(Me.Text_NameBlock, resources.GetString("Text_NameBlock.ToolTip"))
        '
        'Check_MnogoStrokText
        '
        resources.ApplyResources(Me.Check_MnogoStrokText, "Check_MnogoStrokText")
        Me.Check_MnogoStrokText.Checked = True
        Me.Check_MnogoStrokText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_MnogoStrokText.Name = "Check_MnogoStrokText"
        Me.ToolTip1.SetToolTip(Me.Check_MnogoStrokText, resources.GetString("Check_MnogoStrokText.ToolTip"))
        Me.Check_MnogoStrokText.UseVisualStyleBackColor = True
        '
        'Check_VnutriBlock
        '
        resources.ApplyResources(Me.Check_VnutriBlock, "Check_VnutriBlock")
        Me.Check_VnutriBlock.Name = "Check_VnutriBlock"
        Me.ToolTip1.SetToolTip(Me.Check_VnutriBlock, resources.GetString("Check_VnutriBlock.ToolTip"))
        Me.Check_VnutriBlock.UseVisualStyleBackColor = True
        '
        'Check_VinoskiText
        '
        resources.ApplyResources(Me.Check_VinoskiText, "Check_VinoskiText")
        Me.Check_VinoskiText.Name = "Check_VinoskiText"
        Me.ToolTip1.SetToolTip(Me.Check_VinoskiText, resources.GetString("Check_VinoskiText.ToolTip"))
        Me.Check_VinoskiText.UseVisualStyleBackColor = True
        '
        'Check_TabliciText
        '
        resources.ApplyResources(Me.Check_TabliciText, "Check_TabliciText")
        Me.Check_TabliciText.Name = "Check_TabliciText"
        Me.ToolTip1.SetToolTip(Me.Check_TabliciText, resources.GetString("Check_TabliciText.ToolTip"))
        Me.Check_TabliciText.UseVisualStyleBackColor = True
        '
        'Check_RazmeriText
        '
        resources.ApplyResources(Me.Check_RazmeriText, "Check_RazmeriText")
        Me.Check_RazmeriText.Name = "Check_RazmeriText"
        Me.ToolTip1.SetToolTip(Me.Check_RazmeriText, resources.GetString("Check_RazmeriText.ToolTip"))
        Me.Check_RazmeriText.UseVisualStyleBackColor = True
        '
        'Check_AtributiText
        '
        resources.ApplyResources(Me.Check_AtributiText, "Check_AtributiText")
        Me.Check_AtributiText.Name = "Check_AtributiText"
        Me.ToolTip1.SetToolTip(Me.Check_AtributiText, resources.GetString("Check_AtributiText.ToolTip"))
        Me.Check_AtributiText.UseVisualStyleBackColor = True
        '
        'Check_OdnoStrokText
        '
        resources.ApplyResources(Me.Check_OdnoStrokText, "Check_OdnoStrokText")
        Me.Check_OdnoStrokText.Checked = True
        Me.Check_OdnoStrokText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_OdnoStrokText.Name = "Check_OdnoStrokText"
        Me.ToolTip1.SetToolTip(Me.Check_OdnoStrokText, resources.GetString("Check_OdnoStrokText.ToolTip"))
        Me.Check_OdnoStrokText.UseVisualStyleBackColor = True
        '
        'Panel_Save
        '
        resources.ApplyResources(Me.Panel_Save, "Panel_Save")
        Me.Panel_Save.Controls.Add(Me.Group_Save)
        Me.Panel_Save.Controls.Add(Me.Button_Prervat)
        Me.Panel_Save.Controls.Add(Me.Button_Start)
        Me.Panel_Save.Name = "Panel_Save"
        Me.ToolTip1.SetToolTip(Me.Panel_Save, resources.GetString("Panel_Save.ToolTip"))
        '
        'Panel14
        '
        resources.ApplyResources(Me.Panel14, "Panel14")
        Me.Panel14.Controls.Add(Me.Text_NameLayers)
        Me.Panel14.Controls.Add(Me.Check_IgnorSloiZablokir)
        Me.Panel14.Controls.Add(Me.Panel8)
        Me.Panel14.Controls.Add(Me.Check_OnlyLayer)
        Me.Panel14.Name = "Panel14"
        Me.ToolTip1.SetToolTip(Me.Panel14, resources.GetString("Panel14.ToolTip"))
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel5.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel10, 0, 4)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel11, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel12, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.ToolTip1.SetToolTip(Me.TableLayoutPanel5, resources.GetString("TableLayoutPanel5.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Check_VlozeniiPapki)
        Me.Panel2.Controls.Add(Me.Button_DeleteAll)
        Me.Panel2.Controls.Add(Me.Button_DobavitPapku)
        Me.Panel2.Controls.Add(Me.Button_VibratFaili)
        Me.Panel2.Controls.Add(Me.Group_KnopkiTablici)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.Check_TablStart)
        Me.Panel3.Controls.Add(Me.TXT_TablStart)
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel2)
        Me.Panel3.Controls.Add(Me.TXT_TablTolkoName)
        Me.Panel3.Controls.Add(Me.TXT_TablNomer)
        Me.Panel3.Controls.Add(Me.TXT_TablPut)
        Me.Panel3.Controls.Add(Me.TXT_TablName)
        Me.Panel3.Controls.Add(Me.Tablica)
        Me.Panel3.Name = "Panel3"
        Me.ToolTip1.SetToolTip(Me.Panel3, resources.GetString("Panel3.ToolTip"))
        '
        'Check_TablStart
        '
        resources.ApplyResources(Me.Check_TablStart, "Check_TablStart")
        Me.Check_TablStart.Name = "Check_TablStart"
        Me.ToolTip1.SetToolTip(Me.Check_TablStart, resources.GetString("Check_TablStart.ToolTip"))
        Me.Check_TablStart.UseVisualStyleBackColor = True
        '
        'TXT_TablStart
        '
        resources.ApplyResources(Me.TXT_TablStart, "TXT_TablStart")
        Me.TXT_TablStart.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_TablStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_TablStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_TablStart.Name = "TXT_TablStart"
        Me.ToolTip1.SetToolTip(Me.TXT_TablStart, resources.GetString("TXT_TablStart.ToolTip"))
        '
        'FlowLayoutPanel2
        '
        resources.ApplyResources(Me.FlowLayoutPanel2, "FlowLayoutPanel2")
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGCadNotOpen)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGOpenCAD)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNotPosibleOpen)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGOkOpenCAD)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNotOpenDrawing)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGChekNewVersion)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGEstNewVersion)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGOpenSite)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGIsklucheniCopyFile)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNotPosibleOpenFile)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGProcessCompleted)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNotFileProcess)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGProcessPrervan)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGSaveListFile)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGOpenListFile)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGprochitano)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGStopAfterClose)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGSozdatProfil)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGInterNameProfil)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNoDeleteProfil)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGDeleteProfil)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGZamenitProfil)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNotFoundFolderLog)
        Me.FlowLayoutPanel2.Controls.Add(Me.MSGNetVsehRun)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.ToolTip1.SetToolTip(Me.FlowLayoutPanel2, resources.GetString("FlowLayoutPanel2.ToolTip"))
        '
        'MSGCadNotOpen
        '
        resources.ApplyResources(Me.MSGCadNotOpen, "MSGCadNotOpen")
        Me.MSGCadNotOpen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGCadNotOpen.Name = "MSGCadNotOpen"
        Me.ToolTip1.SetToolTip(Me.MSGCadNotOpen, resources.GetString("MSGCadNotOpen.ToolTip"))
        '
        'MSGOpenCAD
        '
        resources.ApplyResources(Me.MSGOpenCAD, "MSGOpenCAD")
        Me.MSGOpenCAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOpenCAD.Name = "MSGOpenCAD"
        Me.ToolTip1.SetToolTip(Me.MSGOpenCAD, resources.GetString("MSGOpenCAD.ToolTip"))
        '
        'MSGNotPosibleOpen
        '
        resources.ApplyResources(Me.MSGNotPosibleOpen, "MSGNotPosibleOpen")
        Me.MSGNotPosibleOpen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotPosibleOpen.Name = "MSGNotPosibleOpen"
        Me.ToolTip1.SetToolTip(Me.MSGNotPosibleOpen, resources.GetString("MSGNotPosibleOpen.ToolTip"))
        '
        'MSGOkOpenCAD
        '
        resources.ApplyResources(Me.MSGOkOpenCAD, "MSGOkOpenCAD")
        Me.MSGOkOpenCAD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOkOpenCAD.Name = "MSGOkOpenCAD"
        Me.ToolTip1.SetToolTip(Me.MSGOkOpenCAD, resources.GetString("MSGOkOpenCAD.ToolTip"))
        '
        'MSGNotOpenDrawing
        '
        resources.ApplyResources(Me.MSGNotOpenDrawing, "MSGNotOpenDrawing")
        Me.MSGNotOpenDrawing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotOpenDrawing.Name = "MSGNotOpenDrawing"
        Me.ToolTip1.SetToolTip(Me.MSGNotOpenDrawing, resources.GetString("MSGNotOpenDrawing.ToolTip"))
        '
        'MSGChekNewVersion
        '
        resources.ApplyResources(Me.MSGChekNewVersion, "MSGChekNewVersion")
        Me.MSGChekNewVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGChekNewVersion.Name = "MSGChekNewVersion"
        Me.ToolTip1.SetToolTip(Me.MSGChekNewVersion, resources.GetString("MSGChekNewVersion.ToolTip"))
        '
        'MSGEstNewVersion
        '
        resources.ApplyResources(Me.MSGEstNewVersion, "MSGEstNewVersion")
        Me.MSGEstNewVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGEstNewVersion.Name = "MSGEstNewVersion"
        Me.ToolTip1.SetToolTip(Me.MSGEstNewVersion, resources.GetString("MSGEstNewVersion.ToolTip"))
        '
        'MSGOpenSite
        '
        resources.ApplyResources(Me.MSGOpenSite, "MSGOpenSite")
        Me.MSGOpenSite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOpenSite.Name = "MSGOpenSite"
        Me.ToolTip1.SetToolTip(Me.MSGOpenSite, resources.GetString("MSGOpenSite.ToolTip"))
        '
        'MSGIsklucheniCopyFile
        '
        resources.ApplyResources(Me.MSGIsklucheniCopyFile, "MSGIsklucheniCopyFile")
        Me.MSGIsklucheniCopyFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGIsklucheniCopyFile.Name = "MSGIsklucheniCopyFile"
        Me.ToolTip1.SetToolTip(Me.MSGIsklucheniCopyFile, resources.GetString("MSGIsklucheniCopyFile.ToolTip"))
        '
        'MSGNotPosibleOpenFile
        '
        resources.ApplyResources(Me.MSGNotPosibleOpenFile, "MSGNotPosibleOpenFile")
        Me.MSGNotPosibleOpenFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotPosibleOpenFile.Name = "MSGNotPosibleOpenFile"
        Me.ToolTip1.SetToolTip(Me.MSGNotPosibleOpenFile, resources.GetString("MSGNotPosibleOpenFile.ToolTip"))
        '
        'MSGProcessCompleted
        '
        resources.ApplyResources(Me.MSGProcessCompleted, "MSGProcessCompleted")
        Me.MSGProcessCompleted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGProcessCompleted.Name = "MSGProcessCompleted"
        Me.ToolTip1.SetToolTip(Me.MSGProcessCompleted, resources.GetString("MSGProcessCompleted.ToolTip"))
        '
        'MSGNotFileProcess
        '
        resources.ApplyResources(Me.MSGNotFileProcess, "MSGNotFileProcess")
        Me.MSGNotFileProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotFileProcess.Name = "MSGNotFileProcess"
        Me.ToolTip1.SetToolTip(Me.MSGNotFileProcess, resources.GetString("MSGNotFileProcess.ToolTip"))
        '
        'MSGProcessPrervan
        '
        resources.ApplyResources(Me.MSGProcessPrervan, "MSGProcessPrervan")
        Me.MSGProcessPrervan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGProcessPrervan.Name = "MSGProcessPrervan"
        Me.ToolTip1.SetToolTip(Me.MSGProcessPrervan, resources.GetString("MSGProcessPrervan.ToolTip"))
        '
        'MSGSaveListFile
        '
        resources.ApplyResources(Me.MSGSaveListFile, "MSGSaveListFile")
        Me.MSGSaveListFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGSaveListFile.Name = "MSGSaveListFile"
        Me.ToolTip1.SetToolTip(Me.MSGSaveListFile, resources.GetString("MSGSaveListFile.ToolTip"))
        '
        'MSGOpenListFile
        '
        resources.ApplyResources(Me.MSGOpenListFile, "MSGOpenListFile")
        Me.MSGOpenListFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGOpenListFile.Name = "MSGOpenListFile"
        Me.ToolTip1.SetToolTip(Me.MSGOpenListFile, resources.GetString("MSGOpenListFile.ToolTip"))
        '
        'MSGprochitano
        '
        resources.ApplyResources(Me.MSGprochitano, "MSGprochitano")
        Me.MSGprochitano.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGprochitano.Name = "MSGprochitano"
        Me.ToolTip1.SetToolTip(Me.MSGprochitano, resources.GetString("MSGprochitano.ToolTip"))
        '
        'MSGSozdatProfil
        '
        resources.ApplyResources(Me.MSGSozdatProfil, "MSGSozdatProfil")
        Me.MSGSozdatProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGSozdatProfil.Name = "MSGSozdatProfil"
        Me.ToolTip1.SetToolTip(Me.MSGSozdatProfil, resources.GetString("MSGSozdatProfil.ToolTip"))
        '
        'MSGInterNameProfil
        '
        resources.ApplyResources(Me.MSGInterNameProfil, "MSGInterNameProfil")
        Me.MSGInterNameProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGInterNameProfil.Name = "MSGInterNameProfil"
        Me.ToolTip1.SetToolTip(Me.MSGInterNameProfil, resources.GetString("MSGInterNameProfil.ToolTip"))
        '
        'MSGNoDeleteProfil
        '
        resources.ApplyResources(Me.MSGNoDeleteProfil, "MSGNoDeleteProfil")
        Me.MSGNoDeleteProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNoDeleteProfil.Name = "MSGNoDeleteProfil"
        Me.ToolTip1.SetToolTip(Me.MSGNoDeleteProfil, resources.GetString("MSGNoDeleteProfil.ToolTip"))
        '
        'MSGDeleteProfil
        '
        resources.ApplyResources(Me.MSGDeleteProfil, "MSGDeleteProfil")
        Me.MSGDeleteProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGDeleteProfil.Name = "MSGDeleteProfil"
        Me.ToolTip1.SetToolTip(Me.MSGDeleteProfil, resources.GetString("MSGDeleteProfil.ToolTip"))
        '
        'MSGZamenitProfil
        '
        resources.ApplyResources(Me.MSGZamenitProfil, "MSGZamenitProfil")
        Me.MSGZamenitProfil.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGZamenitProfil.Name = "MSGZamenitProfil"
        Me.ToolTip1.SetToolTip(Me.MSGZamenitProfil, resources.GetString("MSGZamenitProfil.ToolTip"))
        '
        'MSGNotFoundFolderLog
        '
        resources.ApplyResources(Me.MSGNotFoundFolderLog, "MSGNotFoundFolderLog")
        Me.MSGNotFoundFolderLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNotFoundFolderLog.Name = "MSGNotFoundFolderLog"
        Me.ToolTip1.SetToolTip(Me.MSGNotFoundFolderLog, resources.GetString("MSGNotFoundFolderLog.ToolTip"))
        '
        'MSGNetVsehRun
        '
        resources.ApplyResources(Me.MSGNetVsehRun, "MSGNetVsehRun")
        Me.MSGNetVsehRun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGNetVsehRun.Name = "MSGNetVsehRun"
        Me.ToolTip1.SetToolTip(Me.MSGNetVsehRun, resources.GetString("MSGNetVsehRun.ToolTip"))
        '
        'TXT_TablTolkoName
        '
        resources.ApplyResources(Me.TXT_TablTolkoName, "TXT_TablTolkoName")
        Me.TXT_TablTolkoName.BackColor = System.Drawing.SystemColors.Control
        Me.TXT_TablTolkoName.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_TablTolkoName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_TablTolkoName.Name = "TXT_TablTolkoName"
        Me.ToolTip1.SetToolTip(Me.TXT_TablTolkoName, resources.GetString("TXT_TablTolkoName.ToolTip"))
        '
        'Tablica
        '
        resources.ApplyResources(Me.Tablica, "Tablica")
        Me.Tablica.AllowDrop = True
        Me.Tablica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Tablica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Tablica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.Tablica.Name = "Tablica"
        Me.ToolTip1.SetToolTip(Me.Tablica, resources.GetString("Tablica.ToolTip"))
        '
        'Column1
        '
        resources.ApplyResources(Me.Column1, "Column1")
        Me.Column1.Name = "Column1"
        '
        'Panel10
        '
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Controls.Add(Me.Button_OpenFolderLog)
        Me.Panel10.Controls.Add(Me.Button_GetFolderLog)
        Me.Panel10.Controls.Add(Me.Check_LogFolder)
        Me.Panel10.Controls.Add(Me.Text_LogFolder)
        Me.Panel10.Name = "Panel10"
        Me.ToolTip1.SetToolTip(Me.Panel10, resources.GetString("Panel10.ToolTip"))
        '
        'Button_OpenFolderLog
        '
        resources.ApplyResources(Me.Button_OpenFolderLog, "Button_OpenFolderLog")
        Me.Button_OpenFolderLog.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OpenFolderLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_OpenFolderLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenFolderLog.Name = "Button_OpenFolderLog"
        Me.Button_OpenFolderLog.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button_OpenFolderLog, resources.GetString("Button_OpenFolderLog.ToolTip"))
        Me.Button_OpenFolderLog.UseVisualStyleBackColor = False
        '
        'Button_GetFolderLog
        '
        resources.ApplyResources(Me.Button_GetFolderLog, "Button_GetFolderLog")
        Me.Button_GetFolderLog.BackColor = System.Drawing.SystemColors.Control
        Me.Button_GetFolderLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_GetFolderLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_GetFolderLog.Name = "Button_GetFolderLog"
        Me.ToolTip1.SetToolTip(Me.Button_GetFolderLog, resources.GetString("Button_GetFolderLog.ToolTip"))
        Me.Button_GetFolderLog.UseVisualStyleBackColor = False
        '
        'Check_LogFolder
        '
        resources.ApplyResources(Me.Check_LogFolder, "Check_LogFolder")
        Me.Check_LogFolder.Name = "Check_LogFolder"
        Me.ToolTip1.SetToolTip(Me.Check_LogFolder, resources.GetString("Check_LogFolder.ToolTip"))
        Me.Check_LogFolder.UseVisualStyleBackColor = True
        '
        'Text_LogFolder
        '
        resources.ApplyResources(Me.Text_LogFolder, "Text_LogFolder")
        Me.Text_LogFolder.Name = "Text_LogFolder"
        Me.ToolTip1.SetToolTip(Me.Text_LogFolder, resources.GetString("Text_LogFolder.ToolTip"))
        '
        'Panel11
        '
        resources.ApplyResources(Me.Panel11, "Panel11")
        Me.Panel11.Controls.Add(Me.Button_OtmetitInversia)
        Me.Panel11.Controls.Add(Me.Check_StopCloseFile)
        Me.Panel11.Controls.Add(Me.Check_ClosePosleStart)
        Me.Panel11.Controls.Add(Me.Button_NeOtmetitVse)
        Me.Panel11.Controls.Add(Me.Button_OtmetitVse)
        Me.Panel11.Controls.Add(Me.Option_RunOnlyNoCheckFiles)
        Me.Panel11.Controls.Add(Me.Option_RunAllFiles)
        Me.Panel11.Name = "Panel11"
        Me.ToolTip1.SetToolTip(Me.Panel11, resources.GetString("Panel11.ToolTip"))
        '
        'Button_OtmetitInversia
        '
        resources.ApplyResources(Me.Button_OtmetitInversia, "Button_OtmetitInversia")
        Me.Button_OtmetitInversia.Name = "Button_OtmetitInversia"
        Me.ToolTip1.SetToolTip(Me.Button_OtmetitInversia, resources.GetString("Button_OtmetitInversia.ToolTip"))
        Me.Button_OtmetitInversia.UseVisualStyleBackColor = True
        '
        'Button_NeOtmetitVse
        '
        resources.ApplyResources(Me.Button_NeOtmetitVse, "Button_NeOtmetitVse")
        Me.Button_NeOtmetitVse.Name = "Button_NeOtmetitVse"
        Me.ToolTip1.SetToolTip(Me.Button_NeOtmetitVse, resources.GetString("Button_NeOtmetitVse.ToolTip"))
        Me.Button_NeOtmetitVse.UseVisualStyleBackColor = True
        '
        'Button_OtmetitVse
        '
        resources.ApplyResources(Me.Button_OtmetitVse, "Button_OtmetitVse")
        Me.Button_OtmetitVse.Name = "Button_OtmetitVse"
        Me.ToolTip1.SetToolTip(Me.Button_OtmetitVse, resources.GetString("Button_OtmetitVse.ToolTip"))
        Me.Button_OtmetitVse.UseVisualStyleBackColor = True
        '
        'Option_RunOnlyNoCheckFiles
        '
        resources.ApplyResources(Me.Option_RunOnlyNoCheckFiles, "Option_RunOnlyNoCheckFiles")
        Me.Option_RunOnlyNoCheckFiles.Name = "Option_RunOnlyNoCheckFiles"
        Me.ToolTip1.SetToolTip(Me.Option_RunOnlyNoCheckFiles, resources.GetString("Option_RunOnlyNoCheckFiles.ToolTip"))
        Me.Option_RunOnlyNoCheckFiles.UseVisualStyleBackColor = True
        '
        'Option_RunAllFiles
        '
        resources.ApplyResources(Me.Option_RunAllFiles, "Option_RunAllFiles")
        Me.Option_RunAllFiles.Checked = True
        Me.Option_RunAllFiles.Name = "Option_RunAllFiles"
        Me.Option_RunAllFiles.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_RunAllFiles, resources.GetString("Option_RunAllFiles.ToolTip"))
        Me.Option_RunAllFiles.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        resources.ApplyResources(Me.Panel12, "Panel12")
        Me.Panel12.Controls.Add(Me.Option_ViborDoc)
        Me.Panel12.Controls.Add(Me.Option_ActiveDoc)
        Me.Panel12.Name = "Panel12"
        Me.ToolTip1.SetToolTip(Me.Panel12, resources.GetString("Panel12.ToolTip"))
        '
        'Option_ViborDoc
        '
        resources.ApplyResources(Me.Option_ViborDoc, "Option_ViborDoc")
        Me.Option_ViborDoc.Name = "Option_ViborDoc"
        Me.ToolTip1.SetToolTip(Me.Option_ViborDoc, resources.GetString("Option_ViborDoc.ToolTip"))
        Me.Option_ViborDoc.UseVisualStyleBackColor = True
        '
        'Option_ActiveDoc
        '
        resources.ApplyResources(Me.Option_ActiveDoc, "Option_ActiveDoc")
        Me.Option_ActiveDoc.Checked = True
        Me.Option_ActiveDoc.Name = "Option_ActiveDoc"
        Me.Option_ActiveDoc.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Option_ActiveDoc, resources.GetString("Option_ActiveDoc.ToolTip"))
        Me.Option_ActiveDoc.UseVisualStyleBackColor = True
        '
        'ImportMenu
        '
        resources.ApplyResources(Me.ImportMenu, "ImportMenu")
        Me.ImportMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuOption, Me.MnuAbout, Me.MnuLang, Me.MnuLangCombo, Me.MnuExit, Me.MnuProfilCombo, Me.MnuProfil})
        Me.ImportMenu.Name = "ImportMenu"
        Me.ImportMenu.TabStop = True
        Me.ToolTip1.SetToolTip(Me.ImportMenu, resources.GetString("ImportMenu.ToolTip"))
        '
        'MnuOption
        '
        resources.ApplyResources(Me.MnuOption, "MnuOption")
        Me.MnuOption.Name = "MnuOption"
        '
        'MnuAbout
        '
        resources.ApplyResources(Me.MnuAbout, "MnuAbout")
        Me.MnuAbout.Name = "MnuAbout"
        '
        'MnuLang
        '
        resources.ApplyResources(Me.MnuLang, "MnuLang")
        Me.MnuLang.Name = "MnuLang"
        '
        'MnuLangCombo
        '
        resources.ApplyResources(Me.MnuLangCombo, "MnuLangCombo")
        Me.MnuLangCombo.AutoCompleteCustomSource.AddRange(New String() {resources.GetString("MnuLangCombo.AutoCompleteCustomSource"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource1"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource2"), resources.GetString("MnuLangCombo.AutoCompleteCustomSource3")})
        Me.MnuLangCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MnuLangCombo.Items.AddRange(New Object() {resources.GetString("MnuLangCombo.Items"), resources.GetString("MnuLangCombo.Items1"), resources.GetString("MnuLangCombo.Items2"), resources.GetString("MnuLangCombo.Items3"), resources.GetString("MnuLangCombo.Items4"), resources.GetString("MnuLangCombo.Items5"), resources.GetString("MnuLangCombo.Items6"), resources.GetString("MnuLangCombo.Items7"), resources.GetString("MnuLangCombo.Items8"), resources.GetString("MnuLangCombo.Items9"), resources.GetString("MnuLangCombo.Items10"), resources.GetString("MnuLangCombo.Items11"), resources.GetString("MnuLangCombo.Items12"), resources.GetString("MnuLangCombo.Items13")})
        Me.MnuLangCombo.Name = "MnuLangCombo"
        '
        'MnuExit
        '
        resources.ApplyResources(Me.MnuExit, "MnuExit")
        Me.MnuExit.Name = "MnuExit"
        '
        'MnuProfilCombo
        '
        resources.ApplyResources(Me.MnuProfilCombo, "MnuProfilCombo")
        Me.MnuProfilCombo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MnuProfilCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MnuProfilCombo.Items.AddRange(New Object() {resources.GetString("MnuProfilCombo.Items")})
        Me.MnuProfilCombo.Name = "MnuProfilCombo"
        Me.MnuProfilCombo.Sorted = True
        '
        'MnuProfil
        '
        resources.ApplyResources(Me.MnuProfil, "MnuProfil")
        Me.MnuProfil.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.MnuProfil.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuProfilAdd, Me.MnuProfilDelete, Me.ToolStripSeparator1, Me.MnuSaveOkno})
        Me.MnuProfil.Name = "MnuProfil"
        '
        'MnuProfilAdd
        '
        resources.ApplyResources(Me.MnuProfilAdd, "MnuProfilAdd")
        Me.MnuProfilAdd.Name = "MnuProfilAdd"
        '
        'MnuProfilDelete
        '
        resources.ApplyResources(Me.MnuProfilDelete, "MnuProfilDelete")
        Me.MnuProfilDelete.Name = "MnuProfilDelete"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'MnuSaveOkno
        '
        resources.ApplyResources(Me.MnuSaveOkno, "MnuSaveOkno")
        Me.MnuSaveOkno.CheckOnClick = True
        Me.MnuSaveOkno.Name = "MnuSaveOkno"
        '
        'Panel4
        '
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel4.Name = "Panel4"
        Me.ToolTip1.SetToolTip(Me.Panel4, resources.GetString("Panel4.ToolTip"))
        '
        'Menu_TextTablica
        '
        resources.ApplyResources(Me.Menu_TextTablica, "Menu_TextTablica")
        Me.Menu_TextTablica.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Excel, Me.ToolStripSeparator2, Me.Menu_Add, Me.ToolStripSeparator3, Me.Menu_Delete})
        Me.Menu_TextTablica.Name = "ContextMenuStrip1"
        Me.ToolTip1.SetToolTip(Me.Menu_TextTablica, resources.GetString("Menu_TextTablica.ToolTip"))
        '
        'Menu_Excel
        '
        resources.ApplyResources(Me.Menu_Excel, "Menu_Excel")
        Me.Menu_Excel.Name = "Menu_Excel"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Menu_Add
        '
        resources.ApplyResources(Me.Menu_Add, "Menu_Add")
        Me.Menu_Add.Name = "Menu_Add"
        '
        'ToolStripSeparator3
        '
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'Menu_Delete
        '
        resources.ApplyResources(Me.Menu_Delete, "Menu_Delete")
        Me.Menu_Delete.Name = "Menu_Delete"
        '
        'FOknoAutoRep
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ImportMenu)
        Me.Name = "FOknoAutoRep"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Group_KnopkiTablici.ResumeLayout(False)
        Me.Group_KnopkiTablici.PerformLayout()
        Me.TabViborImport.ResumeLayout(False)
        Me.TabPageLisp.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.TextTablica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.TabPageScript.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.TranslatorTablica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Group_Save.ResumeLayout(False)
        Me.Group_Save.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel_Save.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.PerformLayout()
        CType(Me.Tablica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.ImportMenu.ResumeLayout(False)
        Me.ImportMenu.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Menu_TextTablica.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
