' Handles the FTP section of the start form. Each of the three FTP buttons forwards its click to
' m_oFTPPaketeController without doing any work itself. Whenever the tree view's current entry
' changes, FTPAnzeigeVerwalten runs and enables or disables those buttons depending on whether an
' entry is selected.
Imports BakBot.Allgemein

Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

    Private Delegate Sub BakBotServiceStatusGeaendertDelegate( _
                    ByVal NeuerStatus As modConsts.BakBotServiceStatus)

    '---------
    '-- FTP --
    '---------

#Region "FTP"

#Region "Button-Events"

    Private Sub btnFTPServerNeuDatei_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
            Handles btnFTPServerNeuDatei.Click
        m_oFTPPaketeController.NeueDatei()
    End Sub

    Private Sub btnFTPServerNeuFilter_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
            Handles btnFTPServerNeuFilter.Click
        ' The mask text is trimmed first, so leading or trailing spaces typed into the combo box
        ' never reach the filter.
        m_oFTPPaketeController.NeuerFilter( _
            cbxFTPAusschlussmaske.Text.Trim())
    End Sub

    Private Sub btnFTPServerDurchsuchen_Click( _
                    ByVal sender As System.Object, _
                    ByVal e As System.EventArgs) _
            Handles btnFTPServerDurchsuchen.Click
        m_oFTPPaketeController.AktuellenServerDurchsuchen()
    End Sub

#End Region 'Button-Events

    '-- TreeView-Events --

    Private Sub oFTPPaketeTreeView_AktuellerEintragGeaendert() _
            Handles oFTPPaketeTreeView.AktuellerEintragGeaendert
        ' This runs on every change of the current entry, so the button states always follow the
        ' selection.
        FTPAnzeigeVerwalten()
    End Sub

#Region "TreeView-Methoden"

    Private Sub FTPAnzeigeVerwalten()
        ' A current entry of Nothing means nothing is selected. All three buttons share this one
        ' flag, so they are always enabled or disabled together.
        Dim bSelectionExists As Boolean = _
            Not oFTPPaketeTreeView.AktuellerEintrag Is Nothing
        btnFTPServerDurchsuchen.Enabled = _
            bSelectionExists
        btnFTPServerNeuDatei.Enabled = _
            bSelectionExists
        btnFTPServerNeuFilter.Enabled = _
            bSelectionExists
    End Sub

#End Region 'TreeView-Methoden

#End Region 'FTP

End Class
