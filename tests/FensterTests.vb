Imports System.Reflection

''' <summary>
''' Die Fenster der Anwendung unter Xvfb: Hauptfenster mit Jobverwaltung über den AppController,
''' Dialoge über ihre eigenen Aufrufe, das Verschlüsselungswerkzeug mit Ordner.
''' </summary>
Public Class FensterTests

    ''' <summary>
    ''' Wie Sub Main: der globale AppController, den einige Fenster lesen.
    ''' </summary>
    Public Sub New()
        GetType(AppController).Assembly.GetType("BakBot.Anwendung.modStart").GetField("g_oAppController").SetValue(Nothing, AppController.GetInstance)
    End Sub

    ''' <summary>
    ''' Führt oAufruf aus, der modale Fenster öffnet, und reicht dabei alle 200 ms das oberste
    ''' offene Fenster an oAntwort; nach 60 s wird es stattdessen geschlossen, damit der Test endet.
    ''' </summary>
    Private Shared Sub Bedienen(ByVal oAufruf As Action, ByVal oAntwort As Action(Of Form))
        Dim dEnde As Date = Date.Now.AddSeconds(60)
        Using oTimer As New Timer With {.Interval = 200}
            AddHandler oTimer.Tick, Sub()
                                        If Application.OpenForms.Count = 0 Then Return
                                        Dim oFenster As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                        If Date.Now > dEnde Then oFenster.Close() Else oAntwort(oFenster)
                                    End Sub
            oTimer.Start()
            oAufruf()
        End Using
    End Sub

    Private Shared Function Feld(ByVal oFenster As Form, ByVal sName As String) As Control
        Return oFenster.Controls.Find(sName, True)(0)
    End Function

    ''' <summary>
    ''' Jeder Dialog öffnet sich über den Aufruf, mit dem das Programm ihn zeigt, ohne dass
    ''' eine Fehlermeldung oder ein anderes Fenster erscheint.
    ''' </summary>
    <Theory>
    <InlineData("frmHinweis"), InlineData("frmRegistrierung"), InlineData("frmPasswort"), InlineData("frmService")>
    <InlineData("frmFTPServer"), InlineData("frmBackupVorlagen"), InlineData("frmBackupVorlageEintrag")>
    <InlineData("frmBackupVorlAuswahl"), InlineData("frmLogsAuswahl"), InlineData("frmRegistry")>
    <InlineData("frmSystemOrdner"), InlineData("frmInfo"), InlineData("frmVerschluesselung"), InlineData("frmFTPAuswahl")>
    Public Sub DialogOeffnetSich(ByVal sTyp As String)
        Dim nPort As Integer = PythonServer.FreierPort
        Dim sOrdner As String = Path.Combine(Path.GetTempPath, "ftpauswahl")
        Directory.CreateDirectory(sOrdner)
        File.WriteAllText(Path.Combine(sOrdner, "a.txt"), "a")
        Directory.CreateDirectory(Path.Combine(sOrdner, "pub", "docs"))
        File.WriteAllText(Path.Combine(sOrdner, "pub", "docs", "d1.txt"), "d")
        Dim oFTPPaket As New FTPPaket With {.oFTPServer = New FTPServer With {.sAdresse = "127.0.0.1", .nPort = nPort, .sBenutzer = "bak", .sPasswort = "geheim", .nVersuche = 1, .nPause = 0}}
        Dim oGezeigt As New List(Of String)
        Using oServer As PythonServer = If(sTyp = "frmFTPAuswahl", New PythonServer(String.Format("-m pyftpdlib -i 127.0.0.1 -p {0} -d {1} -u bak -P geheim", nPort, sOrdner), nPort), Nothing)
            Bedienen(Sub()
                         Select Case sTyp
                             Case "frmHinweis" : Dim oHinweis As New frmHinweis With {.sAnzahlTage = "30"} : oHinweis.ShowDialog()
                             Case "frmRegistrierung" : Call New frmRegistrierung().RegistrierungDurchfuehren()
                             Case "frmPasswort" : frmPasswort.PasswortHolen()
                             Case "frmService" : frmService.ServiceKonfigurieren(New ServiceConfig)
                             Case "frmFTPServer" : frmFTPServer.FTPServerKonfigurieren(New FTPServer)
                             Case "frmBackupVorlagen" : Assert.Null(frmBackupVorlagen.VorlagenVerwalten(New BackupVorlagen)) ' Schließen verwirft wie Abbrechen
                             Case "frmBackupVorlageEintrag" : frmBackupVorlageEintrag.EintragHinzufuegen(BackupVorlageEintrag.BackupVorlageEintragTyp.Datei)
                             Case "frmBackupVorlAuswahl" : frmBackupVorlAuswahl.VorlageHolen(New BackupVorlagen)
                             Case "frmLogsAuswahl" : frmLogsAuswahl.HoleLogs(True, True, True)
                             Case "frmRegistry" : frmRegistry.RegistryKeyHolen(Nothing)
                             Case "frmSystemOrdner" : frmSystemOrdner.SystemOrdnerHolen()
                             Case "frmInfo" : Call New frmInfo().ShowDialog()
                             Case "frmVerschluesselung" : frmVerschluesselung.Verschluesseln()
                             Case "frmFTPAuswahl"
                                 frmFTPAuswahl.FTPServerDurchsuchen(oFTPPaket)
                         End Select
                     End Sub,
                     Sub(oFenster)
                         ' Die Auswahl zeigt den Startordner, die Wurzel des Servers, ohne ".." (a.txt, pub); eine Datei
                         ' zwei Ordner tiefer kommt relativ zum Anmeldeordner ins Paket
                         If TypeOf oFenster Is frmFTPAuswahl And oGezeigt.Count = 0 Then
                             Dim oListe As ListView = CType(Feld(oFenster, "oVerzeichnisLV"), ListView)
                             oGezeigt.Add(oListe.Items.Count.ToString)
                             ' Außerhalb des Timers, damit eine Fehlermeldung als Fenster gezählt und geschlossen wird
                             oFenster.BeginInvoke(New MethodInvoker(Sub()
                                                                        For Each sUnterordner As String In {"pub", "docs"}
                                                                            GetType(frmFTPAuswahl).GetMethod("OrdnerAnzeigen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oFenster, {sUnterordner})
                                                                        Next
                                                                        oListe.Items.Cast(Of ListViewItem).Single(Function(o) o.Text = "d1.txt").Selected = True
                                                                        CType(Feld(oFenster, "btnHinzufuegen"), Button).PerformClick()
                                                                    End Sub))
                             Return
                         End If
                         oGezeigt.Add(oFenster.GetType.Name)
                         oFenster.Close()
                     End Sub)
        End Using
        Assert.Equal(If(sTyp = "frmFTPAuswahl", {"2", sTyp}, {sTyp}), oGezeigt.Distinct)
        If sTyp = "frmFTPAuswahl" Then Assert.Equal({"pub/docs/d1.txt"}, oFTPPaket.oDateien.Cast(Of BackupVorlageEintrag).Select(Function(o) o.sWert))
    End Sub

    ''' <summary>
    ''' Das Hauptfenster zeigt einen über den AppController angelegten Job; sein im Fenster
    ''' geänderter Name steht nach dem Speichern in der Einstellungsdatei. Zwei Spiegelungen aus
    ''' der Einstellungsdatei werden angezeigt, der ersten wird ein Ziel hinzugefügt und, während es
    ''' bearbeitet wird, wieder gelöscht; ein
    ''' nicht registrierter Dienst steht als nicht installiert in der Statusleiste.
    ''' </summary>
    <Fact>
    Public Sub HauptfensterLegtJobAnUndSpeichertIhn()
        Using New DatenSicherung
            Dim oApp As AppController = AppController.GetInstance
            Dim oStartForm As FieldInfo = GetType(AppController).GetField("m_oStartForm", BindingFlags.NonPublic Or BindingFlags.Instance)
            For Each sQuelle As String In {"/quelle1", "/quelle2"}
                Dim oSpiegelung As New Spiegelung With {.sQuellverzeichnis = sQuelle}
                oSpiegelung.SpiegelOrdnerHinzufuegen(sQuelle & "-ziel")
                oApp.oAnwendung.oSpiegelungen.Add(oSpiegelung)
            Next
            oApp.oAnwendung.EinstellungenSpeichern()
            oApp.oAnwendung.EinstellungenLaden()
            Dim oFenster As New frmStart
            oStartForm.SetValue(oApp, oFenster)
            Try
                oFenster.Init(oApp)
                oFenster.Show()
                ' Wie AppController beim Start
                CType(GetType(AppController).GetField("SpiegelungenListeGeaendertEvent", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oApp), [Delegate]).DynamicInvoke(oApp.oAnwendung.oSpiegelungen)
                CType(Feld(oFenster, "tabModus"), TabControl).SelectedTab = CType(Feld(oFenster, "tabPageModusSpiegel"), TabPage)
                Feld(oFenster, "txtSpiegelOrdner").Text = "/neues-ziel"
                CType(Feld(oFenster, "btnSpiegelOrdnerHinzufuegen"), Button).PerformClick()
                Dim oZiele As ListView = CType(Feld(oFenster, "oSpiegelOrdnerListView"), ListView)
                Assert.Equal({"/quelle1-ziel", "/neues-ziel"}, oZiele.Items.Cast(Of ListViewItem).Select(Function(o) o.Text))
                ' Ein Ziel im geöffneten Bearbeitungsfeld wird über das Kontextmenü gelöscht; danach malt das Fenster ohne Fehler
                oZiele.Items(1).BeginEdit()
                GetType(SpiegelOrdnerListView).GetMethod("ContextLoeschen_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oZiele, {Nothing, EventArgs.Empty})
                oFenster.Refresh()
                Assert.Equal({"/quelle1-ziel"}, oZiele.Items.Cast(Of ListViewItem).Select(Function(o) o.Text))
                ' Ein Dienst, der sich nicht abfragen lässt, steht als nicht installiert in der Statusleiste
                GetType(AppController).GetProperty("m_oServiceController", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oApp, New ServiceProcess.ServiceController("NichtRegistriert"))
                GetType(AppController).GetMethod("ServiceStatusPruefen", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oApp, {Nothing})
                Assert.Equal(String.Format(ResString("ServiceNotInstalled"), ResString("ServiceName")), CType(GetType(frmStart).GetProperty("pnlServiceStatus", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(oFenster), StatusBarPanel).Text)
                ' Ohne Application.DoEvents: die WM_PAINT-Behandlung der Listen malt unter Mono endlos neu
                oApp.AnforderungJobAnlegen()
                Assert.Equal(ResString("NewJobName"), Feld(oFenster, "txtJobName").Text)
                Feld(oFenster, "txtJobName").Text = "Fensterjob"
                Assert.True(oApp.AnforderungEinstellungenSpeichern(False, True))
                Assert.Contains("Fensterjob", File.ReadAllText(Path.Combine(DatenSicherung.sDatenPfad, "Settings.xml")))
                Assert.Contains(CType(Feld(oFenster, "oJobsListView"), ListView).Items.Cast(Of ListViewItem), Function(oEintrag) oEintrag.Text = "Fensterjob")
            Finally
                ' Abgemeldet schließt das Fenster, ohne die Anwendung zu beenden
                oStartForm.SetValue(oApp, Nothing)
                GetType(frmStart).GetProperty("m_oAppController", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oFenster, Nothing)
                oFenster.Hide()
                oFenster.Dispose()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Ein Registry-Schlüssel einer Vorlage kommt in das Paket mit dem Namen der Vorlage, auch
    ''' wenn ein einzelner Schlüssel so heißt; beim Holen des Backup-Pakets bleiben beide erhalten.
    ''' </summary>
    <Fact>
    Public Sub VorlagenschluesselKommtInsGleichnamigePaket()
        Dim oPaket As New BackupPaket
        oPaket.RegistryPaketHinzufuegen(New RegistryPaket("Office"))
        Dim oTreeView As New RegistryPaketeTreeView
        oTreeView.Initialisieren(oPaket)
        oTreeView.SchluesselHinzufuegen("Office", "HKEY_CURRENT_USER\Software\Office")
        Assert.Equal({"Office: HKEY_CURRENT_USER\Software\Office", "Office: Office"},
                     oTreeView.BackupPaketHolen.oRegistryPakete.Select(Function(o) o.sName & ": " & String.Join(", ", o.oSchluessel)))
    End Sub

    ''' <summary>
    ''' Das Verschlüsselungswerkzeug verschlüsselt einen Ordner samt Unterordner mit dem im
    ''' Passwortdialog eingegebenen Passwort und stellt ihn beim Entschlüsseln wieder her.
    ''' </summary>
    <Fact>
    Public Sub VerschluesselungswerkzeugVerUndEntschluesseltOrdner()
        Dim sOrdner As String = Path.Combine(Path.GetTempPath, "krypto" & Guid.NewGuid.ToString("N"))
        Dim sDatei As String = Path.Combine(sOrdner, "unter", "b.txt")
        Directory.CreateDirectory(Path.GetDirectoryName(sDatei))
        File.WriteAllText(Path.Combine(sOrdner, "a.txt"), "Inhalt A")
        File.WriteAllText(sDatei, New String("b"c, 100000))
        Try
            For Each oAufruf As Action In {New Action(AddressOf frmVerschluesselung.Verschluesseln), New Action(AddressOf frmVerschluesselung.Entschluesseln)}
                Dim bGestartet As Boolean = False
                Bedienen(oAufruf, Sub(oFenster)
                                      If TypeOf oFenster Is frmPasswort Then
                                          Feld(oFenster, "txtPasswort1").Text = "geheim1" : Feld(oFenster, "txtPasswort2").Text = "geheim1"
                                          CType(Feld(oFenster, "btnOk"), Button).PerformClick()
                                      ElseIf Not bGestartet Then
                                          bGestartet = True
                                          CType(Feld(oFenster, "oDateienLV"), VerschluesselungListView).OrdnerHinzufuegen(sOrdner)
                                          ' Der Passwortdialog öffnet sich außerhalb des Timers, der sonst ruht
                                          oFenster.BeginInvoke(New MethodInvoker(AddressOf CType(Feld(oFenster, "btnStart"), Button).PerformClick))
                                      ElseIf Feld(oFenster, "btnStart").Enabled And CType(Feld(oFenster, "oDateienLV"), ListView).Items.Count = 0 Then
                                          oFenster.Close()
                                      End If
                                  End Sub)
                If oAufruf.Method.Name = "Verschluesseln" Then
                    Assert.False(File.Exists(sDatei))
                    Assert.NotEqual("Inhalt A", File.ReadAllText(Path.Combine(sOrdner, "a.txt.bbt")))
                End If
            Next
            Assert.Equal("Inhalt A", File.ReadAllText(Path.Combine(sOrdner, "a.txt")))
            Assert.Equal(New String("b"c, 100000), File.ReadAllText(sDatei))
            Assert.Equal(2, Directory.GetFiles(sOrdner, "*", SearchOption.AllDirectories).Length)
        Finally
            Directory.Delete(sOrdner, True)
        End Try
    End Sub

End Class
