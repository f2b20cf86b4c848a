' Provides shared helpers for the main form's grids. The Stolbec fields hold the column indexes
' used to read Tablica cells, so reordering Tablica's columns means changing them here. Duplicate
' removal, check-box marking and progress-bar text work directly on FOknoAutoRep. VstavitIzExcel
' pastes tab-separated clipboard text into TextTablica.
Imports Microsoft.Win32

Module FOknoAutoRepModul
  ''' <summary>
  ''' Indexes of Tablica's columns, read by the helpers here and by the form's handlers.
  ''' </summary>
  Public StolbecNomer As Integer = 0
  Public StolbecName As Integer = 1
  Public StolbecFullPut As Integer = 2
  Public StolbecStart As Integer = 3
  Public StolbecTolkoName As Integer = 4
  ''' <summary>
  ''' Removes every row whose full path equals the path of an earlier row, so the first occurrence
  ''' stays. The inner loop runs from the last row down to i + 1, so removing row j never shifts a
  ''' row still waiting to be compared. With paths A, B, A, i = 0 matches j = 2; that row is removed
  ''' and its name is listed in the message.
  ''' </summary>
  Public Sub SubPoiskDublikatovTablNameFile()
    On Error Resume Next
    Dim NaidenDublikat As Boolean = False
    Dim ImenaDublikatov As String = ""


    With FOknoAutoRep
      For i = 0 To .Tablica.Rows.Count - 1
        For j = .Tablica.Rows.Count - 1 To i + 1 Step -1
          If .Tablica.Item(StolbecFullPut, i).Value = .Tablica.Item(StolbecFullPut, j).Value Then
            ImenaDublikatov = ImenaDublikatov & .Tablica.Item(StolbecName, j).Value & vbNewLine & vbNewLine
            FOknoAutoRep.Tablica.Rows.RemoveAt(j)
            NaidenDublikat = True
          End If
        Next j
      Next i
      ' Renumbers, then selects the last row after the removals.
      SubPereNumerovatStolbec(.Tablica, StolbecNomer)
      SubVidelitStroku(FOknoAutoRep.Tablica, .Tablica.Rows.Count - 1)

      If NaidenDublikat Then
        MsgBox(FOknoAutoRep.MSGIsklucheniCopyFile.Text & vbNewLine & vbNewLine & ImenaDublikatov, MsgBoxStyle.Information, NamePrograma)
      End If
    End With


  End Sub

  Public Sub CloseProgramm()
    On Error Resume Next

    ' ExitProgram is set first, and window positions are saved before any form is closed.
    ExitProgram = True

    SubSohranitNastroikiOknoXYForm()
    FOknoAutoRep.Close()
    FOknoNastrProgramm.Close()
    FOknoOProgramme.Close()

  End Sub

  ''' <summary>
  ''' Writes Text centred over FileProgress. Refresh repaints the bar first, which wipes text drawn
  ''' earlier. The string is drawn through CreateGraphics, so it is not part of the bar's own
  ''' painting and disappears at the next repaint.
  ''' </summary>
  Public Sub AddProgressText(Text As String)
    On Error Resume Next
    With FOknoAutoRep

      .FileProgress.Refresh()

      Dim DRAWFONT = New Font(SystemFonts.DefaultFont.Name, 8, FontStyle.Bold)

      Dim GR As Graphics = .FileProgress.CreateGraphics
      GR.DrawString(Text, DRAWFONT, Brushes.Blue, New PointF(.FileProgress.Width / 2 - GR.MeasureString(Text, SystemFonts.DefaultFont).Width / 2, .FileProgress.Height / 2 - GR.MeasureString(Text, SystemFonts.DefaultFont).Height / 2))
      GR.Dispose()
      DRAWFONT.Dispose()
    End With
  End Sub
  ''' <summary>
  ''' Same drawing as the other overload, but for whichever ProgressBar is passed in.
  ''' </summary>
  Public Sub AddProgressText(ByVal Progress As ProgressBar, ByVal Text As String)
    On Error Resume Next
    Progress.Refresh()
    Dim Font As New Font(SystemFonts.DefaultFont.Name, 8, FontStyle.Bold)
    Dim Graphics As Graphics = Progress.CreateGraphics

    Graphics.DrawString(Text, Font, Brushes.Blue, New PointF(Progress.Width / 2 - Graphics.MeasureString(Text, SystemFonts.DefaultFont).Width / 2, Progress.Height / 2 - Graphics.MeasureString(Text, SystemFonts.DefaultFont).Height / 2))
    Graphics.Dispose()
    Font.Dispose()

  End Sub
#Region "Выделение всех строчек или невыделение всех строчек"
  Public Sub SubOtmetitGalochki(Otmetit As Boolean)
    On Error Resume Next
    With FOknoAutoRep


      If .Tablica.Rows.Count = 0 Then Exit Sub
      For i = 0 To .Tablica.Rows.Count - 1
        .Tablica.Item(StolbecStart, i).Value = Otmetit

      Next
    End With
  End Sub
  ''' <summary>
  ''' Flips each row's check box; any value other than True, including an empty cell, becomes True.
  ''' </summary>
  Public Sub SubOtmetitInversia()
    On Error Resume Next
    With FOknoAutoRep


      If .Tablica.Rows.Count = 0 Then Exit Sub
      For i = 0 To .Tablica.Rows.Count - 1
        If .Tablica.Item(StolbecStart, i).Value = True Then
          FOknoAutoRep.Tablica.Item(StolbecStart, i).Value = False
        Else
          FOknoAutoRep.Tablica.Item(StolbecStart, i).Value = True
        End If
      Next
    End With
  End Sub
