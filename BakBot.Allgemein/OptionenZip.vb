''' <summary>
''' Optionen eines Jobs für Zip-Archive
''' </summary>
Public Class OptionenZip
    Public KompressionsLevel As KompressionsLevelZip = KompressionsLevelZip.Normal
    Public bDeflate64 As Boolean = False
    ''' <summary>Größe der Teilarchive in Bytes, 0 = nicht teilen</summary>
    Public nSplitSize As Long = 0
End Class
