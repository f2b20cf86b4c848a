<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOknoNastrProgramm
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOknoNastrProgramm))
        Me.Button_ShowNews = New System.Windows.Forms.Button()
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.Check_SaveKoordinatiFOknoAutoRep = New System.Windows.Forms.CheckBox()
        Me.Button_PoUmolsaniu = New System.Windows.Forms.Button()
        Me.MSGsave = New System.Windows.Forms.Label()
        Me.Check_ProverkaObnovlenia = New System.Windows.Forms.CheckBox()
        Me.Check_IgnorDublicatNameFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Check_CreateReservFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_ShowNews
        '
        resources.ApplyResources(Me.Button_ShowNews, "Button_ShowNews")
        Me.Button_ShowNews.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ShowNews.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_ShowNews.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ShowNews.Name = "Button_ShowNews"
        Me.Button_ShowNews.UseVisualStyleBackColor = False
        '
        'Button_Save
        '
        resources.ApplyResources(Me.Button_Save, "Button_Save")
        Me.Button_Save.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Save.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_Save.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.UseVisualStyleBackColor = False
        '
        'Check_SaveKoordinatiFOknoAutoRep
        '
        resources.ApplyResources(Me.Check_SaveKoordinatiFOknoAutoRep, "Check_SaveKoordinatiFOknoAutoRep")
        Me.Check_SaveKoordinatiFOknoAutoRep.BackColor = System.Drawing.SystemColors.Control
        Me.Check_SaveKoordinatiFOknoAutoRep.Checked = True
        Me.Check_SaveKoordinatiFOknoAutoRep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_SaveKoordinatiFOknoAutoRep.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_SaveKoordinatiFOknoAutoRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_SaveKoordinatiFOknoAutoRep.Name = "Check_SaveKoordinatiFOknoAutoRep"
        Me.Check_SaveKoordinatiFOknoAutoRep.UseVisualStyleBackColor = False
        '
        'Button_PoUmolsaniu
        '
        resources.ApplyResources(Me.Button_PoUmolsaniu, "Button_PoUmolsaniu")
        Me.Button_PoUmolsaniu.BackColor = System.Drawing.SystemColors.Control
        Me.Button_PoUmolsaniu.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_PoUmolsaniu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_PoUmolsaniu.Name = "Button_PoUmolsaniu"
        Me.Button_PoUmolsaniu.UseVisualStyleBackColor = False
        '
        'MSGsave
        '
        resources.ApplyResources(Me.MSGsave, "MSGsave")
        Me.MSGsave.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MSGsave.Name = "MSGsave"
        '
        'Check_ProverkaObnovlenia
        '
        resources.ApplyResources(Me.Check_ProverkaObnovlenia, "Check_ProverkaObnovlenia")
        Me.Check_ProverkaObnovlenia.BackColor = System.Drawing.SystemColors.Control
        Me.Check_ProverkaObnovlenia.Checked = True
        Me.Check_ProverkaObnovlenia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_ProverkaObnovlenia.Cursor = System.Windows.Forms.Cursors.Default
        Me.Check_ProverkaObnovlenia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check_ProverkaObnovlenia.Name = "Check_ProverkaObnovlenia"
        Me.Check_ProverkaObnovlenia.UseVisualStyleBackColor = False
        '
        'Check_IgnorDublicatNameFile
        '
        resources.ApplyResources(Me.Check_IgnorDublicatNameFile, "Check_IgnorDublicatNameFile")
        Me.Check_IgnorDublicatNameFile.Checked = True
        Me.Check_IgnorDublicatNameFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_IgnorDublicatNameFile.Name = "Check_IgnorDublicatNameFile"
        Me.Check_IgnorDublicatNameFile.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Check_IgnorDublicatNameFile)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Check_CreateReservFile)
        Me.GroupBox2.Controls.Add(Me.Check_SaveKoordinatiFOknoAutoRep)
        Me.GroupBox2.Controls.Add(Me.Check_ProverkaObnovlenia)
        Me.GroupBox2.Controls.Add(Me.Button_ShowNews)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Check_CreateReservFile
        '
        resources.ApplyResources(Me.Check_CreateReservFile, "Check_CreateReservFile")
        Me.Check_CreateReservFile.Checked = True
        Me.Check_CreateReservFile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_CreateReservFile.Name = "Check_CreateReservFile"
        Me.Check_CreateReservFile.UseVisualStyleBackColor = True
        '
        'FOknoNastrProgramm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button_PoUmolsaniu)
        Me.Controls.Add(Me.MSGsave)
        Me.Controls.Add(Me.Button_Save)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FOknoNastrProgramm"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Button_ShowNews As Button
    Public WithEvents Button_Save As Button
    Public WithEvents Check_SaveKoordinatiFOknoAutoRep As CheckBox
    Public WithEvents Button_PoUmolsaniu As Button
    Friend WithEvents MSGsave As Label
    Public WithEvents Check_ProverkaObnovlenia As CheckBox
    Friend WithEvents Check_IgnorDublicatNameFile As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Check_CreateReservFile As CheckBox
End Class
