' Declares the fields of a designer-generated Windows Forms form: grid columns, a label, a check
' box, a text box, a component container, plus an integer and a rectangle kept as private state.
Option Explicit On

Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FOknoAutoRep
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, Handles clauses can bind to these fields, and assigning a new object to a
    ''' field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents TextColumnNomer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextColumnShto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextColumnShem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextColumnAtribut As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MSGNetVsehRun As System.Windows.Forms.Label
    Friend WithEvents Check_NameBlock As System.Windows.Forms.CheckBox
    Friend WithEvents Text_NameBlock As System.Windows.Forms.TextBox
    Friend WithEvents ColumnTranslatorNomer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTranslatorObject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTranslatorHandle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTranslatorBlock As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTranslatorTag As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnTranslatorTEXT As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Integer fields start at zero until assigned.
    ''' </summary>
    Private OldSelectedTab As Integer
    ''' <summary>
    ''' Rectangle is a structure, so this is never Nothing; it starts at 0,0 with zero width and
    ''' height.
    ''' </summary>
    Private dragRect As System.Drawing.Rectangle

End Class
