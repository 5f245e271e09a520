' Keeps typed lists of jobs, drive jobs and job status entries, each built on CollectionBase with
' add, index lookup, remove and sort members that cast to the element type. Sorting relies on the
' elements' own IComparable ordering, which for status entries puts later start stamps first. The
' drive list can also find an entry by root name and pass a file exclusion to every drive it
' holds. Jobs also holds private helpers that turn schedule text into a time of day and compare
' XML node names without regard to case.
Option Explicit On
Imports System.Xml
Imports System.Security.Cryptography
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports System.Threading.Thread

Public Class Jobs
    Inherits CollectionBase
    Public Function Add(ByVal Value As Job) As Job
        InnerList.Add(Value)
        ' Returns the same object it was given, so a caller can add and keep working with the item
        ' in one expression.
        Add = Value
    End Function
    Public Sub Sortieren()
        ' ArrayList.Sort calls each element's CompareTo, so the order comes from the element type,
        ' and elements without IComparable make the sort throw.
        InnerList.Sort()
    End Sub
    Public Function IndexOf(ByVal oJob As Job) As Integer
        IndexOf = InnerList.IndexOf(oJob)
    End Function
    Public Function Item(ByVal nIndex As Integer) As Job
        Item = CType(InnerList(nIndex), Job)
    End Function
    Public Sub Remove(ByVal oJob As Job)
        InnerList.Remove(oJob)
    End Sub
    Public Sub RemoveAt(ByVal nIndex As Integer)
        ' An index outside the list throws from the ArrayList indexer before any removal happens.
        Dim oJob As Job = CType(InnerList(nIndex), Job)

        If Not oJob Is Nothing Then
            ' Remove drops the first entry equal to the fetched object, which is the one at nIndex
            ' unless an equal entry sits earlier.
            InnerList.Remove(oJob)
        End If
    End Sub

    Private Function ZeitNachTimespan(ByVal sZeit As String) As TimeSpan
        If IstZeitSofort(sZeit) Then
            ' Schedules one minute ahead of now; at 23:59:30 this gives 1.00:00:30, past one day.
            ZeitNachTimespan = Now.TimeOfDay.Add(New TimeSpan(0, 1, 0))
        Else
            Try
                ZeitNachTimespan = TimeSpan.Parse(sZeit)
            Catch ex As Exception
                ' Text that TimeSpan.Parse rejects becomes midnight rather than an error.
                ZeitNachTimespan = TimeSpan.Zero
            End Try
        End If
    End Function
    Private Function IstZeitSofort(ByVal sZeit As String) As Boolean
        ' Matches "now", "Now" or "NOW".
        IstZeitSofort = (sZeit.ToUpper = "NOW")
    End Function

    Private Function IstNodeName(ByRef oXmlNode As XmlNode, ByVal sName As String) As Boolean
        IstNodeName = (oXmlNode.Name.ToUpper = sName.ToUpper)
    End Function
End Class
Public Class JobsLaufwerk
    Inherits CollectionBase
    Public Function Add(ByVal Value As JobLaufwerk) As JobLaufwerk
        InnerList.Add(Value)
        Add = Value
    End Function
    Public Sub Sortieren()
        InnerList.Sort()
    End Sub
    Public Function IndexOf(ByVal oJobLaufwerk As JobLaufwerk) As Integer
        IndexOf = InnerList.IndexOf(oJobLaufwerk)
    End Function
    Public Function Item(ByVal nIndex As Integer) As JobLaufwerk
        Item = CType(InnerList(nIndex), JobLaufwerk)
    End Function
    Public Function Item(ByVal sRoot As String) As JobLaufwerk
        ' Only the argument is uppercased, so an entry matches only if its stored root is already
        ' uppercase.
        sRoot = sRoot.ToUpper

        For Each oJobLaufwerk As JobLaufwerk In Me
            If oJobLaufwerk.sRoot = sRoot Then
                Return oJobLaufwerk
            End If
        Next

        Return Nothing
    End Function
    Public Sub Remove(ByVal oJobLaufwerk As JobLaufwerk)
        InnerList.Remove(oJobLaufwerk)
    End Sub
    Public Sub RemoveAt(ByVal nIndex As Integer)
        Dim oJobLaufwerk As JobLaufwerk = CType(InnerList(nIndex), JobLaufwerk)
        If Not oJobLaufwerk Is Nothing Then
            InnerList.Remove(oJobLaufwerk)
        End If
    End Sub
    Public Sub AusschlussDateiHinzufuegen(ByVal sDatei As String)
        For Each oJobLaufwerk As JobLaufwerk In Me
            ' Each drive in the list gets the same exclusion.
            oJobLaufwerk.AusschlussDateiHinzufuegen(sDatei)
        Next
    End Sub
End Class
Public Class JobStatus
    Implements IComparable

    Public sName As String = ""
    Public sThreadId As String = ""
    Public sStartZeit As String = ""
    Public sEndeZeit As String = ""
    Public sDauer As String = ""
    Public iErgebnis As Long = 0
    Public sBeschreibung As String = ""
    Public Zustand As JobStatusZustand = JobStatusZustand.Wartend
    Public sStartZeitExact As String = ""

    Public Function CompareTo(ByVal obj As Object) As Integer Implements IComparable.CompareTo
        Dim oJob As JobStatus = CType(obj, JobStatus)
        Dim R As Integer

        ' The result is inverted, so "B" sorts before "A" and the list runs in descending string
        ' order of the exact start stamp.
        R = sStartZeitExact.CompareTo(oJob.sStartZeitExact)
        If R > 0 Then Return -1
        If R < 0 Then Return 1

        ' With equal start stamps, the thread id breaks the tie in the same descending way, and 0
        ' means both fields match.
        R = sThreadId.CompareTo(oJob.sThreadId)
        If R > 0 Then Return -1
        If R < 0 Then Return 1

        Return 0
    End Function
End Class
Public Class JobStatusListe
    Inherits CollectionBase
    Public Function Add(ByVal Value As JobStatus) As JobStatus
        InnerList.Add(Value)
        Add = Value
    End Function
    Public Sub Sortieren()
        InnerList.Sort()
    End Sub
    Public Function IndexOf(ByVal oJobStatus As JobStatus) As Integer
        IndexOf = InnerList.IndexOf(oJobStatus)
    End Function
    Public Function Item(ByVal nIndex As Integer) As JobStatus
        Item = CType(InnerList(nIndex), JobStatus)
    End Function
    Public Sub Remove(ByVal oJobStatus As JobStatus)
        InnerList.Remove(oJobStatus)
    End Sub
    Public Sub RemoveAt(ByVal nIndex As Integer)
        Dim oJobStatus As JobStatus = CType(InnerList(nIndex), JobStatus)
        If Not oJobStatus Is Nothing Then
            InnerList.Remove(oJobStatus)
        End If
    End Sub
End Class
