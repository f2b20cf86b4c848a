<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOknoOProgramme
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FOknoOProgramme))
        Me.TXT_Name = New System.Windows.Forms.Label()
        Me.TXT_Versia = New System.Windows.Forms.Label()
        Me.Text_Email = New System.Windows.Forms.TextBox()
        Me.TXT_Site = New System.Windows.Forms.Label()
        Me.TXT_EmailRus = New System.Windows.Forms.Label()
        Me.TXT_AboutENG = New System.Windows.Forms.Label()
        Me.TXT_AboutRUS = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Image1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TXT_Name
        '
        resources.ApplyResources(Me.TXT_Name, "TXT_Name")
        Me.TXT_Name.BackColor = System.Drawing.Color.White
        Me.TXT_Name.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TXT_Name.Name = "TXT_Name"
        '
        'TXT_Versia
        '
        resources.ApplyResources(Me.TXT_Versia, "TXT_Versia")
        Me.TXT_Versia.BackColor = System.Drawing.Color.White
        Me.TXT_Versia.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_Versia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_Versia.Name = "TXT_Versia"
        '
        'Text_Email
        '
        Me.Text_Email.AcceptsReturn = True
        resources.ApplyResources(Me.Text_Email, "Text_Email")
        Me.Text_Email.BackColor = System.Drawing.SystemColors.Window
        Me.Text_Email.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Text_Email.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text_Email.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text_Email.Name = "Text_Email"
        '
        'TXT_Site
        '
        resources.ApplyResources(Me.TXT_Site, "TXT_Site")
        Me.TXT_Site.BackColor = System.Drawing.Color.White
        Me.TXT_Site.ForeColor = System.Drawing.Color.Blue
        Me.TXT_Site.Name = "TXT_Site"
        '
        'TXT_EmailRus
        '
        resources.ApplyResources(Me.TXT_EmailRus, "TXT_EmailRus")
        Me.TXT_EmailRus.BackColor = System.Drawing.Color.White
        Me.TXT_EmailRus.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_EmailRus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_EmailRus.Name = "TXT_EmailRus"
        '
        'TXT_AboutENG
        '
        resources.ApplyResources(Me.TXT_AboutENG, "TXT_AboutENG")
        Me.TXT_AboutENG.BackColor = System.Drawing.Color.White
        Me.TXT_AboutENG.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_AboutENG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_AboutENG.Name = "TXT_AboutENG"
        '
        'TXT_AboutRUS
        '
        resources.ApplyResources(Me.TXT_AboutRUS, "TXT_AboutRUS")
        Me.TXT_AboutRUS.BackColor = System.Drawing.Color.White
        Me.TXT_AboutRUS.Cursor = System.Windows.Forms.Cursors.Default
        Me.TXT_AboutRUS.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TXT_AboutRUS.Name = "TXT_AboutRUS"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Image1
        '
        resources.ApplyResources(Me.Image1, "Image1")
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Name = "Image1"
        Me.Image1.TabStop = False
        '
        'FOknoOProgramme
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Text_Email)
        Me.Controls.Add(Me.TXT_Site)
        Me.Controls.Add(Me.TXT_EmailRus)
        Me.Controls.Add(Me.TXT_AboutENG)
        Me.Controls.Add(Me.TXT_AboutRUS)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.TXT_Name)
        Me.Controls.Add(Me.TXT_Versia)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FOknoOProgramme"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents TXT_Name As System.Windows.Forms.Label
    Public WithEvents TXT_Versia As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents Text_Email As Windows.Forms.TextBox
    Public WithEvents TXT_Site As Windows.Forms.Label
    Public WithEvents TXT_EmailRus As Windows.Forms.Label
    Public WithEvents TXT_AboutENG As Windows.Forms.Label
    Public WithEvents TXT_AboutRUS As Windows.Forms.Label
End Class
