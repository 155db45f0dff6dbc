' Plain data holder with three Byte fields and two String fields.
Option Explicit On

Friend Class clsAlleKollegFächer
    Friend Kategorie, GrundkursStunden As Byte, Fach As String, Angebot As String, EHalbjahr As Byte
End Class
