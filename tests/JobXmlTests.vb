Imports System.Xml

''' <summary>
''' A fully populated Job is written with NachXML and read back with VonXML, and the copy is then
''' compared field by field.
''' </summary>
Public Class JobXmlTests

    ''' <summary>
    ''' Ein Job mit Zeitplan, Optionen, Dateien, Registry- und FTP-Paketen kommt über
    ''' Job.NachXML und Job.VonXML gleich zurück (alle Werte abweichend von den Vorgaben).
    ''' </summary>
    <Fact>
    Public Sub JobKommtUeberXmlGleichZurueck()
        Dim oJob As New Job("Rundreise")
        With oJob
            .sArchivPfad = "/srv/archiv" : .nAnzahlArchive = 5 : .FormatArchiv = ArchivFormat.SevenZip
            .TypSicherung = SicherungsTyp.Differentiell : .sProgramm = "prog.sh" : .sProgrammParameter = "BB_ARCHIVE -x"
            .bMitUnterverzeichnissen = False : .sPasswort = "zip-pw" : .sPasswortVerschluesselung = "crypt-pw"
            .bArchivBitLoeschen = True : .bBenachrichtigungBeiFehler = True : .bBenachrichtigungBeiErfolg = True
            .bBenachrichtigungMitArchiv = True : .bArchivAnFTPServerUebertragen = True
            .bVerschluesselung = True : .bLogdateienVerschluesseln = True : .bGesperrteDateienUeberspringen = False
            .bDateienExklusivOeffnen = False : .bLogdateiSchreiben = False : .bStandardFTPServerBenutzen = False
            .oOptionenZip.KompressionsLevel = KompressionsLevelZip.Maximal : .oOptionenZip.bDeflate64 = True
            .oOptionenZip.nSplitSize = 1440000 : .oOptionen7Zip.KompressionsLevel = KompressionsLevel7Zip.Ultra
            .oFTPServer.sAdresse = "ftp.example" : .oFTPServer.nPort = 2121 : .oFTPServer.sPasswort = "ftp-pw"
            .oFTPServer.bPassiv = False : .oFTPServer.nVersuche = 3
            .DateiHinzufuegen("/home/a") : .DateiHinzufuegen("/home/b.txt") : .AusschlussDateiHinzufuegen("*.tmp")
        End With

        Dim oPaket As New RegistryPaket With {.sName = "Paket"}
        oPaket.SchluesselHinzufuegen("HKEY_CURRENT_USER\Software\A")
        oPaket.SchluesselHinzufuegen("HKEY_CURRENT_USER\Software\B")
        oJob.oBackupPaket.RegistryPaketHinzufuegen(oPaket)
        oJob.oBackupPaket.RegistryPaketHinzufuegen(New RegistryPaket("HKEY_LOCAL_MACHINE\Software\C"))

        Dim oFTPPaket As New FTPPaket
        oFTPPaket.oFTPServer.sAdresse = "127.0.0.1" : oFTPPaket.oFTPServer.sBenutzer = "u" : oFTPPaket.oFTPServer.sPasswort = "p"
        oFTPPaket.oDateien.DateiHinzufuegen("/pub/x")
        oFTPPaket.oDateien.AusschlussdateiHinzufuegen("*.bak")
        oJob.oBackupPaket.oFTPPakete.Add(oFTPPaket)

        With oJob.oAusfuehrung
            ' A weekly cyclic schedule also gets daily and monthly times and month days 0 and 14,
            ' so fields that the chosen type does not use must round-trip as well.
            .AusfuehrungsArt = AusfuehrungsTyp.Woechentlich : .bZyklisch = True : .bBeimStarten = False
            .dtAusfuehrungsStart = New Date(2030, 5, 6, 7, 8, 0) : .nIntervall = 15
            .ZeitTaeglich = New TimeSpan(7, 30, 0) : .ZeitMonatlich = New TimeSpan(22, 5, 0)
            .oTage(Tage.Mittwoch).bAusfuehren = True : .oTage(Tage.Mittwoch).AusfuehrungsZeit = New TimeSpan(13, 45, 0)
            .oMonatsTage(0).bAusfuehren = True : .oMonatsTage(14).bAusfuehren = True
        End With

        Dim oDokument As New XmlDocument
        Dim oElement As XmlElement = oJob.NachXML(oDokument)
        Dim oGeladen As New Job("")
        oGeladen.VonXML(oElement)

        ' Serialising the loaded job again must give identical XML, which catches any attribute
        ' that VonXML drops or alters.
        Assert.Equal(oElement.OuterXml, oGeladen.NachXML(New XmlDocument).OuterXml)
        Assert.Equal(oJob.Id, oGeladen.Id)
        ' Passwords are compared against their plain values, so whatever form they take inside the
        ' XML, VonXML must restore the original strings.
        Assert.Equal("zip-pw", oGeladen.sPasswort)
        Assert.Equal("crypt-pw", oGeladen.sPasswortVerschluesselung)
        Assert.Equal("p", oGeladen.oBackupPaket.oFTPPakete.Item(0).oFTPServer.sPasswort)
        Assert.Equal(2, oGeladen.oBackupPaket.oFTPPakete.Item(0).oDateien.Count)
        Assert.Equal({"HKEY_CURRENT_USER\Software\A", "HKEY_CURRENT_USER\Software\B"}, oGeladen.oBackupPaket.oRegistryPakete(0).oSchluessel)
        Assert.True(oGeladen.oBackupPaket.oRegistryPakete(1).bEinfach)
        ' Both schedules must give the same next run, which shows that the loaded times and days
        ' act exactly like the originals.
        Assert.Equal(oJob.NaechsteAusfuehrungErmitteln(), oGeladen.NaechsteAusfuehrungErmitteln())

        ' FTP-Pakete lassen sich nach der Serveradresse sortieren
        For Each sAdresse As String In {"ftp.b", "ftp.a"}
            ' Add returns the package it added, so its server address can be set in the same
            ' statement.
            oGeladen.oBackupPaket.oFTPPakete.Add(New FTPPaket).oFTPServer.sAdresse = sAdresse
        Next
        oGeladen.oBackupPaket.oFTPPakete.Sortieren()
        Assert.Equal({"127.0.0.1", "ftp.a", "ftp.b"}, oGeladen.oBackupPaket.oFTPPakete.Cast(Of FTPPaket).Select(Function(o) o.oFTPServer.sAdresse))
    End Sub

End Class
