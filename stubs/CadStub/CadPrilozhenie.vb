' Stands in for the CAD program (AutoCAD or a compatible one) that AutoReplaceCAD drives through
' late-bound automation: the application object that StartCAD finds by ProgId, its documents,
' preferences and point input. Own code, written from the program's calls; only the members they
' use. The drawings themselves are in CadChertez.vb.

''' <summary>
''' The application. Every CreateObject here makes a new object, so what must look like one running
''' CAD program (its documents, the active one, its settings) is Shared. At the first use the
''' drawing named by the environment variable CADSTUB_DRAWING is opened; with none, none is open.
''' </summary>
<ProgId("AutoCAD.Application")>
Public Class CadPrilozhenie
    Friend Shared ReadOnly Dokumenty As New CadDokumenty
    Friend Shared Aktivny As CadChertez
    Private Shared Vidimost As Boolean
    Private Shared SostoianieOkna As Integer = 1

    Shared Sub New()
        Dim Put As String = Environment.GetEnvironmentVariable("CADSTUB_DRAWING")
        If Put <> "" AndAlso IO.File.Exists(CadChertez.Normalizovat(Put)) Then Dokumenty.Open(Put)
    End Sub

    Public ReadOnly Property Application As Object
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property Caption As String
        Get
            Return "CAD stand-in" & If(Aktivny Is Nothing, "", " - [" & Aktivny.Name & "]")
        End Get
    End Property

    Public Property Visible As Boolean
        Get
            Return Vidimost
        End Get
        Set(value As Boolean)
            Vidimost = value
        End Set
    End Property

    Public Property WindowState As Integer
        Get
            Return SostoianieOkna
        End Get
        Set(value As Integer)
            SostoianieOkna = value
        End Set
    End Property

    Public ReadOnly Property Documents As Object
        Get
            Return Dokumenty
        End Get
    End Property

    Public ReadOnly Property ActiveDocument As Object
        Get
            Return Aktivny
        End Get
    End Property

    Public ReadOnly Property Preferences As Object
        Get
            Return New CadNastroiki
        End Get
    End Property
End Class

' The other brands' ProgIds, as FunctProgIdCAD names them. AutoCAD answers to its version-less
' ProgId only, like a machine without the chosen version.
<ProgId("nanoCAD.Application")> Public Class CadNanoCAD : Inherits CadPrilozhenie : End Class
<ProgId("ZWCAD.Application")> Public Class CadZWCAD : Inherits CadPrilozhenie : End Class
<ProgId("BricscadApp.AcadApplication")> Public Class CadBricsCAD : Inherits CadPrilozhenie : End Class
<ProgId("GCAD.Application")> Public Class CadGstarCAD : Inherits CadPrilozhenie : End Class
<ProgId("ProgeCAD.Application")> Public Class CadProgeCAD : Inherits CadPrilozhenie : End Class
<ProgId("Icad.Application")> Public Class CadIntelliCAD : Inherits CadPrilozhenie : End Class

''' <summary>Preferences.OpenSave: the save type, a setting of the program (60 unless set).</summary>
Public Class CadNastroiki
    Private Shared TipSohranenia As Integer = 60

    Public ReadOnly Property OpenSave As Object
        Get
            Return Me
        End Get
    End Property

    Public Property SaveAsType As Integer
        Get
            Return TipSohranenia
        End Get
        Set(value As Integer)
            TipSohranenia = value
        End Set
    End Property
End Class

''' <summary>
''' Document.Utility: there is no screen to pick on, so a point is asked for as "x,y" with the
''' caller's prompt. A cancel (or an empty answer) raises the error a cancelled pick gives.
''' </summary>
Public Class CadUtilita
    Public Const OshibkaOtmena As Integer = -2147352567

    Public Function GetPoint(Optional Point As Object = Nothing, Optional Prompt As Object = "") As Object
        Return Sprosit(Prompt)
    End Function

    Public Function GetCorner(Point As Object, Optional Prompt As Object = "") As Object
        Return Sprosit(Prompt)
    End Function

    Private Shared Function Sprosit(Prompt As Object) As Double()
        Dim Otvet As String = InputBox(CStr(Prompt).Trim() & " x,y", "CAD stand-in", "").Trim()
        If Otvet = "" Then Throw New COMException("Point input cancelled", OshibkaOtmena)
        Dim Chasti As String() = Otvet.Split(","c)
        Dim Kultura = Globalization.CultureInfo.InvariantCulture
        Return New Double() {Double.Parse(Chasti(0), Kultura), Double.Parse(Chasti(1), Kultura), 0}
    End Function
End Class

''' <summary>
''' A collection as the CAD's are: Count, Item by name (no case), For Each. The loop
''' runs over a copy, so an item may be deleted inside it.
''' </summary>
Public Class CadSpisok
    Implements IEnumerable
    Friend ReadOnly Spisok As New List(Of Object)

    Friend Sub New(Optional Elementy As IEnumerable = Nothing)
        If Elementy IsNot Nothing Then Spisok.AddRange(Elementy.Cast(Of Object))
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return Spisok.Count
        End Get
    End Property

    Public Function Item(Kluch As Object) As Object
        For Each Element In Spisok
            If String.Equals(Element.Name, Kluch, StringComparison.OrdinalIgnoreCase) Then Return Element
        Next
        Throw New ArgumentException("No item named " & Kluch)
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return Spisok.ToList().GetEnumerator()
    End Function
End Class

''' <summary>Application.Documents: Open reads a DXF file, Add makes an empty drawing; either becomes active.</summary>
Public Class CadDokumenty
    Inherits CadSpisok
    Private Shared Nomer As Integer

    Public Function Open(Put As String) As Object
        Return Dobavit(New CadChertez(Put))
    End Function

    Public Function Add(Optional Shablon As Object = Nothing) As Object
        Nomer += 1
        Return Dobavit(New CadChertez(Nothing, "Drawing" & Nomer & ".dwg"))
    End Function

    Private Function Dobavit(Chertez As CadChertez) As CadChertez
        Spisok.Add(Chertez)
        CadPrilozhenie.Aktivny = Chertez
        Return Chertez
    End Function
End Class
