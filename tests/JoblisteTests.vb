Imports BakBot.Anwendung

''' <summary>
''' Jobliste des Fensters.
''' </summary>
Public Class JoblisteTests

    ''' <summary>
    ''' An interval job that started a day ago must show its next run in the second column of the
    ''' list.
    ''' </summary>
    <Fact>
    Public Sub JoblisteZeigtNaechstenIntervallLauf()
        Dim oJob As New Job("Intervall")
        oJob.oAusfuehrung.bZyklisch = True
        oJob.oAusfuehrung.AusfuehrungsArt = AusfuehrungsTyp.Intervall
        oJob.oAusfuehrung.dtAusfuehrungsStart = Now.AddDays(-1)
        Dim oJobs As New Jobs
        oJobs.Add(oJob)
        Dim oLV As New JobsListView
        oLV.Init()
        oLV.Anzeigen(oJobs)
        ' Only the end of the cell is checked, so a next run at 14:05 means the text must end with
        ' " 14:05".
        Assert.EndsWith(oJob.NaechsteAusfuehrungErmitteln.ToString(" HH:mm"), oLV.Items(0).SubItems(1).Text)
        ' Mit gewähltem Job bietet das Kontextmenü alle Einträge an, auch Speichern
        oLV.CreateControl()
        oLV.JobAuswaehlen(oJob)
        ' OnPopup is called through reflection, so the popup handler sets item visibility without
        ' the menu being opened on screen.
        GetType(ContextMenu).GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(oLV.ContextMenu, {EventArgs.Empty})
        Assert.All(oLV.ContextMenu.MenuItems.Cast(Of MenuItem), Sub(oEintrag) Assert.True(oEintrag.Visible))
    End Sub
End Class
