' Shows a modal dialog that asks for a password twice and returns it to the caller. PasswortHolen
' opens the form, and the OK handler stores the value only when both trimmed entries match and are
' at least six characters long.
Imports BakBot.Allgemein

''' <summary>Frage nach einem Passwort</summary>
Public Class frmPasswort

    ''' <summary>
    ''' Stays empty unless OK succeeds, so after cancel or closing the window the caller gets "".
    ''' </summary>
    Private m_sPasswort As String = ""

    ''' <summary>Eingegebenes Passwort prüfen und übernehmen</summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim Passwort1 As String
        Dim Passwort2 As String
        Passwort1 = Trim(txtPasswort1.Text)
        Passwort2 = Trim(txtPasswort2.Text)
        ' Spaces are trimmed first, so " abcdef " counts as six characters.
        If Passwort1.Length >= 6 And Passwort2.Length >= 6 Then
            If Passwort1 = Passwort2 Then
                m_sPasswort = Passwort1
                Me.Close()
            Else
                Meldungen.Fehler(ResString("PwdNoMatch"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            Meldungen.Fehler(ResString("PwdEnter"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>Dialogfeld öffnen, Passwort holen und zurückgeben</summary>
    Public Shared Function PasswortHolen() As String
        Using pf As New frmPasswort
            pf.ShowDialog()
            ' Read after the dialog closes but before End Using disposes the form.
            Return pf.m_sPasswort
        End Using
    End Function

    ''' <summary>Initialisierungen</summary>
    Private Sub frmPasswort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtPasswort1.Text = ""
        Me.txtPasswort2.Text = ""
    End Sub

    Private Sub btnAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbbruch.Click
        ' Dialog schließen, ohne ein Passwort zu übernehmen
        Me.Close()
    End Sub

End Class
