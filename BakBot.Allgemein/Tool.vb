Imports System.IO
Imports System.ServiceProcess
Imports System.Threading

Public Class Tool

    ' Fügt den übergebenen String dem übergebenen Array an.
    Public Shared Sub StringHinzufuegen(ByRef sStringArray() As String, ByVal sString As String)

        Dim nMaxIndex As Int32

        nMaxIndex = sStringArray.GetUpperBound(0) + 1
        ReDim Preserve sStringArray(nMaxIndex)
        sStringArray(nMaxIndex) = sString
    End Sub
    ' Ermittelt, ob der übergebene String im übergebenen Array enthalten ist.
    Public Shared Function IstStringInArray(ByRef sStringArray() As String, ByVal sString As String) As Boolean

        Dim bEnthalten As Boolean
        Dim sFeld As String
        Dim sSearchString As String

        bEnthalten = False
        ' Vergleichsstring vorbereiten
        sSearchString = sString.ToUpper
        For Each sFeld In sStringArray
            If sFeld.ToUpper = sSearchString Then
                bEnthalten = True
                Exit For
            End If
        Next

        Return bEnthalten
    End Function
    ' Fügt alle Strings des übergebenen Arrays zu einem String zusammen.
    ' Dabei werden die Elemente des Arrays durch den übergebenen Delimiter abgetrennt.
    Public Shared Function StringArrayInString(ByRef sStringArray() As String, ByVal sDelimiter As String) As String

        Dim sFeld As String
        Dim sReturn As String

        sReturn = ""
        For Each sFeld In sStringArray
            If sReturn <> "" Then sReturn = sReturn & sDelimiter
            sReturn = sReturn & sFeld
        Next
        Return sReturn
    End Function
    ' Zerlegt den übergebenen String in mehrere Strings und liefert diese als Array zurück.
    ' Der Delimiter wird vom String getrennt.
    Public Shared Function StringInStringArray(ByVal sString As String, ByVal sDelimiter As String) As String()
        Return sString.Split(sDelimiter.ToCharArray)
    End Function

    ''' <summary>
    ''' The file is opened only to test it and closed again at once. Any error gives False.
    ''' </summary>
    Public Shared Function DateiKopierbar(ByVal sDatei As String) As Boolean
        Dim bKopierbar As Boolean = False
        Dim oStreamQuelle As FileStream = Nothing

        Try
            oStreamQuelle = File.OpenRead(sDatei)
            bKopierbar = True
        Catch
            'Ignore the exception
        Finally
            If Not oStreamQuelle Is Nothing Then oStreamQuelle.Close()
        End Try
        Return bKopierbar
    End Function

    ''' <summary>
    ''' An empty or missing attribute leaves the caller's value unchanged, so it acts as the
    ''' default.
    ''' </summary>
    Public Shared Sub XMLAttributLesen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByRef sWert As String)
        Dim sText As String

        sText = oXMLElement.GetAttribute(sAttribut)
        If sText.Length > 0 Then
            sWert = sText
        End If
    End Sub
    Public Shared Sub XMLAttributLesen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByRef bWert As Boolean)
        Dim sText As String

        sText = oXMLElement.GetAttribute(sAttribut)
        If sText.Length > 0 Then
            ' Only a numeric value of 1 gives True, so "1" and "1.0" both do. Val reads the
            ' leading number.
            bWert = (Val(sText) = 1)
        End If
    End Sub
    Public Shared Sub XMLAttributLesen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByRef iWert As Integer)
        Dim sText As String

        sText = oXMLElement.GetAttribute(sAttribut)
        If sText.Length > 0 Then
            ' Non-numeric text makes CInt throw.
            iWert = CInt(sText)
        End If
    End Sub
    Public Shared Sub XMLAttributSetzen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByVal sWert As String)
        oXMLElement.SetAttribute(sAttribut, sWert)
    End Sub
    Public Shared Sub XMLAttributSetzen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByVal bWert As Boolean)
        ' Booleans are stored as "1" or "0", matching the reader above.
        XMLAttributSetzen(oXMLElement, sAttribut, CStr(IIf(bWert, "1", "0")))
    End Sub
    Public Shared Sub XMLAttributSetzen(ByRef oXMLElement As System.Xml.XmlElement, ByVal sAttribut As String, ByVal iWert As Integer)
        XMLAttributSetzen(oXMLElement, sAttribut, CStr(iWert))
    End Sub

    ''' <summary>
    ''' Polls every 100 ms. The timeout is in milliseconds and rounds to whole polls, with at
    ''' least one: 250 gives CLng(2.5) = 2 polls. The wait ends with True once the thread has
    ''' ended. A thread that sleeps, waits or runs in the background still counts as alive.
    ''' </summary>
    Public Shared Function WaitForThreadToEnd(ByRef oThread As Threading.Thread, ByVal nWaitTimeout As Long) As Boolean
        Dim bSuccess As Boolean = True
        Dim nWaitLoops As Int64

        If nWaitTimeout < 100 Then
            nWaitTimeout = 100
        End If
        nWaitLoops = CLng(nWaitTimeout / 100)
        While oThread.IsAlive
            Threading.Thread.Sleep(100)
            nWaitLoops = nWaitLoops - 1
            If nWaitLoops <= 0 Then
                bSuccess = False
                Exit While
            End If
        End While
        Return bSuccess
    End Function
End Class
