' Shows a notice with a day count supplied by the caller. A link opens a purchase page in the
' default browser. A registration button runs registration and closes the notice once the
' application reports itself registered.
Imports BakBot.BakBotPrivat

Public Class frmHinweis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Must be set before the form is shown, because Load copies it into lblTage only once.
    ''' </summary>
    Public sAnzahlTage As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub btnSchliessen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSchliessen.Click

            Close()

    End Sub


    Private Sub lblInfo5_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblInfo5.LinkClicked

        ' Only the exact text "DE" selects the German language id; any other value, including
        ' empty, gets the other page.
        If lblSprache.Text = "DE" Then
            System.Diagnostics.Process.Start("http://www.shareit.com/product.html?productid=198918&languageid=2")
        Else
            System.Diagnostics.Process.Start("http://www.shareit.com/product.html?productid=198918&languageid=1")
        End If

    End Sub

    Private Sub frmHinweis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblTage.Text = sAnzahlTage

    End Sub

    Private Sub btnRegistrieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistrieren.Click

        Dim oFrmRegFrage As New frmRegistrierung()
        oFrmRegFrage.RegistrierungDurchfuehren()

        ' The form closes only when registration set bRegistriert; otherwise the notice stays open
        ' for another try.
        If modStart.g_oAppController.oAnwendung.bRegistriert = True Then
            Me.Close()
        End If

    End Sub
End Class
