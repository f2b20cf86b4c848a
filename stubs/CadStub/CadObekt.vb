' Stands in for the CAD program's drawing objects as AutoReplaceCAD reaches them through
' automation: entities, layers and block definitions, each one DXF record. Own code, written from
' the program's calls; only the members they use.

''' <summary>
''' One DXF record: an entity (TEXT, MTEXT, DIMENSION, MULTILEADER, ACAD_TABLE, INSERT, ATTRIB,
''' ATTDEF…), a LAYER of the layer table or a BLOCK definition (For Each and Count give its
''' entities). What each member reads is named at the member.
''' </summary>
Public Class CadObekt
    Implements IEnumerable
    Friend ReadOnly Chertez As CadChertez
    Friend ReadOnly Pary As New List(Of CadPara)
    Friend Sekcia As String = ""
    Friend Blok As String = ""
    Private Shared ReadOnly Razmery As String() = {"AcDbRotatedDimension", "AcDbAlignedDimension", "AcDb2LineAngularDimension",
        "AcDbDiametricDimension", "AcDbRadialDimension", "AcDb3PointAngularDimension", "AcDbOrdinateDimension"}

    Friend Sub New(Vladelec As CadChertez)
        Chertez = Vladelec
    End Sub

    Friend ReadOnly Property Tip As String
        Get
            Return Pary(0).Znach.Trim().ToUpperInvariant()
        End Get
    End Property

    ''' <summary>The first value of that group code, as written; "" when there is none.</summary>
    Friend Function Znach(Kod As Integer) As String
        Dim Para = Pary.FirstOrDefault(Function(P) P.Kod = Kod)
        Return If(Para Is Nothing, "", Para.Znach)
    End Function

    ''' <summary>Sets the first value of that group code, adding the pair at the end when there is none.</summary>
    Private Sub Ustanovit(Kod As Integer, Znachenie As String)
        Dim Para = Pary.FirstOrDefault(Function(P) P.Kod = Kod)
        If Para Is Nothing Then
            Para = New CadPara(Kod.ToString().PadLeft(3), "")
            Pary.Add(Para)
        End If
        Para.Znach = Znachenie
    End Sub

    ''' <summary>The value a selection filter sees: absent layer, layout and flags take their defaults.</summary>
    Friend Function ZnachFiltra(Kod As Integer) As String
        If Pary.Any(Function(P) P.Kod = Kod) Then Return Znach(Kod).Trim()
        Select Case Kod
            Case 8 : Return "0"
            Case 410 : Return "Model"
            Case 60 To 99 : Return "0"
        End Select
        Return ""
    End Function

    Friend Shared Function Chislo(Tekst As String) As Double
        Return Double.Parse(Tekst.Trim(), Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function Flagi() As Integer
        Return If(Znach(70).Trim() = "", 0, CInt(Znach(70).Trim()))
    End Function

    Public ReadOnly Property Handle As String
        Get
            Return Znach(5).Trim()
        End Get
    End Property

    Public ReadOnly Property ObjectName As String
        Get
            Select Case Tip
                Case "TEXT" : Return "AcDbText"
                Case "MTEXT" : Return "AcDbMText"
                Case "DIMENSION" : Return Razmery(Math.Min(Flagi() And 7, Razmery.Length - 1))
                Case "MULTILEADER" : Return "AcDbMLeader"
                Case "ACAD_TABLE" : Return "AcDbTable"
                Case "INSERT" : Return "AcDbBlockReference"
                Case "ATTRIB" : Return "AcDbAttribute"
                Case "ATTDEF" : Return "AcDbAttributeDefinition"
            End Select
            Return "AcDb" & Tip
        End Get
    End Property

    ''' <summary>LAYER and BLOCK: code 2.</summary>
    Public ReadOnly Property Name As String
        Get
            Return Znach(2)
        End Get
    End Property

    ''' <summary>INSERT: its block's name (code 2). A BLOCK definition has no such member, as in the CAD.</summary>
    Public ReadOnly Property EffectiveName As String
        Get
            If Tip <> "INSERT" Then Throw New MissingMemberException("CadObekt", "EffectiveName")
            Return Znach(2)
        End Get
    End Property

    ''' <summary>LAYER: flag 4 of code 70.</summary>
    Public ReadOnly Property Lock As Boolean
        Get
            Return (Flagi() And 4) <> 0
        End Get
    End Property

    ''' <summary>LAYER: flag 1 of code 70.</summary>
    Public ReadOnly Property Freeze As Boolean
        Get
            Return (Flagi() And 1) <> 0
        End Get
    End Property

    ''' <summary>LAYER: a colour (code 62) below zero means off.</summary>
    Public ReadOnly Property LayerOn As Boolean
        Get
            Return Znach(62).Trim() = "" OrElse CInt(Znach(62).Trim()) >= 0
        End Get
    End Property

    ''' <summary>
    ''' TEXT, ATTRIB, ATTDEF: code 1. MTEXT: the code-3 pieces, then code 1 (written back in pieces
    ''' of 250 characters). MULTILEADER: code 304.
    ''' </summary>
    Public Property TextString As String
        Get
            If Tip = "MULTILEADER" Then Return Znach(304)
            If Tip = "MTEXT" Then Return String.Concat(Pary.Where(Function(P) P.Kod = 3).Select(Function(P) P.Znach)) & Znach(1)
            Return Znach(1)
        End Get
        Set(value As String)
            If Tip = "MULTILEADER" Then Ustanovit(304, value) : Return
            If Tip = "MTEXT" Then
                Pary.RemoveAll(Function(P) P.Kod = 3)
                Ustanovit(1, "")
                Dim Mesto As Integer = Pary.FindIndex(Function(P) P.Kod = 1)
                Do While value.Length > 250
                    Pary.Insert(Mesto, New CadPara("  3", value.Substring(0, 250)))
                    Mesto += 1
                    value = value.Substring(250)
                Loop
            End If
            Ustanovit(1, value)
        End Set
    End Property

    ''' <summary>DIMENSION: code 1.</summary>
    Public Property TextOverride As String
        Get
            Return Znach(1)
        End Get
        Set(value As String)
            Ustanovit(1, value)
        End Set
    End Property

    ''' <summary>ATTRIB, ATTDEF: code 2.</summary>
    Public ReadOnly Property TagString As String
        Get
            Return Znach(2)
        End Get
    End Property

    ''' <summary>INSERT: code 66 is 1 (attributes follow).</summary>
    Public ReadOnly Property HasAttributes As Boolean
        Get
            Return Znach(66).Trim() = "1"
        End Get
    End Property

    ''' <summary>INSERT: the ATTRIB records that follow it.</summary>
    Public Function GetAttributes() As Object
        Dim Atributy As New List(Of Object)
        Dim i As Integer = Chertez.Zapisi.IndexOf(Me) + 1
        Do While HasAttributes AndAlso i < Chertez.Zapisi.Count AndAlso Chertez.Zapisi(i).Tip = "ATTRIB"
            Atributy.Add(Chertez.Zapisi(i))
            i += 1
        Loop
        Return Atributy.ToArray()
    End Function

    ''' <summary>INSERT: the constant ATTDEFs (flag 2 of code 70) of its block.</summary>
    Public Function GetConstantAttributes() As Object
        Return Chertez.Obekty(Znach(2)).Where(Function(O) O.Tip = "ATTDEF" AndAlso (O.Flagi() And 2) <> 0).Cast(Of Object).ToArray()
    End Function

    ''' <summary>ACAD_TABLE: code 91.</summary>
    Public ReadOnly Property Rows As Integer
        Get
            Return CInt(Znach(91).Trim())
        End Get
    End Property

    ''' <summary>ACAD_TABLE: code 92.</summary>
    Public ReadOnly Property Columns As Integer
        Get
            Return CInt(Znach(92).Trim())
        End Get
    End Property

    ''' <summary>ACAD_TABLE: the cells' texts are its code-1 values, in row order. Nothing for a cell without one.</summary>
    Private Function Iacheika(Row As Integer, Column As Integer) As CadPara
        If Row < 0 OrElse Column < 0 OrElse Row >= Rows OrElse Column >= Columns Then Throw New ArgumentOutOfRangeException("Row", "No cell " & Row & "," & Column)
        Return Pary.Where(Function(P) P.Kod = 1).ElementAtOrDefault(Row * Columns + Column)
    End Function

    Public Function GetText(Row As Integer, Column As Integer) As String
        Dim Para = Iacheika(Row, Column)
        Return If(Para Is Nothing, "", Para.Znach)
    End Function

    Public Sub SetText(Row As Integer, Column As Integer, Tekst As String)
        Dim Para = Iacheika(Row, Column)
        If Para Is Nothing Then Throw New ArgumentException("The cell " & Row & "," & Column & " has no text")
        Para.Znach = Tekst
    End Sub

    Public Property RegenerateTableSuppressed As Boolean

    ''' <summary>Nothing to redraw: the values are already set.</summary>
    Public Sub Update()
    End Sub

    ''' <summary>BLOCK (and INSERT): the entities of the block named by code 2.</summary>
    Public ReadOnly Property Count As Integer
        Get
            Return Chertez.Obekty(Znach(2)).Count
        End Get
    End Property

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Chertez.Obekty(Znach(2)).GetEnumerator()
    End Function
End Class
