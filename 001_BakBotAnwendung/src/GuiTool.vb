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

End Class
