' Stand-in for Microsoft Excel's automation object "Excel.Application", which can't be had here
' (no Excel, no COM). Only the members that AutoReplaceCAD's translator export and import call
' are present; the .xlsx file itself is read and written by the package MiniExcel.
Imports System.Runtime.InteropServices
Imports MiniExcelLibs

''' <summary>The application: CreateObject("Excel.Application") makes a new one.</summary>
<ProgId("Excel.Application")>
Public Class ExcelApplication
    Public ReadOnly Property Workbooks As New ExcelWorkbooks(Me)
    Friend ActiveWorkbook As ExcelWorkbook

    ''' <summary>A sheet of the active workbook, counted from 1.</summary>
    Public Function Sheets(Index As Integer) As ExcelWorksheet
        If ActiveWorkbook Is Nothing Then Throw New InvalidOperationException("No workbook is open.")
        Return ActiveWorkbook.Sheets(Index)
    End Function

    Public Sub Quit()
        ActiveWorkbook = Nothing
    End Sub
End Class

Public Class ExcelWorkbooks
    Private ReadOnly App As ExcelApplication

    Friend Sub New(App As ExcelApplication)
        Me.App = App
    End Sub

    ''' <summary>A new workbook with one empty sheet.</summary>
    Public Function Add() As ExcelWorkbook
        App.ActiveWorkbook = New ExcelWorkbook()
        Return App.ActiveWorkbook
    End Function

    ''' <summary>Reads the first sheet of an .xlsx file; a file that isn't one raises an error.</summary>
    Public Function Open(Filename As String) As ExcelWorkbook
        Dim Book As New ExcelWorkbook
        Dim Sheet = Book.Sheets(1)
        Dim Row As Integer = 0
        For Each Cells As IDictionary(Of String, Object) In MiniExcel.Query(Filename, useHeaderRow:=False, excelType:=ExcelType.XLSX)
            Row += 1
            For Each Cell In Cells
                If Cell.Value IsNot Nothing Then Sheet.Values((Row, ColumnNumber(Cell.Key))) = Cell.Value
            Next
        Next
        App.ActiveWorkbook = Book
        Return Book
    End Function

    Private Shared Function ColumnNumber(Letters As String) As Integer
        ColumnNumber = 0
        For Each Ch In Letters.ToUpperInvariant()
            ColumnNumber = ColumnNumber * 26 + AscW(Ch) - AscW("A"c) + 1
        Next
    End Function
End Class

Public Class ExcelWorkbook
    Friend ReadOnly SheetList As New List(Of ExcelWorksheet) From {New ExcelWorksheet()}

    Public ReadOnly Property ActiveSheet As ExcelWorksheet
        Get
            Return SheetList(0)
        End Get
    End Property

    Public Function Sheets(Index As Integer) As ExcelWorksheet
        Return SheetList(Index - 1)
    End Function

    ''' <summary>Writes the first sheet as an .xlsx file, over any file of that name.</summary>
    Public Sub SaveAs(Filename As String)
        Dim Values = ActiveSheet.Values
        Dim LastRow = If(Values.Count = 0, 1, Values.Keys.Max(Function(k) k.Item1))
        Dim LastColumn = If(Values.Count = 0, 1, Values.Keys.Max(Function(k) k.Item2))
        Dim Rows As New List(Of Dictionary(Of String, Object))
        For r = 1 To LastRow
            Dim Row As New Dictionary(Of String, Object)
            For c = 1 To LastColumn
                Dim Value As Object = Nothing
                Values.TryGetValue((r, c), Value)
                Row(ColumnLetters(c)) = Value
            Next
            Rows.Add(Row)
        Next
        MiniExcel.SaveAs(Filename, Rows, printHeader:=False, excelType:=ExcelType.XLSX, overwriteFile:=True)
    End Sub

    ''' <summary>Nothing stays open.</summary>
    Public Sub Close(Optional SaveChanges As Boolean = False)
    End Sub

    Private Shared Function ColumnLetters(Column As Integer) As String
        ColumnLetters = ""
        Do While Column > 0
            ColumnLetters = ChrW(AscW("A"c) + (Column - 1) Mod 26) & ColumnLetters
            Column = (Column - 1) \ 26
        Loop
    End Function
End Class

Public Class ExcelWorksheet
    Friend ReadOnly Values As New Dictionary(Of (Integer, Integer), Object)

    ''' <summary>The cell at a row and column, both counted from 1.</summary>
    Public Function Cells(Row As Integer, Column As Integer) As ExcelRange
        If Row < 1 OrElse Column < 1 Then Throw New ArgumentOutOfRangeException()
        Return New ExcelRange(Me, Row, Column)
    End Function
End Class

''' <summary>One cell; its Value is Nothing while it is empty.</summary>
Public Class ExcelRange
    Private ReadOnly Sheet As ExcelWorksheet
    Private ReadOnly Address As (Integer, Integer)

    Friend Sub New(Sheet As ExcelWorksheet, Row As Integer, Column As Integer)
        Me.Sheet = Sheet
        Address = (Row, Column)
    End Sub

    Public Property Value As Object
        Get
            Dim v As Object = Nothing
            Sheet.Values.TryGetValue(Address, v)
            Return v
        End Get
        Set(v As Object)
            If v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                Sheet.Values.Remove(Address)
            Else
                Sheet.Values(Address) = v
            End If
        End Set
    End Property
End Class
