Imports System.Windows.Forms


Public Class GuiTool

    '##############################################################################
    Public Shared Sub SetzeComboboxEintrag(ByRef oComboBox As ComboBox, ByVal nId As Long)

        ' Items must all be ListenEintrag; the first matching value wins, and with no match the
        ' selection stays unchanged.
        Dim oListe As Object
        For Each oListe In oComboBox.Items

            If DirectCast(oListe, ListenEintrag).iWert = nId Then
                oComboBox.SelectedItem = oListe
                Exit For
            End If

        Next

    End Sub


    '##############################################################################
    Public Shared Function GewaehlteComboboxId(ByRef oComboBox As ComboBox) As Long

        ' 0 means nothing is selected, the same as an entry whose value is 0.
        If oComboBox.SelectedItem Is Nothing Then
            Return 0
        Else
            Return DirectCast(oComboBox.SelectedItem, ListenEintrag).iWert
        End If

    End Function

    '##############################################################################
    ''' <summary>
    ''' Setzt die letzte Spalte auf -2 (füllt die Restbreite), aber nur wenn sich die von den Spalten
    ''' freigelassene Breite geändert hat: unter Mono löst jedes -2 ein neues Zeichnen aus.
    ''' </summary>
    Public Shared Sub LetzteSpalteFuellen(ByVal oListView As ListView, ByRef iRestBreite As Integer)
        Dim iRest As Integer = oListView.ClientSize.Width
        For Each oSpalte As ColumnHeader In oListView.Columns : iRest -= oSpalte.Width : Next
        If iRest <> iRestBreite Then iRestBreite = iRest : oListView.Columns(oListView.Columns.Count - 1).Width = -2
    End Sub

End Class
