' Value type grouping a total score, an array of half-year lists and a two-dimensional half-year
' score grid.
Namespace Kollegstufe
Public Structure GesamtPunkte
    '---Gesamtpunkte
    Public GesamtPunktzahl As Short
    '---Eingebrachte Halbjahre
    Public EingebrachteHalbjahre() As List(Of Short)
    '---Halbjahresleistung
    Public HalbjahresLeistungen(,) As Short
End Structure
End Namespace
