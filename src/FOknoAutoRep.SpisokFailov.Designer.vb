Partial Class FOknoAutoRep
    Inherits System.Windows.Forms.Form

    Friend WithEvents FileProgress As System.Windows.Forms.ProgressBar
    Public WithEvents Button_DeleteStroka As System.Windows.Forms.Button
    Public WithEvents TXT_TablPut As System.Windows.Forms.Label
    Public WithEvents TXT_TablName As System.Windows.Forms.Label
    Public WithEvents TXT_TablNomer As System.Windows.Forms.Label
    Public WithEvents Check_VlozeniiPapki As System.Windows.Forms.CheckBox
    Public WithEvents Button_DeleteAll As System.Windows.Forms.Button
    Public WithEvents Button_DobavitPapku As System.Windows.Forms.Button
    Public WithEvents Button_VibratFaili As System.Windows.Forms.Button
    Friend WithEvents TabViborImport As System.Windows.Forms.TabControl


    Friend WithEvents Text_NameNewPapkaSave As System.Windows.Forms.TextBox
    Friend WithEvents Option_SaveRadomSFailom As System.Windows.Forms.RadioButton
    Public WithEvents Option_SaveNewPapkaSave As System.Windows.Forms.RadioButton
    Friend WithEvents Text_PutPapkaSaveVPapku As System.Windows.Forms.TextBox
    Public WithEvents Button_ViborSaveVPapku As System.Windows.Forms.Button
    Public WithEvents TXT_SaveAsDWGorDXF As System.Windows.Forms.Label
    Public WithEvents Option_SaveVPapku As System.Windows.Forms.RadioButton
    Public WithEvents Combo_SaveVersia As System.Windows.Forms.ComboBox
    Public WithEvents Button_Prervat As Button
    Public WithEvents Button_Start As Button
    Friend WithEvents Button_UpStroka As Button
    Friend WithEvents Button_DownStroka As Button
    Friend WithEvents Button_FUpStroka As Button
    Friend WithEvents Button_FDownStroka As Button
    Friend WithEvents Group_Save As GroupBox
    Friend WithEvents Group_KnopkiTablici As GroupBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel_Save As Panel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
    Public WithEvents ImportMenu As MenuStrip
    Public WithEvents MnuAbout As ToolStripMenuItem
    Public WithEvents MnuLang As ToolStripMenuItem
    Friend WithEvents MnuLangCombo As ToolStripComboBox
    Public WithEvents MnuExit As ToolStripMenuItem
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Public WithEvents Combo_VersiaCAD As ComboBox
    Public WithEvents Combo_NomerAutoCAD As ComboBox
    Public WithEvents TXT_VersiaCAD As Label
    Friend WithEvents MnuOption As ToolStripMenuItem
    Friend WithEvents Tablica As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents MSGIsklucheniCopyFile As Label
    Public WithEvents TXT_TablTolkoName As Label
    Friend WithEvents FlowLayoutPanel2 As FlowLayoutPanel
    Friend WithEvents MSGCadNotOpen As Label
    Friend WithEvents MSGOpenCAD As Label
    Friend WithEvents MSGNotPosibleOpen As Label
    Friend WithEvents MSGOkOpenCAD As Label
    Friend WithEvents MSGNotOpenDrawing As Label
    Friend WithEvents MSGChekNewVersion As Label
    Friend WithEvents MSGEstNewVersion As Label
End Class
