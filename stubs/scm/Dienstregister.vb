' Stand-in for the Windows service registry: one folder (BAKBOT_SCM_DIR, else ~/.bakbot-scm), per service NAME.conf (program, start, account) and NAME.run (pid, port) while it runs
Friend Module Dienstregister

    Friend Function Ordner() As String
        Dim sOrdner As String = Environment.GetEnvironmentVariable("BAKBOT_SCM_DIR")
        If String.IsNullOrEmpty(sOrdner) Then sOrdner = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".bakbot-scm")
        Return sOrdner
    End Function

    ' Liest key=value-Zeilen; Nothing, wenn die Datei fehlt
    Friend Function Lesen(ByVal sName As String, ByVal sEndung As String) As Collections.Generic.Dictionary(Of String, String)
        Dim sDatei As String = Path.Combine(Ordner(), sName & sEndung)
        If Not File.Exists(sDatei) Then Return Nothing
        Dim oWerte As New Collections.Generic.Dictionary(Of String, String)
        For Each sZeile As String In File.ReadAllLines(sDatei)
            Dim n As Integer = sZeile.IndexOf("="c)
            If n > 0 Then oWerte(sZeile.Substring(0, n)) = sZeile.Substring(n + 1)
        Next
        Return oWerte
    End Function

    ' Port des laufenden Dienstes, 0 wenn er nicht läuft (keine .run-Datei oder Prozess beendet)
    Friend Function Port(ByVal sName As String) As Integer
        Dim oLauf = Lesen(sName, ".run")
        If oLauf Is Nothing Then Return 0
        If Not Directory.Exists("/proc/" & oLauf("pid")) Then Return 0
        Return CInt(oLauf("port"))
    End Function

End Module
