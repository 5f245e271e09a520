''' <summary>
''' Beschreibung für JobLaufwerk.
''' </summary>
Public Class JobLaufwerk
    ''' <summary>
    ''' Stored upper-cased by the constructor, so "c:\" becomes "C:\".
    ''' </summary>
    Private m_sRoot As String

    Public ReadOnly Property sRoot() As String
        Get
            Return m_sRoot
        End Get
    End Property

    Public Sub New(ByVal sRootInit As String)
        m_sRoot = sRootInit.ToUpper()
        ' New String(-1) {} creates empty arrays with upper bound -1, so the first add computes
        ' index 0.
        sDateien = New String(-1) {}
        sAusschlussDateien = New String(-1) {}
    End Sub

    Public sDateien() As String

    Public sAusschlussDateien() As String

    Public Sub DateiHinzufuegen(ByVal sDatei As String)
        ' Each add grows the array by one slot with ReDim Preserve, which copies the existing
        ' entries, then writes the new entry at the new last index.
        Dim nIndex As Integer = sDateien.GetUpperBound(0) + 1
        ReDim Preserve sDateien(nIndex)
        sDateien(nIndex) = sDatei
    End Sub

    Public Sub AusschlussDateiHinzufuegen(ByVal sDatei As String)
        Dim nIndex As Integer = sAusschlussDateien.GetUpperBound(0) + 1
        ReDim Preserve sAusschlussDateien(nIndex)
        sAusschlussDateien(nIndex) = sDatei
    End Sub
End Class
