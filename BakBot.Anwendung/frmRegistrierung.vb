' Modal dialog for entering a license key: the trimmed key, if not empty, goes to the application
' object, and on success the controller is told of the license change and a message names the
' registered user before the dialog closes.
Imports BakBot.Allgemein

Public Class frmRegistrierung
    Private Sub frmRegistrierung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtKey.Text = ""
    End Sub

    Public Sub RegistrierungDurchfuehren()
        ' Blocks until the dialog closes.
        ShowDialog()
    End Sub

    Private Sub btnRegistrierung_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRegistrierung.Click
        Dim sKey As String
        sKey = txtKey.Text.Trim

        If sKey = "" Then
            Meldungen.Fehler(ResString("RegistrationEnter"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            txtKey.Focus()
            Return
        End If

        ' Success is read back from bRegistriert after the call; on failure the dialog stays open
        ' for another attempt.
        g_oAppController.oAnwendung.LizenzschluesselEingeben(sKey)
        If g_oAppController.oAnwendung.bRegistriert = True Then
            g_oAppController.LizenzGeaendert()
            Meldungen.Info(String.Format(ResString("RegistrationSuccess"), vbCrLf, g_oAppController.oAnwendung.sBenutzer), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            Meldungen.Fehler(ResString("RegistrationFailed"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub
End Class
