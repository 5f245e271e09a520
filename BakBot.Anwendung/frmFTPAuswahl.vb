''' <summary>Durchsucht den Server eines FTP-Pakets und nimmt gewählte Ordner und Dateien ins Paket auf</summary>
Public Class frmFTPAuswahl

    Private m_oFTPPaket As Allgemein.FTPPaket
    Private m_oBrowser As Allgemein.FTPBrowser
    ' Der Ordner, in den die Anmeldung führt, mit "/" am Ende
    Private m_sStartOrdner As String

    Public Shared Sub FTPServerDurchsuchen(ByVal oFTPPaket As Allgemein.FTPPaket)
        Dim oFrm As New frmFTPAuswahl
        oFrm.m_oFTPPaket = oFTPPaket
        oFrm.m_oBrowser = New Allgemein.FTPBrowser(oFTPPaket.oFTPServer)
        oFrm.ShowDialog()
        oFrm.m_oBrowser.BrowserBeenden()
        oFrm.Dispose()
    End Sub

    Private Sub frmFTPAuswahl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        oVerzeichnisLV.Initialisieren()
        ' "." is the folder the login (and the server's start folder) leads to.
        OrdnerAnzeigen(".")
        m_sStartOrdner = m_oBrowser.sAktuellerOrdner.TrimEnd("/"c) & "/"
    End Sub

    Private Sub OrdnerAnzeigen(ByVal sOrdner As String)
        Me.Cursor = Cursors.WaitCursor
        Try
            oVerzeichnisLV.Aktualisieren(m_oBrowser.OrdnerLesen(sOrdner))
            lblOrdner.Text = m_oBrowser.sAktuellerOrdner
        Catch ex As Exception
            Meldungen.Fehler(Me, ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub oVerzeichnisLV_VerzeichnisWechsel(ByVal sVerzeichnis As String) Handles oVerzeichnisLV.VerzeichnisWechsel
        OrdnerAnzeigen(sVerzeichnis)
    End Sub

    Private Sub btnHinzufuegen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHinzufuegen.Click
        For Each lviEintrag As ListViewItem In oVerzeichnisLV.SelectedItems
            Dim sName As String = CType(lviEintrag.Tag, Allgemein.DateiInfo).sName
            If sName <> ".." Then
                ' Relative to the folder the login leads to, e.g. pub/daten: FTPArchivierung resolves
                ' each entry from there and stores it under the same path in the package folder.
                Dim sPfad As String = m_oBrowser.sAktuellerOrdner.TrimEnd("/"c) & "/" & sName
                If sPfad.StartsWith(m_sStartOrdner) Then sPfad = sPfad.Substring(m_sStartOrdner.Length)
                m_oFTPPaket.oDateien.DateiHinzufuegen(sPfad)
            End If
        Next
    End Sub

End Class
