''' <summary>
''' Connects an FTP package tree view to the FTP packages of a backup package: the view raises
''' events for user actions, and this controller changes the model and then tells the view which
''' nodes to refresh, select or remove. Initialisieren must run after construction and before any
''' other call, because every handler reads m_oBackupPaket. The package a command works on is found
''' from the tree's current selection through PaketErmitteln. The view is refreshed only after a
''' dialog is confirmed or the model reports success, so a cancelled or rejected change leaves both
''' the model and the tree as they were.
''' </summary>
Public Class FTPPaketeController

    Private m_oBackupPaket As Allgemein.BackupPaket
    Private WithEvents m_oFTPPaketeTreeView As FTPPaketeTreeView

    Public Sub Initialisieren(ByVal oBackupPaket As Allgemein.BackupPaket)
        m_oBackupPaket = oBackupPaket
        m_oFTPPaketeTreeView.Initialisieren(m_oBackupPaket.oFTPPakete)
    End Sub

    Public Sub New(ByVal oFTPPaketeTreeView As FTPPaketeTreeView)
        m_oFTPPaketeTreeView = oFTPPaketeTreeView
    End Sub

    Public Sub Aktualisieren()
        m_oFTPPaketeTreeView.Aktualisieren()
    End Sub

    ''' <summary>
    ''' Only server entries need a confirmation, and answering No cancels the delete. File and
    ''' filter entries are deleted straight away. The node is removed only when the model's
    ''' EintragLoeschen returns True, so the tree never drops a node that is still in the model.
    ''' </summary>
    Private Sub m_oFTPPaketeTreeView_EintragLoeschen(ByVal oEintrag As Object) Handles m_oFTPPaketeTreeView.EintragLoeschen
        Dim bLoeschen As Boolean
        Dim sText As String

        bLoeschen = True
        If TypeOf oEintrag Is Allgemein.FTPServer Then
            sText = String.Format(Allgemein.modAllgemein.ResString("RequestDelFTPServer"), CType(oEintrag, Allgemein.FTPServer).Bezeichnung)
            If Windows.Forms.DialogResult.Yes <> Meldungen.Frage(sText, Windows.Forms.MessageBoxButtons.YesNo, Windows.Forms.MessageBoxIcon.Question) Then
                bLoeschen = False
            End If
        End If

        If bLoeschen Then
            If m_oBackupPaket.oFTPPakete.EintragLoeschen(oEintrag) Then
                m_oFTPPaketeTreeView.EintragEntfernen(oEintrag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Nothing name, which is what an aborted label edit delivers, changes nothing. The new value
    ''' is tried on a clone first, so that EintragVorhanden can check for a duplicate in the same
    ''' package without touching the real entry. If the name is a duplicate, the rename is dropped
    ''' silently and the node keeps its old text.
    ''' </summary>
    Private Sub NeueBezeichnung(ByVal oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag, ByVal sBezeichnung As String)
        Dim oPaket As Allgemein.FTPPaket
        Dim oEintragClone As Allgemein.BackupVorlageEintrag

        If Not sBezeichnung Is Nothing Then
            oPaket = m_oBackupPaket.oFTPPakete.PaketErmitteln(oBackupVorlageEintrag)
            If Not oPaket Is Nothing Then
                oEintragClone = oBackupVorlageEintrag.Clone
                oEintragClone.sWert = sBezeichnung
                If Not oPaket.oDateien.EintragVorhanden(oEintragClone) Then
                    oBackupVorlageEintrag.sWert = sBezeichnung
                    m_oFTPPaketeTreeView.EintragAktualisieren(oBackupVorlageEintrag)
                End If
            End If
        End If
    End Sub

    Private Sub m_oFTPPaketeTreeView_NeueBezeichnung(ByVal oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag, ByVal sBezeichnung As String) Handles m_oFTPPaketeTreeView.NeueBezeichnung
        NeueBezeichnung(oBackupVorlageEintrag, sBezeichnung)
    End Sub

    Private Sub m_oFTPPaketeTreeView_ServerBearbeiten(ByVal oFTPServer As Allgemein.FTPServer) Handles m_oFTPPaketeTreeView.ServerBearbeiten
        If frmFTPServer.FTPServerKonfigurieren(oFTPServer) Then
            m_oFTPPaketeTreeView.EintragAktualisieren(oFTPServer)
        End If
    End Sub

    ''' <summary>
    ''' A fresh package is added only if its server dialog is confirmed. The tree is then rebuilt in
    ''' full because no node exists yet for the new server, and the new server is selected after the
    ''' rebuild, since Clear loses the selection.
    ''' </summary>
    Public Sub NeuerServer()
        Dim oFTPPaket As New Allgemein.FTPPaket

        If frmFTPServer.FTPServerKonfigurieren(oFTPPaket.oFTPServer) Then
            m_oBackupPaket.oFTPPakete.Add(oFTPPaket)

            m_oFTPPaketeTreeView.Aktualisieren()
            m_oFTPPaketeTreeView.EintragAuswaehlen(oFTPPaket.oFTPServer)
        End If
    End Sub

    Public Sub NeueDatei()
        Dim oFTPPaket As New Allgemein.FTPPaket
        Dim oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag

        oFTPPaket = AktuellesPaket()
        If Not oFTPPaket Is Nothing Then
            ' The selection can be a server or one of its entries, because either resolves to its
            ' package. The entry that Add returns, not the one from the dialog, is the one
            ' selected in the tree.
            oBackupVorlageEintrag = frmBackupVorlageEintrag.EintragHinzufuegen(Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.VorlageDatei)
            If Not oBackupVorlageEintrag Is Nothing Then
                oBackupVorlageEintrag = oFTPPaket.oDateien.Add(oBackupVorlageEintrag)

                m_oFTPPaketeTreeView.PaketNeuAnzeigen(oFTPPaket)
                m_oFTPPaketeTreeView.EintragAuswaehlen(oBackupVorlageEintrag)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sFilter must not be Nothing, because .Length is read on it. An empty filter does nothing. A
    ''' valid filter is also registered application-wide as an exclusion filter.
    ''' </summary>
    Public Sub NeuerFilter(ByVal sFilter As String)
        Dim oFTPPaket As New Allgemein.FTPPaket
        Dim oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag

        oFTPPaket = AktuellesPaket()
        If Not oFTPPaket Is Nothing Then
            If sFilter.Length > 0 Then

                oBackupVorlageEintrag = New Allgemein.BackupVorlageEintrag(Allgemein.BackupVorlageEintrag.BackupVorlageEintragTyp.Filter)
                oBackupVorlageEintrag.sWert = sFilter
                oBackupVorlageEintrag = oFTPPaket.oDateien.Add(oBackupVorlageEintrag)

                m_oFTPPaketeTreeView.PaketNeuAnzeigen(oFTPPaket)
                m_oFTPPaketeTreeView.EintragAuswaehlen(oBackupVorlageEintrag)

                AppController.GetInstance.oAnwendung.AusschlussFilterHinzufuegen(sFilter)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing when no node is selected or when the selected object belongs to no package.
    ''' Callers treat that as "no command".
    ''' </summary>
    Private Function AktuellesPaket() As Allgemein.FTPPaket
        Dim oSelectedItem As Object
        Dim oPaket As Allgemein.FTPPaket

        oPaket = Nothing
        oSelectedItem = m_oFTPPaketeTreeView.AktuellerEintrag
        If Not oSelectedItem Is Nothing Then
            oPaket = m_oBackupPaket.oFTPPakete.PaketErmitteln(oSelectedItem)
        End If
        Return oPaket
    End Function

    Private Sub m_oFTPPaketeTreeView_ServerHinzufuegen() Handles m_oFTPPaketeTreeView.ServerHinzufuegen
        NeuerServer()
    End Sub

    Public Sub AktuellenServerDurchsuchen()
        Dim oFTPPaket As New Allgemein.FTPPaket

        oFTPPaket = AktuellesPaket()
        If Not oFTPPaket Is Nothing Then
            ' The browse dialog can change the package's file list, so the server's subtree is
            ' rebuilt whatever the dialog returns.
            frmFTPAuswahl.FTPServerDurchsuchen(oFTPPaket)
            m_oFTPPaketeTreeView.PaketNeuAnzeigen(oFTPPaket)
        End If
    End Sub

    Private Sub m_oFTPPaketeTreeView_AktuellenServerDurchsuchen() Handles m_oFTPPaketeTreeView.AktuellenServerDurchsuchen
        AktuellenServerDurchsuchen()
    End Sub

    Private Sub m_oFTPPaketeTreeView_EintragBearbeiten(ByVal oBackupVorlageEintrag As Allgemein.BackupVorlageEintrag) Handles m_oFTPPaketeTreeView.EintragBearbeiten
        Dim oBackupVorlageEintragClone As Allgemein.BackupVorlageEintrag

        ' Editing a clone means a cancelled dialog leaves the original untouched. Only the clone's
        ' sWert is carried back, through NeueBezeichnung, so it passes the same duplicate check as
        ' an inline rename.
        oBackupVorlageEintragClone = oBackupVorlageEintrag.Clone
        If frmBackupVorlageEintrag.EintragBearbeiten(oBackupVorlageEintragClone) Then
            NeueBezeichnung(oBackupVorlageEintrag, oBackupVorlageEintragClone.sWert)
        End If
    End Sub

End Class
