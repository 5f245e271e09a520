''' <summary>
''' Holds seven independent Ausfuehrung objects, one per weekday, created on construction, with no
''' logic of its own.
''' </summary>
Public Class JobDaten
    Public oAusfuehrungMontag As New Ausfuehrung
    Public oAusfuehrungDienstag As New Ausfuehrung
    Public oAusfuehrungMittwoch As New Ausfuehrung
    Public oAusfuehrungDonnerstag As New Ausfuehrung
    Public oAusfuehrungFreitag As New Ausfuehrung
    Public oAusfuehrungSamstag As New Ausfuehrung
    Public oAusfuehrungSonntag As New Ausfuehrung
End Class
