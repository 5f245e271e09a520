' Info dialog that fills its labels from the shared application controller on load and hands its
' link labels' mail and web targets to the system's default handlers when clicked.
Imports System.Windows.Forms

Public Class frmInfo

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblName.Text = g_oAppController.oAnwendung.sName
        Me.lblVersion.Text = "Version: " & g_oAppController.oAnwendung.sVersion

        ' The user label is set only for a registered application; otherwise it keeps its designer
        ' text.
        If g_oAppController.oAnwendung.bRegistriert Then
            Me.lblBenutzer.Text = g_oAppController.oAnwendung.sBenutzer
        End If

    End Sub

    Private Sub lblVeldaroMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblVeldaroMail.LinkClicked
        ' Process.Start with a mailto URI opens the registered mail client instead of starting a
        ' program directly.
        System.Diagnostics.Process.Start("mailto:info@vendor.example")
    End Sub

    Private Sub lblVeldaro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblVeldaro.LinkClicked
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub

    Private Sub lblBakBotMail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblBakBotMail.LinkClicked
        System.Diagnostics.Process.Start("mailto:bakbot@vendor.example")
    End Sub
End Class
