' Stands in for the CAD program's drawings as AutoReplaceCAD reaches them through automation: the
' document, its selection sets, layers, blocks and entities. Own code, written from the program's
' calls; only the members they use.
'
' A drawing is DXF text, whatever the file's extension: a group code line, then a value line. The
' pairs are kept as read and written back with the changed values (UTF-8).

''' <summary>
''' One open drawing: its records (each begins with its code-0 pair) in file order.
''' </summary>
Public Class CadChertez
    Friend ReadOnly Zapisi As New List(Of CadObekt)
    Private Put As String
    Private Imia As String
    Private Perevod As String = vbCrLf
    Private ReadOnly Nabory As New CadNaboryVybora(Me)

    Friend Sub New(PutFaila As String, Optional NovoeImia As String = "")
        Imia = NovoeImia
        If PutFaila Is Nothing Then Return
        Put = Normalizovat(PutFaila)
        Imia = IO.Path.GetFileName(Put)
        Dim Tekst As String = IO.File.ReadAllText(Put)
        If Not Tekst.Contains(vbCrLf) Then Perevod = vbLf
        Dim Stroki As String() = Tekst.Replace(vbCr, "").Split(ChrW(10))
        Dim Sekcia As String = "", Blok As String = ""
        For i As Integer = 0 To Stroki.Length - 2 Step 2
            Dim Para As New CadPara(Stroki(i), Stroki(i + 1))
            If Para.Kod = 0 OrElse Zapisi.Count = 0 Then Zapisi.Add(New CadObekt(Me))
            Zapisi(Zapisi.Count - 1).Pary.Add(Para)
        Next
        ' Where each record stands: its section, and the block whose entities it is among.
        For Each Z In Zapisi
            If Z.Tip = "ENDSEC" Then Sekcia = ""
            If Z.Tip = "ENDBLK" Then Blok = ""
            Z.Sekcia = Sekcia
            Z.Blok = Blok
            If Z.Tip = "SECTION" Then Sekcia = Z.Znach(2)
            If Z.Tip = "BLOCK" Then Blok = Z.Znach(2)
        Next
    End Sub

    Friend Shared Function Normalizovat(PutFaila As String) As String
        If IO.Path.DirectorySeparatorChar = "/"c Then Return PutFaila.Replace("\"c, "/"c)
        Return PutFaila
    End Function

    ''' <summary>
    ''' The entities of a block, or (Blok = Nothing) those of model and paper space: the ENTITIES
    ''' section and the *Paper_Space blocks. Attributes, vertices and SEQEND belong to their owner.
    ''' </summary>
    Friend Function Obekty(Blok As String) As List(Of CadObekt)
        Return Zapisi.Where(Function(Z) Z.Tip <> "ATTRIB" AndAlso Z.Tip <> "SEQEND" AndAlso Z.Tip <> "VERTEX" AndAlso
            If(Blok Is Nothing, Z.Sekcia = "ENTITIES" OrElse Z.Blok.StartsWith("*Paper_Space", StringComparison.OrdinalIgnoreCase),
               String.Equals(Z.Blok, Blok, StringComparison.OrdinalIgnoreCase))).ToList()
    End Function

    Private Sub Zapisat(PutFaila As String)
        Dim Tekst As New Text.StringBuilder
        For Each Z In Zapisi
            For Each P In Z.Pary
                Tekst.Append(P.KodStroka).Append(Perevod).Append(P.Znach).Append(Perevod)
            Next
        Next
        IO.File.WriteAllText(PutFaila, Tekst.ToString(), New Text.UTF8Encoding(False))
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Imia
        End Get
    End Property

    Public ReadOnly Property Application As Object
        Get
            Return New CadPrilozhenie
        End Get
    End Property

    Public ReadOnly Property SelectionSets As Object
        Get
            Return Nabory
        End Get
    End Property

    Public ReadOnly Property Layers As Object
        Get
            Return New CadSpisok(Zapisi.Where(Function(Z) Z.Tip = "LAYER"))
        End Get
    End Property

    Public ReadOnly Property Blocks As Object
        Get
            Return New CadSpisok(Zapisi.Where(Function(Z) Z.Tip = "BLOCK"))
        End Get
    End Property

    Public ReadOnly Property Utility As Object
        Get
            Return New CadUtilita
        End Get
    End Property

    Public Function HandleToObject(Handle As String) As Object
        Dim Naiden = Zapisi.FirstOrDefault(Function(Z) String.Equals(Z.Znach(5).Trim(), Handle, StringComparison.OrdinalIgnoreCase))
        If Naiden Is Nothing Then Throw New ArgumentException("No object with handle " & Handle)
        Return Naiden
    End Function

    Public Sub Activate()
        CadPrilozhenie.Aktivny = Me
    End Sub

    Public Sub Close(Optional Sohranit As Boolean = False)
        CadPrilozhenie.Dokumenty.Spisok.Remove(Me)
        If CadPrilozhenie.Aktivny Is Me Then CadPrilozhenie.Aktivny = CadPrilozhenie.Dokumenty.Spisok.LastOrDefault()
    End Sub

    ''' <summary>Writes the drawing (DXF text, whatever the type) and goes on under the new name.</summary>
    Public Sub SaveAs(PutFaila As String, Optional TipFaila As Object = Nothing)
        Put = Normalizovat(PutFaila)
        Imia = IO.Path.GetFileName(Put)
        Zapisat(Put)
    End Sub

    ''' <summary>There is no screen: a REDRAW or REGEN writes the drawing back to its file.</summary>
    Public Sub SendCommand(Komanda As String)
        If Put <> "" AndAlso (InStr(Komanda, "REDRAW", CompareMethod.Text) > 0 OrElse InStr(Komanda, "REGEN", CompareMethod.Text) > 0) Then Zapisat(Put)
    End Sub
End Class

''' <summary>Document.SelectionSets: Add refuses a name already there.</summary>
Public Class CadNaboryVybora
    Inherits CadSpisok
    Private ReadOnly Chertez As CadChertez

    Friend Sub New(Vladelec As CadChertez)
        Chertez = Vladelec
    End Sub

    Public Function Add(Imia As String) As Object
        If Spisok.Any(Function(N) String.Equals(N.Name, Imia, StringComparison.OrdinalIgnoreCase)) Then Throw New ArgumentException("Selection set " & Imia & " exists")
        Dim Nabor As New CadNaborVybora(Imia, Chertez, Me)
        Spisok.Add(Nabor)
        Return Nabor
    End Function
