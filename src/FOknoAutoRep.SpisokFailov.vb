' Manages the main form's file list grid and the controls around it. The two grid Paint handlers
' continue the grid lines into the empty area below the last row. Tablica takes its column edges
' from colX, which CellPainting fills while the header row is painted. Scrolling clears those
' positions, and a column width change forces a repaint. Rows are sorted in a natural string
' order, a row can be dragged by its first column to a new place, and files dropped from outside
' are added as rows. The move, delete and sort handlers renumber the number column afterwards.
Imports System.Runtime.InteropServices
Partial Public Class FOknoAutoRep
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Paints the area below TranslatorTablica's rows so it looks like more empty grid. headerH ends
  ''' as the column header height plus the height of every row, which is the y where drawing starts;
  ''' a 23-pixel header and three 22-pixel rows give 89. Vertical dotted lines come from
  ''' TranslatorTabColX. Horizontal lines are drawn every 22 pixels from headerH down to the bottom,
  ''' and the first one is solid so it closes the last real row.
  ''' </summary>
  Private Sub TranslatorTablica_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TranslatorTablica.Paint
    On Error Resume Next

    Dim rect As System.Drawing.Rectangle =
              TranslatorTablica.ClientRectangle
    Dim headerH As Integer = 0
    If (TranslatorTablica.ColumnHeadersVisible) Then
      headerH += TranslatorTablica.ColumnHeadersHeight
    End If
    Dim headerW As Integer =
              If(TranslatorTablica.RowHeadersVisible,
              TranslatorTablica.RowHeadersWidth, 0)

    For Each row As DataGridViewRow In TranslatorTablica.Rows
      headerH += row.Height
    Next

    Dim rectH As Integer = rect.Height

    Using bBrush As New SolidBrush(TranslatorTablica.DefaultCellStyle.BackColor)
      e.Graphics.FillRectangle(bBrush,
                          rect.Left + 2,
                          headerH,
                          rect.Right - 4, rectH - headerH - 2)

    End Using

    Using pen As New Pen(TranslatorTablica.GridColor, 1),
              pen2 As New Pen(TranslatorTablica.GridColor, 1)

      pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
      pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

      For i As Integer = 0 To TranslatorTabColX.Count - 1
        e.Graphics.DrawLine(pen,
                            TranslatorTabColX(i) - 1,
                            headerH,
                            TranslatorTabColX(i) - 1, rectH)
      Next

      Dim y As Integer = headerH
      While y < rect.Bottom
        e.Graphics.DrawLine(If(y = headerH, pen2, pen),
                            rect.Left, y, rect.Right, y)
        ' The 22-pixel step is fixed and does not read the grid's row height, so the drawn rows
        ' match real rows only when these are 22 pixels high.
        y += 22
      End While

      ' With row headers shown, one more dotted line at RowHeadersWidth continues the row header's
      ' right edge below the rows.
      If (headerW > 0) Then
        e.Graphics.DrawLine(pen,
                            headerW,
                            headerH, headerW, rectH)
      End If

    End Using
  End Sub

  ''' <summary>
  ''' Scrolling moves the column edges, so the stored positions are dropped before the repaint
  ''' instead of being drawn at their old places.
  ''' </summary>
  Private Sub TranslatorTablica_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles TranslatorTablica.Scroll
    On Error Resume Next
    TranslatorTabColX.Clear()
    TranslatorTablica.Invalidate()
  End Sub
  ''' <summary>
  ''' Forces a full repaint, so the lines below the rows are redrawn after the width change.
  ''' </summary>
  Private Sub TranslatorTablica_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles TranslatorTablica.ColumnWidthChanged
    On Error Resume Next

    TranslatorTablica.Invalidate()

  End Sub

  ''' <summary>
  ''' Records the left x of each column header cell in colX, which Tablica_Paint uses for its
  ''' vertical lines. Header cells are painted left to right, so the list is cleared when the first
  ''' one arrives. That is the row header cell (column index -1) when row headers are visible,
  ''' otherwise column 0. With row headers visible, the row header cell's own x is recorded as well.
  ''' </summary>
  Private Sub Tablica_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles Tablica.CellPainting

    On Error Resume Next
    If (e.RowIndex = -1) Then
      If (e.ColumnIndex = If(Tablica.RowHeadersVisible, -1, 0)) Then
        colX.Clear()
      End If
      colX.Add(e.CellBounds.X)
    End If

  End Sub

  ''' <summary>
  ''' Works like TranslatorTablica_Paint for Tablica, taking its vertical lines from colX as filled
  ''' by Tablica_CellPainting when the header cells were painted.
  ''' </summary>
  Private Sub Tablica_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Tablica.Paint
    On Error Resume Next

    Dim rect As System.Drawing.Rectangle =
              Tablica.ClientRectangle
    Dim headerH As Integer = 0
    If (Tablica.ColumnHeadersVisible) Then
      headerH += Tablica.ColumnHeadersHeight
    End If
    Dim headerW As Integer =
              If(Tablica.RowHeadersVisible,
              Tablica.RowHeadersWidth, 0)

    For Each row As DataGridViewRow In Tablica.Rows
      headerH += row.Height
    Next

    Dim rectH As Integer = rect.Height

    Using bBrush As New SolidBrush(Tablica.DefaultCellStyle.BackColor)
      e.Graphics.FillRectangle(bBrush,
                          rect.Left + 2,
                          headerH,
                          rect.Right - 4, rectH - headerH - 2)
    End Using

    Using pen As New Pen(Tablica.GridColor, 1),
              pen2 As New Pen(Tablica.GridColor, 1)

      pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
      pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid

      For i As Integer = 0 To colX.Count - 1
        e.Graphics.DrawLine(pen,
                            colX(i) - 1,
                            headerH,
                            colX(i) - 1, rectH)

      Next

      Dim y As Integer = headerH
      While y < rect.Bottom
        e.Graphics.DrawLine(If(y = headerH, pen2, pen),
                            rect.Left, y, rect.Right, y)
        y += 22
      End While

      If (headerW > 0) Then
        e.Graphics.DrawLine(pen,
                            headerW,
                            headerH, headerW, rectH)
      End If

    End Using
  End Sub

  ''' <summary>
  ''' Clears colX before the repaint, so only positions recorded at the new scroll offset are drawn.
  ''' </summary>
  Private Sub Tablica_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Tablica.Scroll
    On Error Resume Next
    colX.Clear()
    Tablica.Invalidate()
  End Sub
  Private Sub Tablica_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles Tablica.ColumnWidthChanged
    On Error Resume Next

    Tablica.Invalidate()

  End Sub
  ''' <summary>
  ''' Compares the cell text with StrCmpLogicalW, which compares runs of digits by their numeric
  ''' value: "file2" sorts before "file10", where plain text order would put it after. Setting
  ''' Handled keeps the grid's default comparison from replacing this result.
  ''' </summary>
  Private Sub TablicaFile_SortCompare(sender As Object, e As DataGridViewSortCompareEventArgs) Handles Tablica.SortCompare
    On Error Resume Next
    e.SortResult = StrCmpLogicalW(e.CellValue1.ToString, e.CellValue2.ToString)
    e.Handled = True

    SubPereNumerovatStolbec(Tablica, StolbecNomer)

  End Sub
  ''' <summary>
  ''' Mono's grid sorts by plain text without raising SortCompare, so the rows are put in the same
  ''' natural order here once the grid has sorted them, and renumbered.
  ''' </summary>
  Private Sub TablicaFile_Sorted(sender As Object, e As EventArgs) Handles Tablica.Sorted
    On Error Resume Next
    ' Napravlenie is 1 for ascending and -1 for descending. Multiplying the comparison by it flips
    ' which pair of neighbours counts as out of order.
    Dim Stolbec As Integer = Tablica.SortedColumn.Index
    Dim Napravlenie As Integer = If(Tablica.SortOrder = SortOrder.Descending, -1, 1)
    ' Insertion sort over the rows the grid has already ordered: each row moves up while the row
    ' above compares greater. Ascending "a10" above "a2" compares positive, so "a2" moves up. CStr
    ' turns an empty cell into "", which sorts first when ascending.
    For i As Integer = 1 To Tablica.Rows.Count - 1
      Dim j As Integer = i
      Do While j > 0 AndAlso Napravlenie * StrCmpLogicalW(CStr(Tablica.Item(Stolbec, j - 1).Value), CStr(Tablica.Item(Stolbec, j).Value)) > 0
        Dim Stroka As DataGridViewRow = Tablica.Rows(j)
        ' The row is removed before it is inserted at j - 1 because a row cannot belong to the
        ' grid twice; together the two calls swap it with its upper neighbour.
        Tablica.Rows.Remove(Stroka)
        Tablica.Rows.Insert(j - 1, Stroka)
        j -= 1
      Loop
    Next
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub
  Private Sub TablicaFile_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Tablica.CellClick
    On Error Resume Next
    If Tablica.Rows.Count = 0 Then
    End If
  End Sub

  Private Sub TablicaFile_DragDrop(sender As Object, e As DragEventArgs) Handles Tablica.DragDrop
    On Error Resume Next
    ' Files dragged from the shell arrive as a string array of paths. After they are added, the
    ' row-move check below finds no DataGridViewRow data and moves nothing.
    If e.Data.GetDataPresent(DataFormats.FileDrop) Then
      Dim FilesList As String() = e.Data.GetData(DataFormats.FileDrop)
      SubTablDobavitFileDrop(FilesList)
    End If

    'Get the index of the item the mouse is below.
    Dim clientPoint = Tablica.PointToClient(New Point(e.X, e.Y))
    ' HitTest gives -1 when the drop point is not on a data row, such as below the last row or on
    ' the column header, and then no row is moved.
    dragIndex = Tablica.HitTest(clientPoint.X, clientPoint.Y).RowIndex

    If (dragIndex > -1) Then

      'If the drag operation was a move then remove and insert the row.
      If e.Effect = DragDropEffects.Move And e.Data.GetDataPresent(GetType(DataGridViewRow)) Then
        Dim rowToMove As DataGridViewRow = e.Data.GetData(GetType(DataGridViewRow))
        ' rowToMove is the row MouseMove passed to DoDragDrop from fromIndex, so it is removed
        ' there first. Removal shifts the later rows up by one. Dragging row 1 onto row 3 of five
        ' therefore puts it just after the old row 3, while dragging row 3 onto row 0 puts it
        ' before row 0.
        Tablica.Rows.RemoveAt(fromIndex)
        Tablica.Rows.Insert(dragIndex, rowToMove)
        ' Puts the current cell on the moved row so the selection follows it.
        Tablica.CurrentCell = Tablica.Rows(dragIndex).Cells(StolbecNomer)
      End If
    Else

    End If
    ' Clears the grab flag, so a later mouse move cannot start another drag without a new press on
    ' the first column.
    PerenosimStroku = False
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub

  ''' <summary>
  ''' Every drag over the grid gets the Move effect, which DragDrop checks before it moves a row;
  ''' dropped files are accepted the same way.
  ''' </summary>
  Private Sub TablicaFile_DragOver(sender As Object, e As DragEventArgs) Handles Tablica.DragOver
    On Error Resume Next
    e.Effect = DragDropEffects.Move
  End Sub

  Private Sub TablicaFile_MouseDown(sender As Object, e As MouseEventArgs) Handles Tablica.MouseDown
    On Error Resume Next
    fromIndex = Tablica.HitTest(e.X, e.Y).RowIndex
    If fromIndex > -1 Then
      Dim dragSize As Size =
                SystemInformation.DragSize
      ' dragRect is a SystemInformation.DragSize box centred on the press. A 4 by 4 drag size and
      ' a press at (100, 50) give x 98 to 101 and y 48 to 51, and the drag starts only once the
      ' pointer leaves that box.
      dragRect = New Rectangle(New Point(e.X - (dragSize.Width / 2),
                           e.Y - (dragSize.Height / 2)), dragSize)
    Else
      ' An empty rectangle marks a press outside any row, and MouseMove starts no drag for it.
      dragRect = Rectangle.Empty
    End If

    ' Only a press whose x is within column 0's width arms a row move, so the first column works
    ' as the grab handle and presses elsewhere keep normal selection.
    If e.X < Tablica.Columns(0).Width Then
      PerenosimStroku = True
    Else
      PerenosimStroku = False
    End If
  End Sub

  ''' <summary>
  ''' DoDragDrop does not return until the drop finishes or is cancelled, and Tablica_DragDrop runs
  ''' while it waits.
  ''' </summary>
  Private Sub TablicaFile_MouseMove(sender As Object, e As MouseEventArgs) Handles Tablica.MouseMove
    On Error Resume Next
    If (e.Button And MouseButtons.Left) =
        MouseButtons.Left Then
      If PerenosimStroku Then
        'the mouse has moved from the mouse down location.
        If dragRect <> Rectangle.Empty AndAlso
            Not dragRect.Contains(e.X, e.Y) Then

          'Proceed with the drag-and-drop, passing in the row.
          Tablica.DoDragDrop(Tablica.Rows(fromIndex), DragDropEffects.Move)

        End If
      End If
    End If
  End Sub

  Private Sub Button_OpenSpisokFile_Click(sender As Object, e As EventArgs) Handles Button_OpenSpisokFile.Click
    On Error Resume Next
    SubOpenSpisok()
  End Sub

  Private Sub Button_SaveSpisokFile_Click(sender As Object, e As EventArgs) Handles Button_SaveSpisokFile.Click
    On Error Resume Next
    SubSaveSpisok()
  End Sub


  Private Sub Button_DeleteStroka_Click(sender As Object, e As EventArgs) Handles Button_DeleteStroka.Click
    On Error Resume Next
    SubDeleteRows(Tablica)
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub

  Private Sub Button_UpStroka_Click(sender As Object, e As EventArgs) Handles Button_UpStroka.Click
    On Error Resume Next
    SubUpRows(Tablica)
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub

  Private Sub Button_DownStroka_Click(sender As Object, e As EventArgs) Handles Button_DownStroka.Click
    On Error Resume Next
    SubDownRows(Tablica)
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub

  Private Sub Button_FUpStroka_Click(sender As Object, e As EventArgs) Handles Button_FUpStroka.Click
    On Error Resume Next
    SubFullUpRows(Tablica)
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub

  Private Sub Button_FDownStroka_Click(sender As Object, e As EventArgs) Handles Button_FDownStroka.Click
    On Error Resume Next
    SubFullDownRows(Tablica)
    SubPereNumerovatStolbec(Tablica, StolbecNomer)
  End Sub
  Private Sub Button_OtmetitVse_Click(sender As Object, e As EventArgs) Handles Button_OtmetitVse.Click
    On Error Resume Next
    SubOtmetitGalochki(True)

  End Sub

  Private Sub Button_NeOtmetitVse_Click(sender As Object, e As EventArgs) Handles Button_NeOtmetitVse.Click
    On Error Resume Next
    SubOtmetitGalochki(False)
  End Sub

  Private Sub Button_OtmetitInversia_Click(sender As Object, e As EventArgs) Handles Button_OtmetitInversia.Click
    On Error Resume Next
    SubOtmetitInversia()
  End Sub


  ''' <summary>
  ''' Once files are added, rows with the same full path are removed, but only while the option on
  ''' the settings form is checked.
  ''' </summary>
  Private Sub Button_VibratFaili_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_VibratFaili.Click
    On Error Resume Next
    SubTablDobavitFaili()
    If FOknoNastrProgramm.Check_IgnorDublicatNameFile.CheckState = CheckState.Checked Then
      SubPoiskDublikatovTablNameFile()
    End If
  End Sub

  Private Sub Button_DobavitPapku_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_DobavitPapku.Click
    On Error Resume Next
    SubPoluchitVseFailiVPapke()
    If FOknoNastrProgramm.Check_IgnorDublicatNameFile.CheckState = CheckState.Checked Then
      SubPoiskDublikatovTablNameFile()
    End If
  End Sub

  Private Sub Button_DeleteAll_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_DeleteAll.Click
    On Error Resume Next
    Tablica.Rows.Clear()
  End Sub

  Private Sub Button_Start_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_Start.Click
    On Error Resume Next
    SubZapuskReplace()
  End Sub

  Private Sub Button_Prervat_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_Prervat.Click
    On Error Resume Next
    ' Sets the shared PrervatObrabotka flag, and the two DoEvents calls let queued window messages
    ' be handled at once.
    PrervatObrabotka = True
    Application.DoEvents()
    Application.DoEvents()
  End Sub

  ''' <summary>
  ''' One handler serves all four save-destination radio buttons. Changes made before
  ''' UserFormInitialize is True are ignored. After that, every input is disabled first and only the
  ''' selected option's inputs are enabled again, so switching options leaves no earlier input
  ''' enabled.
  ''' </summary>
  Private Sub OptionSaveKuda(sender As Object, e As EventArgs) Handles Option_SaveZamenitFile.CheckedChanged,
                                                                      Option_SaveVPapku.CheckedChanged,
                                                                      Option_SaveNewPapkaSave.CheckedChanged,
                                                                      Option_SaveRadomSFailom.CheckedChanged
    On Error Resume Next

    If UserFormInitialize = False Then Exit Sub

    Text_PutPapkaSaveVPapku.Enabled = False
    Button_ViborSaveVPapku.Enabled = False
    Text_NameNewPapkaSave.Enabled = False
    If Option_SaveVPapku.Checked = True Then
      Text_PutPapkaSaveVPapku.Enabled = True
      Button_ViborSaveVPapku.Enabled = True
    End If
    If Option_SaveNewPapkaSave.Checked = True Then
      Text_NameNewPapkaSave.Enabled = True
    End If

  End Sub

  Private Sub Button_ViborSaveKuda_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles Button_ViborSaveVPapku.Click
    On Error Resume Next
    Dim start_path As String = Text_PutPapkaSaveVPapku.Text
    Dim ret As String
    ' The dialog opens at the current text only if that folder exists, otherwise at an empty start
    ' path. An empty FileName on return leaves the text box unchanged.
    If System.IO.Directory.Exists(start_path) Then
      ret = start_path
    Else
      ret = ""

    End If
    ret = ClassFolderSelectDialog.Show(Me.Handle, ret, "Select a folder").FileName

    If ret = "" Then Exit Sub

    Text_PutPapkaSaveVPapku.Text = ret
  End Sub

  Private Sub Button_GetFolderLog_Click(sender As Object, e As EventArgs) Handles Button_GetFolderLog.Click
    On Error Resume Next
    Dim start_path As String = Text_LogFolder.Text
    ' Same pattern as the save-folder button: a missing folder is replaced by an empty start path,
    ' and an empty result changes nothing.
    If Not System.IO.Directory.Exists(start_path) Then
      start_path = ""
    End If

    Dim ret As String = ClassFolderSelectDialog.Show(Me.Handle, start_path, "Select a folder").FileName

    If ret = "" Then Exit Sub

    Text_LogFolder.Text = ret

  End Sub

  Private Sub Button_OpenFolderLog_Click(sender As Object, e As EventArgs) Handles Button_OpenFolderLog.Click
    On Error Resume Next
    Dim IsPapka As String = Text_LogFolder.Text
    If System.IO.Directory.Exists(IsPapka) = False Then
      MsgBox(MSGNotFoundFolderLog.Text, MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, NamePrograma)
      Exit Sub
    End If
    ' Process.Start with a folder path opens that folder in the system's file browser; a missing
    ' folder shows MSGNotFoundFolderLog instead.
    Process.Start(IsPapka)
  End Sub

End Class
