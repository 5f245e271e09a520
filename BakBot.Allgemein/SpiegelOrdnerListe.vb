''' <summary>
''' Die Zielordner einer Spiegelung, oder die Stände aller Spiegelungen
''' </summary>
Public Class SpiegelOrdnerListe
    Inherits CollectionBase

    Public Function Add(ByVal Value As SpiegelOrdner) As SpiegelOrdner
        InnerList.Add(Value)
        Return Value
    End Function

    Public Sub Remove(ByVal oSpiegelOrdner As SpiegelOrdner)
        InnerList.Remove(oSpiegelOrdner)
    End Sub
End Class
