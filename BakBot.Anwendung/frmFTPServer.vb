' Lets the user edit an FTP server's settings in a modal dialog without changing the caller's
' object until the edits are accepted. FTPServerKonfigurieren works on a clone: Load fills the
' controls from the clone, OK sets the acceptance flag, and Closing then validates the controls
' and writes them into the clone, cancelling the close if validation fails. Only when the flag is
' still set is the clone copied back. The test button writes the controls into the clone the same
' way and passes the clone to the controller's FTP test.
Option Explicit On 

Imports BakBot.Allgemein
Imports BakBot.Allgemein.modConst

Public Class frmFTPServer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer Unterstützung "

    Public Sub New()
        MyBase.New()

        Call InitializeComponent()

    End Sub

#End Region

#Region "Interne Variablen"

    Private m_oFTPServer As Allgemein.FTPServer
    Private m_oFTPServerClone As Allgemein.FTPServer
    ''' <summary>
    ''' Set only by OK. Closing reads it to decide whether to validate, and FTPServerKonfigurieren
    ''' reads it to decide whether to copy back.
    ''' </summary>
    Private m_bUebernehmen As Boolean = False

#End Region

#Region "Öffentliche Funktionen"

    Public Shared Function FTPServerKonfigurieren(ByRef oFTPServer As Allgemein.FTPServer) As Boolean

        ' Formular kreieren
        Dim oFormular As New frmFTPServer

        ' All edits go to this copy, so cancelling leaves oFTPServer unchanged.
        oFormular.m_oFTPServerClone = oFTPServer.Clone()

        ' Per ShowDialog wird das Formular als modales Formular angezeigt
        oFormular.ShowDialog()

        ' Zuweisungen aktualisieren
        If oFormular.m_bUebernehmen Then oFormular.m_oFTPServerClone.CloneTo(oFTPServer)

        ' Überträgt Änderungen zurück.
        FTPServerKonfigurieren = oFormular.m_bUebernehmen
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here
        ' after its fields have been read.
        oFormular.Dispose()

    End Function

#End Region

#Region "Event-Steuerung"

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        m_bUebernehmen = True
        Me.Close()
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        Me.Close()
    End Sub

#End Region

#Region "Private Funktionen"

    ''' <summary>
    ''' Only the server address is required. A blank or whitespace-only entry shows a warning, moves
    ''' focus to that field and returns False.
    ''' </summary>
    Public Function PruefeEingaben() As Boolean

        Dim bGueltig As Boolean = True
        If txtFTPServer.Text.Trim() = "" Then
            Meldungen.Fehler(ResString("FTPNoServer"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtFTPServer.Focus()
            bGueltig = False
        End If

        PruefeEingaben = bGueltig

    End Function

    Private Function Transfer(ByVal TransferModus As FormularTransferModus) As Boolean

        Dim bErfolgreich As Boolean = True

        Select Case TransferModus

            Case FormularTransferModus.FormularInSpeicher

                bErfolgreich = PruefeEingaben()

                If bErfolgreich Then

                    ' The address is stored as typed. The Trim in PruefeEingaben only serves the
                    ' emptiness check.
                    m_oFTPServerClone.sAdresse = txtFTPServer.Text
                    m_oFTPServerClone.sBenutzer = txtFTPBenutzer.Text
                    m_oFTPServerClone.sPasswort = txtFTPPasswort.Text
                    m_oFTPServerClone.sStartVerzeichnis = txtFTPOrdner.Text
                    m_oFTPServerClone.nPort = CInt(txtFTPPort.Value)
                    m_oFTPServerClone.nVersuche = CInt(txtFTPVersuche.Value)
                    m_oFTPServerClone.nPause = CInt(txtFTPPause.Value)
                    m_oFTPServerClone.bPassiv = chkFTPPassiv.Checked

                End If

            Case FormularTransferModus.SpeicherInFormular

                txtFTPServer.Text = m_oFTPServerClone.sAdresse
                txtFTPBenutzer.Text = m_oFTPServerClone.sBenutzer
                txtFTPPasswort.Text = m_oFTPServerClone.sPasswort
                txtFTPOrdner.Text = m_oFTPServerClone.sStartVerzeichnis
                txtFTPPort.Value = m_oFTPServerClone.nPort
                txtFTPVersuche.Value = m_oFTPServerClone.nVersuche
                txtFTPPause.Value = m_oFTPServerClone.nPause
                chkFTPPassiv.Checked = m_oFTPServerClone.bPassiv

        End Select

        ' Loading into the form always returns True. Only the form-to-clone direction can fail.
        Transfer = bErfolgreich

    End Function

    Private Sub frmFTPServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call Transfer(FormularTransferModus.SpeicherInFormular)

    End Sub

    Private Sub frmFTPServer_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If m_bUebernehmen Then
            If Not Transfer(FormularTransferModus.FormularInSpeicher) Then
                ' Schließen-Vorgang abbrechen
                m_bUebernehmen = False
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub btnFTPTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFTPTest.Click
        ' The clone takes the edits even if the dialog is later cancelled, but the caller only
        ' receives them after OK.
        If Transfer(FormularTransferModus.FormularInSpeicher) Then
            Anwendung.AppController.GetInstance.FTPTestDurchfuehren(m_oFTPServerClone)
        End If
    End Sub

#End Region

End Class
