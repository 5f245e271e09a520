Partial Public Class frmService

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Code, der nach dem Aufruf von InitializeComponent() hinzugefügt wird
        m_bErgebnis = False

    End Sub

#Region " Member Variablen "

    ''' <summary>
    ''' Holds the result from the last OK click: True only if the input was valid and applied. ServiceKonfigurieren returns this value.
    ''' </summary>
    Private m_bErgebnis As Boolean
    Private m_oServiceConfig As BakBot.Allgemein.ServiceConfig

    ' Konstanten
    Private Const PASSWORT_LEER As String = "**********"

#End Region

#Region " Public Methoden "

    ''' <summary>
    ''' ServiceKonfigurieren
    ''' </summary>
    ''' <param name="oServiceConfig">Die zuändernde Konfiguration</param>
    Public Shared Function ServiceKonfigurieren(ByRef oServiceConfig As BakBot.Allgemein.ServiceConfig) As Boolean
        ' The form edits the caller's object through m_oServiceConfig, not a copy.
        Dim oFrm As New frmService

        ' Konfiguration übernehmen
        oFrm.m_oServiceConfig = oServiceConfig

        ' Informationen in das Formular übernehmen
        oFrm.Transfer(oFrm.m_oServiceConfig, FormularTransferModus.SpeicherInFormular)

        ' Formular anzeigen
        oFrm.ShowDialog()

        ' Resultat zurückliefern
        ServiceKonfigurieren = oFrm.m_bErgebnis
        oFrm.Dispose()
    End Function

#End Region

#Region " Eventhandler "

    ''' <summary>
    ''' Ruft die Daten aus dem Formular ab und ändert die Service-Konfiguration
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Daten abrufen
        m_bErgebnis = Transfer(m_oServiceConfig, FormularTransferModus.FormularInSpeicher)

        ' Wenn Daten gültig waren, Konfiguration vornehmen
        If m_bErgebnis Then
            ' The dialog closes only when applying returns enuOk. Otherwise it stays open for
            ' another try.
            If AppController.GetInstance().BakBotServiceKonfigurationAendern(m_oServiceConfig) = BakBot.Allgemein.ServiceConfig.ServiceConfigStatus.enuOk Then
                Me.Close()
            Else
                m_bErgebnis = False
            End If
        End If
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        ' Formular schliessen
        Me.Close()
    End Sub

    ''' <summary>
    ''' Aktiviert oder deaktiviert Felder beim Markieren des Benutzertyps - lokales System vs. Benutzerkonto
    ''' </summary>
    Private Sub AnzeigeVerwalten()
        If rbnSystemLokal.Checked = True Then
            txtBenutzer.Enabled = False
            lblPasswort1.Enabled = False
            lblPasswort2.Enabled = False
            txtPasswort1.Enabled = False
            txtPasswort2.Enabled = False
        Else
            txtBenutzer.Enabled = True
            lblPasswort1.Enabled = True
            lblPasswort2.Enabled = True
            txtPasswort1.Enabled = True
            txtPasswort2.Enabled = True
        End If
    End Sub

    Private Sub rbnSystemLokal_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnSystemLokal.CheckedChanged
        AnzeigeVerwalten()
    End Sub

    Private Sub rbnKonto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbnKonto.CheckedChanged
        AnzeigeVerwalten()
    End Sub

    ''' <summary>
    ''' Kontrolle auf gültige Werte beim Verlassen des Kontofelds
    ''' </summary>
    Private Sub txtBenutzer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBenutzer.LostFocus
        If txtBenutzer.Text.Length > 0 Then
            If txtBenutzer.Text.IndexOf("\") = -1 Then
                ' A name without a backslash gets the local-machine prefix, so "backup" becomes
                ' ".\backup". This runs only when the field loses focus.
                txtBenutzer.Text = ".\" & txtBenutzer.Text
            End If
        End If
    End Sub

#End Region

#Region " Private Methoden "

    ''' <summary>
    ''' Copies between the configuration and the form in either direction. It returns True only for
    ''' FormularInSpeicher with valid input, and SpeicherInFormular always returns False.
    ''' </summary>
    Private Function Transfer(ByRef oServiceConfig As BakBot.Allgemein.ServiceConfig, ByVal TransferModus As FormularTransferModus) As Boolean
        Dim bErgebnis As Boolean
        bErgebnis = False

        ' Abhängig vom Modus
        If TransferModus = FormularTransferModus.SpeicherInFormular Then
            ' Daten aus dem Speicher in das Formular kopieren
            txtBenutzer.Text = oServiceConfig.sKonto
            ' The stored password is never shown. Both fields get the placeholder, and an
            ' unchanged placeholder on OK means the stored password is kept.
            txtPasswort1.Text = PASSWORT_LEER
            txtPasswort2.Text = PASSWORT_LEER

            Select Case oServiceConfig.StartArt
                Case Win32Api.SERVICE_AUTO_START
                    rbnAutomatisch.Checked = True
                Case Win32Api.SERVICE_DEMAND_START
                    rbnManuell.Checked = True
                Case Win32Api.SERVICE_DISABLED
                    rbnDeaktiviert.Checked = True
                ' Any start type not listed above is shown as disabled.
                Case Else
                    rbnDeaktiviert.Checked = True
            End Select

            ' Setting Checked raises CheckedChanged, which calls AnzeigeVerwalten. This enables or
            ' disables the account and password fields to match.
            If oServiceConfig.bBenutzerSystemLokal Then
                rbnSystemLokal.Checked = True
            Else
                rbnKonto.Checked = True
            End If

        ElseIf TransferModus = FormularTransferModus.FormularInSpeicher Then
            ' Daten aus dem Formular in den Speicher kopieren. Weil sie erst dort validiert werden, zuerst ein neues Objekt erzeugen

            ' Daten aus dem formular einlesen, abhängig von der eingestellten Option
            Dim oServiceConfigFormular As New BakBot.Allgemein.ServiceConfig
            oServiceConfigFormular.sKonto = txtBenutzer.Text
            ' Only the first field is stored. The second field is used only for the match check
            ' below.
            oServiceConfigFormular.sPasswort = txtPasswort1.Text

            If rbnAutomatisch.Checked = True Then
                oServiceConfigFormular.StartArt = Win32Api.SERVICE_AUTO_START
            ElseIf rbnManuell.Checked = True Then
                oServiceConfigFormular.StartArt = Win32Api.SERVICE_DEMAND_START
            ElseIf rbnDeaktiviert.Checked = True Then
                oServiceConfigFormular.StartArt = Win32Api.SERVICE_DISABLED
            End If

            oServiceConfigFormular.bBenutzerSystemLokal = rbnSystemLokal.Checked

            ' Prüfen, ob die Parameter gültig sind
            If oServiceConfigFormular.bBenutzerSystemLokal Then
                ' Lokaler servicestart: alles okay
                bErgebnis = True
            Else
                ' Start mit einem bestimmten Benutzerkonto ausgewählt: Prüfen ob Konto angegeben --ist--
                If oServiceConfigFormular.sKonto.Length = 0 Then
                    Meldungen.Fehler(BakBot.Allgemein.modAllgemein.ResString("SrvCfgNoAccount"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    ' Wenn sich System/Konto geändert hat, wurde dennoch ein Passwort eingegeben, Passwort zurücksetzen
                    If ((oServiceConfig.bBenutzerSystemLokal <> oServiceConfigFormular.bBenutzerSystemLokal) Or _
                        (oServiceConfig.sKonto <> oServiceConfigFormular.sKonto)) AndAlso _
                        (PASSWORT_LEER = oServiceConfigFormular.sPasswort) Then
                        ' When the account or the local-system choice has changed, the old
                        ' password must not carry over. Clearing the placeholder here sends the
                        ' input to the "enter password" error below.
                        oServiceConfigFormular.sPasswort = ""
                    End If
                    ' Prüfen, ob Passwort oder leerer String eingetragen wurde
                    If oServiceConfigFormular.sPasswort = PASSWORT_LEER Then
                        ' In diesem Fall hat sich der Anwender entschlossen, das Passwort nicht zu ändern
                        ' Daher wird der Leerstring übertragen, und der Wert sZufallspasswort nicht geändert
                        oServiceConfigFormular.sPasswort = ""
                        ' The placeholder is turned into an empty string so the stored password
                        ' stays unchanged. The second field is not compared in this case.
                        bErgebnis = True
                    ElseIf oServiceConfigFormular.sPasswort.Length = 0 Then
                        ' Passwortfelder ist leer
                        Meldungen.Fehler(BakBot.Allgemein.modAllgemein.ResString("SrvCfgPwdEnter"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf (txtPasswort1.Text <> txtPasswort2.Text) Then
                        ' Passwortfelder stimmen nicht überein
                        Meldungen.Fehler(BakBot.Allgemein.modAllgemein.ResString("SrvCfgPwdNoMatch"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        bErgebnis = True
                    End If
                End If
            End If

            ' Wenn alles in Ordnung war, die einzelnen Felder im Originalobjekt --oServiceConfig-- ändern
            If bErgebnis = True Then
                ' The caller's object changes only after validation passes. Invalid input leaves
                ' it untouched.
                oServiceConfigFormular.KopiereNach(oServiceConfig)
            End If
        End If

        ' Ergebnis zurückgeben
        Transfer = bErgebnis
    End Function

#End Region
End Class
