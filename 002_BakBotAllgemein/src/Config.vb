Public Class Config

    Public oJobs As Jobs

    ''' <summary>
    ''' Construction always assigns oJobs a new Jobs, so it starts non-Nothing.
    ''' </summary>
    Public Sub New()
        Initialisieren()
    End Sub

    Private Sub Initialisieren()
        oJobs = New Jobs
    End Sub

    Public Sub Lesen(sDatei As String)

    End Sub

    Public Sub Speichern(sDatei As String)

    End Sub

End Class
