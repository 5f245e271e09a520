' Provides a modal dialog that lists the system folders as BakBotVariable entries and lets the
' user choose one. Callers use SystemOrdnerHolen, which shows the dialog and returns the chosen
' variable after it closes. Load fills the list from AlleSystemOrdner. OK or a double-click stores
' the selected item's Tag in m_oVariable and then closes the dialog.
Imports BakBot.Allgemein

Public Class frmSystemOrdner

    '------------
    '-- Member --
    '------------

    Private m_oVariable As BakBotVariable

    '-----------------------
    '-- Konstruktoren etc --
    '-----------------------

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Nothing is what SystemOrdnerHolen returns if the dialog is closed without a choice.
        m_oVariable = Nothing
    End Sub

    '--------------
    '-- Ereignisse --
    '--------------

    Private Sub btnOk_Click(ByVal sender As System.Object, _
                             ByVal e As System.EventArgs) Handles btnOk.Click
        Auswaehlen()
    End Sub

    Private Sub oSystemOrdnerLV_DoubleClick(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles oSystemOrdnerLV.DoubleClick
        Auswaehlen()
    End Sub

    Private Sub Auswaehlen()
        ' A choice is accepted only when exactly one item is selected. Otherwise the click does
        ' nothing and the dialog stays open.
        If oSystemOrdnerLV.SelectedItems.Count = 1 Then
            m_oVariable = DirectCast(oSystemOrdnerLV.SelectedItems(0).Tag, _
                                     BakBotVariable)
            Close()
        End If
    End Sub

    Private Sub NeuerEintrag(ByVal oVariable As BakBotVariable)
        Dim oItem As New ListViewItem
        oItem.Text = oVariable.sBezeichnung
        oItem.SubItems.Add(oVariable.Aufloesen())
        oItem.ImageIndex = 0
        ' The Tag keeps the variable object itself, so Auswaehlen can return it directly.
        oItem.Tag = oVariable
        oSystemOrdnerLV.Items.Add(oItem)
    End Sub

    Private Sub frmSystemOrdner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aVariables() As BakBotVariable = BakBotVariable.AlleSystemOrdner()
        For Each oVariable As BakBotVariable In aVariables
            NeuerEintrag(oVariable)
        Next
        ' A width of -2 makes the ListView auto-size the last column.
        oSystemOrdnerLV.Columns(oSystemOrdnerLV.Columns.Count - 1).Width = _
            -2
        ' Precondition: AlleSystemOrdner must return at least one entry, because the first item is
        ' selected and focused unconditionally.
        oSystemOrdnerLV.Items(0).Selected = True
        oSystemOrdnerLV.Items(0).Focused = True
    End Sub

    '---------------------
    '-- Geteilte Methoden --
    '---------------------

    Public Shared Function SystemOrdnerHolen() As BakBotVariable
        Using frm As New frmSystemOrdner
            frm.ShowDialog()
            ' The result is read after ShowDialog returns but before Using disposes the form.
            Return frm.m_oVariable
        End Using
    End Function

End Class
