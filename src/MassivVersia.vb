''' <summary>
''' Groups an integer and a string; Dim fields in a Structure are public.
''' </summary>
Public Structure MassivVersia
    Dim SaveAsVersia As Integer
    Dim SaveAsDWGorDXF As String
End Structure
