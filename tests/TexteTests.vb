Imports System.Text.RegularExpressions

Public Class TexteTests

    ''' <summary>
    ''' Jeder Schlüssel, den Anwendung und Allgemein an ResString übergeben, steht in der Textressource.
    ''' </summary>
    <Fact>
    Public Sub JederResStringSchluesselIstVorhanden()
        ' The project folders are expected one directory above the test's base directory.
        Dim sWurzel As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))
        Dim oFehlend As New List(Of String)
        For Each sOrdner As String In {"BakBot.Anwendung", "BakBot.Allgemein"}
            For Each sDatei As String In Directory.GetFiles(Path.Combine(sWurzel, sOrdner), "*.vb", SearchOption.AllDirectories)
                ' Only literal string keys match; calls passing a variable or expression are not
                ' checked.
                For Each oTreffer As Match In Regex.Matches(File.ReadAllText(sDatei), "ResString\(""([^""]+)""\)")
                    If modAllgemein.ResString(oTreffer.Groups(1).Value) Is Nothing Then oFehlend.Add(oTreffer.Groups(1).Value)
                Next
            Next
        Next
        For Each oVariable As BakBotVariable In BakBotVariable.AlleSystemOrdner
            ' A system folder without sBezeichnung is reported as SF_ plus its name.
            If oVariable.sBezeichnung Is Nothing Then oFehlend.Add("SF_" & oVariable.sName)
        Next
        ' Gaps are collected first so one failure lists every missing key.
        Assert.Empty(oFehlend)
    End Sub

End Class
