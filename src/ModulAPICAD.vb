''' <summary>
''' The connection to the CAD program through its automation: the application, its brand and the
''' drawing the replace and translator routines work on.
''' </summary>
Module ModulAPICAD
    Public AppCAD As Object
    Public AppCADMarka As String = ""
    Public AppCADPodklusen As Boolean = False
    Public ThisDrawing As Object

    ''' <summary>
    ''' Connects to the CAD program chosen in Combo_VersiaCAD: a running one first, else a new one.
    ''' Tiho = True connects without telling the user; False shows every outcome. AppCADPodklusen
    ''' is True only when the program answers and has a drawing open.
    ''' </summary>
    Public Sub StartCAD(ByVal Tiho As Boolean)
        On Error Resume Next
        Dim Forma As FOknoAutoRep = FOknoAutoRep
        AppCADPodklusen = False
        AppCADMarka = Forma.Combo_VersiaCAD.Text
        Dim ProgId As String = FunctProgIdCAD()

        AddProgressText(Forma.MSGOpenCAD.Text)
        AppCAD = Nothing
        Dim Zapushen As Boolean = False
        Err.Clear()
        AppCAD = GetObject(, ProgId)
        If AppCAD Is Nothing Then
            Err.Clear()
            AppCAD = CreateObject(ProgId)
            If AppCAD Is Nothing Then
                AddProgressText("")
                If Not Tiho Then MsgBox(Forma.MSGNotPosibleOpen.Text & vbCrLf & ProgId, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, NamePrograma)
                Exit Sub
            End If
            AppCAD.Visible = True
            Zapushen = True
        End If
        OleMessageFilter.Register()

        ' A program started just now is told apart from a running one that has no drawing open.
        Dim Chertez As Object = AppCAD.ActiveDocument
        If Chertez Is Nothing Then
            AddProgressText("")
            If Not Tiho And Zapushen Then MsgBox(Forma.MSGCadNotOpen.Text & vbCrLf & Forma.MSGOkOpenCAD.Text, MsgBoxStyle.Information Or MsgBoxStyle.SystemModal, NamePrograma)
            If Not Tiho And Not Zapushen Then MsgBox(Forma.MSGNotOpenDrawing.Text, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, NamePrograma)
            Exit Sub
        End If
        AddProgressText("")
        AppCADPodklusen = True
    End Sub

    ''' <summary>
    ''' The automation ProgId of the chosen brand. For AutoCAD the first item of Combo_NomerAutoCAD
    ''' means the version-less ProgId; the others end in their version number, e.g. "2021 - 24".
    ''' </summary>
    Private Function FunctProgIdCAD() As String
        Dim Forma As FOknoAutoRep = FOknoAutoRep
        Select Case AppCADMarka
            Case "nanoCAD" : Return "nanoCAD.Application"
            Case "ZWCAD" : Return "ZWCAD.Application"
            Case "BricsCAD" : Return "BricscadApp.AcadApplication"
            Case "GstarCAD" : Return "GCAD.Application"
            Case "ProgeCAD" : Return "ProgeCAD.Application"
            Case "IntelliCAD" : Return "Icad.Application"
        End Select
        If Forma.Combo_NomerAutoCAD.SelectedIndex <= 0 Then Return "AutoCAD.Application"
        Return "AutoCAD.Application." & Trim(Split(Forma.Combo_NomerAutoCAD.Text, "-")(1))
    End Function

    ''' <summary>
    ''' Deletes the drawing's selection set of that name, if there is one, so that
    ''' SelectionSets.Add(name) can't fail.
    ''' </summary>
    Public Sub SubDelSelectionSets(ByVal NameSelectionSets As String)
        On Error Resume Next
        ThisDrawing.SelectionSets.Item(NameSelectionSets).Delete()
    End Sub
End Module
