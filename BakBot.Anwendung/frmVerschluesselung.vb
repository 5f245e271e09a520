''' <summary>Werkzeug zum Ver- und Entschlüsseln von Dateien und Ordnern mit einem Passwort</summary>
Public Class frmVerschluesselung

    ''' <summary>
    ''' Set once by Anzeigen before the dialog opens; btnStart_Click uses it to choose between
    ''' encrypting and decrypting.
    ''' </summary>
    Private m_bVerschluesseln As Boolean
    ' Set while the crypt thread runs; Nothing when idle.
    Private m_oCrypt As BakBotCrypt

    Public Shared Sub Verschluesseln()
        Anzeigen(True)
    End Sub

    Public Shared Sub Entschluesseln()
        Anzeigen(False)
    End Sub

    ''' <summary>
    ''' Each call builds a fresh modal form whose title and start button both show the direction's
    ''' text; ShowDialog blocks until the window closes, and the form is then disposed.
    ''' </summary>
    Private Shared Sub Anzeigen(ByVal bVerschluesseln As Boolean)
        Dim oFrm As New frmVerschluesselung
        oFrm.m_bVerschluesseln = bVerschluesseln
        If bVerschluesseln Then oFrm.Text = ResString("CryptTitle") Else oFrm.Text = ResString("DecryptTitle")
        oFrm.btnStart.Text = oFrm.Text
        oFrm.ShowDialog()
        oFrm.Dispose()
    End Sub

    Private Sub frmVerschluesselung_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        oDateienLV.Init()
    End Sub

    Private Sub btnOrdner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOrdner.Click
        Dim oDialog As New FolderBrowserDialog
        oDialog.Description = ResString("SelectFolder")
        ' Only OK adds the folder; cancelling leaves the list unchanged.
        If oDialog.ShowDialog(Me) = DialogResult.OK Then oDateienLV.OrdnerHinzufuegen(oDialog.SelectedPath)
    End Sub

    Private Sub btnDateien_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDateien.Click
        Dim oDialog As New OpenFileDialog
        oDialog.Multiselect = True
        oDialog.Filter = ResString("FilterAllFiles")
        If oDialog.ShowDialog(Me) = DialogResult.OK Then
            For Each sDatei As String In oDialog.FileNames
                oDateienLV.DateiHinzufuegen(sDatei)
            Next
        End If
    End Sub

    Private Sub btnStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Dim sOrdner() As String = Nothing
        Dim sDateien() As String = Nothing
        ' The list view fills both arrays, and the length check below reads both, so these calls
        ' must come first. Example: 0 folders and 0 files shows an error; 1 folder and 0 files
        ' continues.
        oDateienLV.OrdnerUebertragen(sOrdner)
        oDateienLV.DateienUebertragen(sDateien)
        If sOrdner.Length + sDateien.Length = 0 Then
            Meldungen.Fehler(ResString("CryptNoFiles"))
            Exit Sub
        End If

        ' An empty password means the password dialog was cancelled.
        Dim sPasswort As String = frmPasswort.PasswortHolen()
        If sPasswort = "" Then Exit Sub

        ' The originals are replaced, as the backup job does with its archives.
        m_oCrypt = New BakBotCrypt
        m_oCrypt.Init(sPasswort, sPasswort, AddressOf Rueckmeldung, True)
        txtProtokoll.Clear()
        ' The inputs are locked before the work starts so the list can't change mid-run;
        ' RueckmeldungAnzeigen unlocks them on the end code.
        Sperren(True)
        If m_bVerschluesseln Then
            m_oCrypt.OrdnerUndDateienVerschluesselnAsync(sOrdner, sDateien)
        Else
            m_oCrypt.OrdnerUndDateienEntschluesselnAsync(sOrdner, sDateien)
        End If
    End Sub

    ''' <summary>
    ''' btnSchliessen is never locked here, so the user can still close the window, which triggers
    ''' the abort in FormClosing.
    ''' </summary>
    Private Sub Sperren(ByVal bLaeuft As Boolean)
        oDateienLV.Enabled = Not bLaeuft
        btnOrdner.Enabled = Not bLaeuft
        btnDateien.Enabled = Not bLaeuft
        btnStart.Enabled = Not bLaeuft
    End Sub

    ' Kommt aus dem Verschlüsselungs-Thread
    Private Sub Rueckmeldung(ByVal Code As BakBotCrypt.BakBotCryptCode, ByVal sText As String)
        ' BeginInvoke queues the call onto the form's thread without waiting, so the crypt thread
        ' is not held up and controls are touched only on the UI thread.
        Me.BeginInvoke(New BakBotCrypt.BakBotCryptCallback(AddressOf RueckmeldungAnzeigen), Code, sText)
    End Sub

    Private Sub RueckmeldungAnzeigen(ByVal Code As BakBotCrypt.BakBotCryptCode, ByVal sText As String)
        ' The end code finishes the run; any other code only adds its text as one protocol line.
        If Code = BakBotCrypt.BakBotCryptCode.Ende Then
            ' Processed files have new names now, so the list is emptied.
            m_oCrypt = Nothing
            oDateienLV.Items.Clear()
            Sperren(False)
        Else
            txtProtokoll.AppendText(sText & vbCrLf)
        End If
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click
        Me.Close()
    End Sub

    Private Sub frmVerschluesselung_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' While running, closing asks the thread to stop; the window closes once it has ended.
        If m_oCrypt IsNot Nothing Then
            m_oCrypt.Abbruch()
            ' Cancelling keeps the form open while the abort takes effect.
            e.Cancel = True
        End If
    End Sub

End Class
