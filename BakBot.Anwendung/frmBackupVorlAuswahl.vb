Option Explicit On

Imports BakBot.Allgemein

''' <summary>
''' Dialog zur Auswahl einer Backup-Vorlage.
''' </summary>
Public Class frmBackupVorlAuswahl
    Private m_oVorlage As BackupVorlage
    Private m_oVorlagen As BackupVorlagen

    ''' <summary>
    ''' Ruft den Dialog zur Auswahl einer Backup-Vorlage auf.
    ''' </summary>
    ''' <param name="oVorlagen">Die anzuzeigenden Vorlagen ûbergeben</param>
    ''' <returns>Die ausgewûhlte Vorlage oder NULL falls abgebrochen</returns>
    Public Shared Function VorlageHolen(ByRef oVorlagen As BackupVorlagen) As BackupVorlage
        Using frmAuswahl As New frmBackupVorlAuswahl
            ' Must be set before ShowDialog, since Load reads it.
            frmAuswahl.m_oVorlagen = oVorlagen
            frmAuswahl.ShowDialog()
            ' The result comes from m_oVorlage, not from ShowDialog, because Close() on a modal form
            ' reports Cancel even after a pick.
            Return frmAuswahl.m_oVorlage
        End Using
    End Function

    Private Sub frmBackupVorlAuswahl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Anzeige der Vorlagen initiieren
        Me.oVorlagenLV.Initialisieren(m_oVorlagen, True)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Call Auswaehlen()
    End Sub

    Private Sub Auswaehlen()
        ' Only exactly one selected entry is accepted; otherwise the dialog stays open.
        If Me.oVorlagenLV.SelectedItems.Count = 1 Then
            Me.m_oVorlage = CType(Me.oVorlagenLV.SelectedItems(0).Tag, BackupVorlage)
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' The passed template is ignored so the single-selection rule applies here too.
    ''' </summary>
    Private Sub oVorlagenLV_DoppelKlick(ByVal oVorlage As BakBot.Allgemein.BackupVorlage) Handles oVorlagenLV.DoppelKlick
        Call Auswaehlen()
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.m_oVorlage = Nothing
    End Sub

End Class
