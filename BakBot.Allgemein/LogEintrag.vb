''' <summary>
''' Ein Eintrag des Protokolls: Datum, Text und Art
''' </summary>
Public Class LogEintrag

    ''' <summary>
    ''' Die Werte stehen als Zahl in den Protokolldateien (TraceX).
    ''' </summary>
    Public Enum LogEintragTyp
        Info = 0
        Warnung = 1
        Fehler = 2
        etNormal = Info
    End Enum

    Public sDatum As String
    Public sText As String
    Public EintragTyp As LogEintragTyp

    Public Sub New(ByVal sDatum As String, ByVal sText As String, ByVal EintragTyp As LogEintragTyp)
        Me.sDatum = sDatum
        Me.sText = sText
        Me.EintragTyp = EintragTyp
    End Sub

End Class