#End Region

  Public Sub VstavitIzExcel()

    'Delta_idlo, Delta_idle, - количество строк, которое перекрываем
    'col_Dist, row_Dist, - текущее положение курсора
    'col_Dist_End, row_Dist_End - конечное положение курсора
    'UBstroki, - количество строк для вставки
    'stroki - массив строк
    'UBstolbecov - количество столбов во вставляемых строках
    'Koef_Delta_Dist_idle - коэф. сжатия или растягивания полученных данных

    On Error Resume Next
    Dim D_i01 As Integer
    Dim D_i02 As Integer
    Dim Delta_idlo As Integer
    Dim Delta_idle As Integer
    Dim col_Dist As Integer
    Dim row_Dist As Integer
    Dim col_Dist_End As Integer
    Dim row_Dist_End As Integer
    Dim stroki() As String
    Dim stolbci() As String
    Dim UBstroki As Integer
    Dim UBstolbecov As Integer
    Dim Koef_Delta_Dist_idle As Integer
    Dim Koef_Delta_Dist_idlo As Integer

    With FOknoAutoRep

      ' Pasting starts at the current cell; column 0 is never written, so a paste there starts in
      ' column 1.
      col_Dist = .TextTablica.CurrentCell.ColumnIndex
      row_Dist = .TextTablica.CurrentCell.RowIndex
      col_Dist_End = .TextTablica.CurrentCell.ColumnIndex
      row_Dist_End = .TextTablica.CurrentCell.RowIndex
      If col_Dist = 0 Then
        col_Dist = 1
        col_Dist_End = 1
      End If

      ' Copied spreadsheet text ends with a line break, so the last element of stroki is empty.
      ' The row loop stops at UBstroki - 1 and skips it, and UBstroki = 0 (one line with no break)
      ' is reported as an empty clipboard.
      stroki = Split(My.Computer.Clipboard.GetText, vbNewLine)
      UBstroki = UBound(stroki)

      If UBstroki = 0 Then
        MsgBox(.MSGBuferPusto.Text, MsgBoxStyle.Critical, NamePrograma)
        Exit Sub
      End If
      stolbci = Split(stroki(0), vbTab)

      ' The column count comes from the first line only.
      UBstolbecov = UBound(stolbci) + 1
      Delta_idlo = col_Dist_End - col_Dist + 1
      Delta_idle = row_Dist_End - row_Dist + 1

      ' When the target span is wider or taller than the pasted block, the block repeats span \
      ' size times; 6 target columns and 2 pasted columns give 3 copies side by side. Otherwise it
      ' is pasted once.
      Koef_Delta_Dist_idlo = IIf(Delta_idlo > UBstolbecov, Delta_idlo \ UBstolbecov, 1)
      Koef_Delta_Dist_idle = IIf(Delta_idle > UBstroki, Delta_idle \ UBstroki, 1)

      For D_i02 = 1 To Koef_Delta_Dist_idle
        For D_i01 = 1 To Koef_Delta_Dist_idlo
          For i = 0 To UBstroki - 1
            stolbci = Split(stroki(i), vbTab)
            row_Dist_End = row_Dist + (D_i02 - 1) * UBstroki + i
            ' When the paste reaches the row just past the end, one row is added, so a block
            ' longer than the remaining rows extends the grid.
            If .TextTablica.RowCount = row_Dist_End Then
              .TextTablica.RowCount = row_Dist_End + 1
            End If
            For j = 0 To UBstolbecov - 1
              col_Dist_End = col_Dist + (D_i01 - 1) * UBstolbecov + j
              ' CR and LF characters left in a cell value are removed before it is stored.
              stolbci(j) = Replace(stolbci(j), vbCr, "")
              stolbci(j) = Replace(stolbci(j), vbLf, "")
              .TextTablica.Item(col_Dist_End, row_Dist_End).Value = stolbci(j)
            Next j
          Next i
        Next D_i01
      Next D_i02
      .TextTablica.Focus()
    End With
  End Sub

End Module
