<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerschluesselung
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
        Me.oDateienLV = New BakBot.Anwendung.VerschluesselungListView
        Me.btnOrdner = New System.Windows.Forms.Button
        Me.btnDateien = New System.Windows.Forms.Button
        Me.txtProtokoll = New System.Windows.Forms.TextBox
        Me.btnStart = New System.Windows.Forms.Button
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'oDateienLV
        '
        Me.oDateienLV.Location = New System.Drawing.Point(8, 8)
        Me.oDateienLV.Name = "oDateienLV"
        Me.oDateienLV.Size = New System.Drawing.Size(464, 200)
        Me.oDateienLV.TabIndex = 0
        '
        'btnOrdner
        '
        Me.btnOrdner.Location = New System.Drawing.Point(8, 214)
        Me.btnOrdner.Name = "btnOrdner"
        Me.btnOrdner.Size = New System.Drawing.Size(150, 23)
        Me.btnOrdner.TabIndex = 1
        Me.btnOrdner.Text = ResString("Tooltip10")
        '
        'btnDateien
        '
        Me.btnDateien.Location = New System.Drawing.Point(164, 214)
        Me.btnDateien.Name = "btnDateien"
        Me.btnDateien.Size = New System.Drawing.Size(150, 23)
        Me.btnDateien.TabIndex = 2
        Me.btnDateien.Text = ResString("Tooltip09")
        '
        'txtProtokoll
        '
        Me.txtProtokoll.Location = New System.Drawing.Point(8, 245)
        Me.txtProtokoll.Multiline = True
        Me.txtProtokoll.Name = "txtProtokoll"
        Me.txtProtokoll.ReadOnly = True
        Me.txtProtokoll.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtProtokoll.Size = New System.Drawing.Size(464, 78)
        Me.txtProtokoll.TabIndex = 3
        '
        'btnStart
        '
        Me.btnStart.Location = New System.Drawing.Point(262, 331)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(129, 23)
        Me.btnStart.TabIndex = 4
        '
        'btnSchliessen
        '
        Me.btnSchliessen.Location = New System.Drawing.Point(397, 331)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.Size = New System.Drawing.Size(75, 23)
        Me.btnSchliessen.TabIndex = 5
        Me.btnSchliessen.Text = ResString("BtnClose")
        '
        'frmVerschluesselung
        '
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = New System.Drawing.Size(480, 362)
        Me.Controls.Add(Me.oDateienLV)
        Me.Controls.Add(Me.btnOrdner)
        Me.Controls.Add(Me.btnDateien)
        Me.Controls.Add(Me.txtProtokoll)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnSchliessen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVerschluesselung"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents oDateienLV As BakBot.Anwendung.VerschluesselungListView
    Friend WithEvents btnOrdner As System.Windows.Forms.Button
    Friend WithEvents btnDateien As System.Windows.Forms.Button
    Friend WithEvents txtProtokoll As System.Windows.Forms.TextBox
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
End Class