End Class

''' <summary>
''' A selection set. Select takes mode 5 or 11 (all) or another (window: the entities whose
''' insertion point, codes 10 and 20, lies between the two points) and a filter of group codes and
''' values; each value may be a comma list of * ? wildcards, matched without case.
''' </summary>
Public Class CadNaborVybora
    Inherits CadSpisok
    Private ReadOnly Chertez As CadChertez
    Private ReadOnly Nabory As CadNaboryVybora
    Public ReadOnly Property Name As String

    Friend Sub New(NovoeImia As String, Vladelec As CadChertez, Vse As CadNaboryVybora)
        Name = NovoeImia
        Chertez = Vladelec
        Nabory = Vse
    End Sub

    Public Sub Delete()
        Nabory.Spisok.Remove(Me)
    End Sub

    Public Sub [Select](Mode As Integer, Optional Point1 As Object = Nothing, Optional Point2 As Object = Nothing, Optional FilterType As Object = Nothing, Optional FilterData As Object = Nothing)
        For Each Obekt In Chertez.Obekty(Nothing)
            If Mode <> 5 AndAlso Mode <> 11 AndAlso Not VOkne(Obekt, Point1, Point2) Then Continue For
            Dim Podhodit As Boolean = True
            If FilterType IsNot Nothing Then
                For i As Integer = 0 To UBound(FilterType)
                    If Not Sovpadaet(Obekt.ZnachFiltra(FilterType(i)), CStr(FilterData(i))) Then Podhodit = False
                Next
            End If
            If Podhodit AndAlso Not Spisok.Contains(Obekt) Then Spisok.Add(Obekt)
        Next
    End Sub

    Private Shared Function VOkne(Obekt As CadObekt, T1 As Object, T2 As Object) As Boolean
        If Obekt.Znach(10) = "" Then Return False
        Dim X As Double = CadObekt.Chislo(Obekt.Znach(10)), Y As Double = CadObekt.Chislo(Obekt.Znach(20))
        Return X >= Math.Min(T1(0), T2(0)) AndAlso X <= Math.Max(T1(0), T2(0)) AndAlso Y >= Math.Min(T1(1), T2(1)) AndAlso Y <= Math.Max(T1(1), T2(1))
    End Function

    Private Shared Function Sovpadaet(Znach As String, Shablony As String) As Boolean
        For Each Shablon In Shablony.Split(","c)
            Dim Obrazec As String = "^" & Text.RegularExpressions.Regex.Escape(Shablon).Replace("\*", ".*").Replace("\?", ".") & "$"
            If Text.RegularExpressions.Regex.IsMatch(Znach, Obrazec, Text.RegularExpressions.RegexOptions.IgnoreCase) Then Return True
        Next
        Return False
    End Function
End Class

''' <summary>One group code line and its value line.</summary>
Friend Class CadPara
    Friend ReadOnly KodStroka As String
    Friend ReadOnly Kod As Integer
    Private ZnachPole As String

    ''' <summary>The value line. A line break, which a value line can't hold, is kept as the paragraph code \P.</summary>
    Friend Property Znach As String
        Get
            Return ZnachPole
        End Get
        Set(value As String)
            ZnachPole = If(value, "").Replace(vbCrLf, "\P").Replace(vbCr, "\P").Replace(vbLf, "\P")
        End Set
    End Property

    Friend Sub New(StrokaKoda As String, Znachenie As String)
        KodStroka = StrokaKoda
        Kod = CInt(StrokaKoda.Trim())
        Znach = Znachenie
    End Sub
End Class
