' Holds the form's private state, its constructor and its disposal; the constructor builds the
' controls, then marks initialization done.
Partial Public Class FOknoAutoRep
    Inherits System.Windows.Forms.Form

    Private UserFormInitialize As Boolean = False

    Private TextTabColX As New List(Of Integer)
    Private TranslatorTabColX As New List(Of Integer)
    Private colX As New List(Of Integer)
    Private PerenosimStroku As Boolean = False

    ''' <summary>
    ''' Both indexes start at -1, which lies outside any valid list index.
    ''' </summary>
    Private fromIndex As Integer = -1
    Private dragIndex As Integer = -1

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        InitializeComponent()
        ' This flag becomes True only after InitializeComponent returns.
        UserFormInitialize = True
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Running in Finally lets the base form dispose even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
