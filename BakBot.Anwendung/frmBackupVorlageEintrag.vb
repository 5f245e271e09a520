Public Class frmBackupVorlageEintrag

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Private, so the form is only created through EintragHinzufuegen and EintragBearbeiten.
    ''' </summary>
    Private Sub New(ByVal FormModus As Modus, ByVal oEintrag As BakBot.Allgemein.BackupVorlageEintrag)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        'Initialisierungen
        m_bUebernehmen = False

        'Modus hinterlegen
        m_FormModus = FormModus
        m_oEintrag = oEintrag

    End Sub

#End Region

    Private Enum Modus
        Hinzufuegen
        Bearbeiten
    End Enum

#Region " Membervariablen, -konstanten und -strukturen "

    Private m_bUebernehmen As Boolean
    Private m_FormModus As Modus
    Private m_oEintrag As BakBot.Allgemein.BackupVorlageEintrag

#End Region 'Membervariablen, -konstanten und -strukturen

#Region " Properties "

#End Region 'Properties

#Region " Funktionen "

    ' Zeigt die Eigenschaften des Eintrages übersichtlich an
    Public Shared Function EintragHinzufuegen(ByVal EintragTyp As BakBot.Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp) As BakBot.Allgemein.BackupVorlageEintrag

        Dim oFrm As BakBot.Anwendung.frmBackupVorlageEintrag = Nothing
        Dim oEintrag As BakBot.Allgemein.BackupVorlageEintrag = Nothing

        ' Erzeugen
        oFrm = New BakBot.Anwendung.frmBackupVorlageEintrag(Modus.Hinzufuegen, New BakBot.Allgemein.BackupVorlageEintrag(EintragTyp))

        ' Anzeigen (wird erst mal als Dialog initiiert)
        oFrm.ShowDialog()
        oFrm.Dispose()

        ' Wurde übernehmen gedrückt ?
        If oFrm.m_bUebernehmen = True Then
            ' Returned only after OK with non-empty text, so sWert holds the text as typed.
            Return (oFrm.m_oEintrag)
        Else
            ' oEintrag is still Nothing here, so a cancelled add returns Nothing to the
            ' caller.
            Return (oEintrag)
        End If

    End Function

    ''' <summary>
    ''' Changes the passed entry directly and writes sWert only when OK was accepted; returns
    ''' True in exactly that case.
    ''' </summary>
    Public Shared Function EintragBearbeiten(ByVal oEintrag As BakBot.Allgemein.BackupVorlageEintrag) As Boolean

        Dim oFrm As BakBot.Anwendung.frmBackupVorlageEintrag = Nothing

        ' Erzeugen
        oFrm = New BakBot.Anwendung.frmBackupVorlageEintrag(Modus.Bearbeiten, oEintrag)

        ' Anzeigen (wird erst mal als Dialog initiiert)
        oFrm.ShowDialog()
        oFrm.Dispose()

        ' Wurde übernehmen gedrückt ?
        Return (oFrm.m_bUebernehmen)

    End Function

#End Region

#Region " Ereignisfunktionen "

    ' Übernehmen
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        ' Übernehmen ist ok
        m_bUebernehmen = True

        ' Formular schließen
        Me.Close()

    End Sub

    ' Abbruch
    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click

        ' Formular schließen
        Me.Close()

    End Sub

    ' Beim Laden
    Private Sub frmBackupVorlageEintrag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sCaption As String = ""
        Dim sPrompt As String = ""

        ' Caption definieren
        Select Case m_FormModus

            Case Modus.Hinzufuegen
                sCaption = Me.lblCaptNeu.Text

            Case Modus.Bearbeiten
                sCaption = Me.lblCaptBearbeiten.Text

        End Select
        Me.Text = sCaption

        ' Prompt festlegen
        sPrompt = ""
        ' A type not listed here leaves the prompt empty and keeps the designer icon.
        Select Case m_oEintrag.EintragTyp

            Case BakBot.Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Datei
                sPrompt = lblDatei.Text
                ' Panel indexes follow the AddRange order in the designer (Datei, Ausschluss,
                ' Registry); reordering the panels changes which icon each type gets.
                Me.Icon = oStatusbar.Panels(0).Icon

            Case BakBot.Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Ausschluss
                sPrompt = lblAusschluss.Text
                Me.Icon = oStatusbar.Panels(1).Icon

            Case BakBot.Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Registry
                sPrompt = lblRegistry.Text
                Me.Icon = oStatusbar.Panels(2).Icon

        End Select
        lblPrompt.Text = sPrompt

        ' Aktuellen Wert anzeigen
        txtEintrag.Text = m_oEintrag.sWert

    End Sub

    ' Beim Schließen des Dialogs 
    Private Sub frmBackupVorlageEintrag_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Soll übernommen werden ?
        If m_bUebernehmen = True Then

            ' Ist der gesamte Text leer ?
            If txtEintrag.Text.Trim = "" Then
                ' Resetting the flag matters: if it stayed True, every later close, even by
                ' Abbruch or the window button, would re-run this check and cancel again.
                ' Blank or whitespace-only text keeps the dialog open.
                m_bUebernehmen = False
                e.Cancel = True
            Else
                ' Wert hinterlegen
                m_oEintrag.sWert = txtEintrag.Text
            End If

        End If

    End Sub

#End Region

End Class
