<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFTPAuswahl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblOrdner = New System.Windows.Forms.Label
        Me.oVerzeichnisLV = New BakBot.Anwendung.VerzeichnisListView
        Me.btnHinzufuegen = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblOrdner
        '
        Me.lblOrdner.Location = New System.Drawing.Point(8, 8)
        Me.lblOrdner.Name = "lblOrdner"
        Me.lblOrdner.Size = New System.Drawing.Size(404, 16)
        Me.lblOrdner.TabIndex = 0
        '
        'oVerzeichnisLV
        '
        Me.oVerzeichnisLV.Location = New System.Drawing.Point(8, 28)
        Me.oVerzeichnisLV.Name = "oVerzeichnisLV"
        Me.oVerzeichnisLV.Size = New System.Drawing.Size(404, 290)
        Me.oVerzeichnisLV.TabIndex = 1
        '
        'btnHinzufuegen
        '
        Me.btnHinzufuegen.Location = New System.Drawing.Point(256, 328)
        Me.btnHinzufuegen.Name = "btnHinzufuegen"
        Me.btnHinzufuegen.Size = New System.Drawing.Size(75, 23)
        Me.btnHinzufuegen.TabIndex = 2
        Me.btnHinzufuegen.Text = ResString("Tooltip16")
        '
        'btnSchliessen
        '
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Location = New System.Drawing.Point(337, 328)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.btnSchliessen.TabIndex = 3
        Me.btnSchliessen.Text = ResString("BtnClose")
        '
        'frmFTPAuswahl
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(420, 359)
        Me.Controls.Add(Me.lblOrdner)
        Me.Controls.Add(Me.oVerzeichnisLV)
        Me.Controls.Add(Me.btnHinzufuegen)
        Me.Controls.Add(Me.btnSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFTPAuswahl"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = ResString("CM_FTPBrowseServer").TrimEnd("."c)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblOrdner As System.Windows.Forms.Label
    Friend WithEvents oVerzeichnisLV As BakBot.Anwendung.VerzeichnisListView
    Friend WithEvents btnHinzufuegen As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
End Class
