<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl7zip = New System.Windows.Forms.Label()
        Me.pictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblVeldaroMail = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblVeldaro = New System.Windows.Forms.LinkLabel()
        Me.pbxVeldaro = New System.Windows.Forms.PictureBox()
        Me.btnSchliessen = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblBakBotMail = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblBenutzer = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbxVeldaro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lbl7zip)
        Me.Panel2.Controls.Add(Me.pictureBox2)
        Me.Panel2.Controls.Add(Me.lblVeldaroMail)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lblVeldaro)
        Me.Panel2.Controls.Add(Me.pbxVeldaro)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'lbl7zip
        '
        resources.ApplyResources(Me.lbl7zip, "lbl7zip")
        Me.lbl7zip.Name = "lbl7zip"
        '
        'pictureBox2
        '
        resources.ApplyResources(Me.pictureBox2, "pictureBox2")
        Me.pictureBox2.Name = "pictureBox2"
        Me.pictureBox2.TabStop = False
        '
        'lblVeldaroMail
        '
        resources.ApplyResources(Me.lblVeldaroMail, "lblVeldaroMail")
        Me.lblVeldaroMail.Name = "lblVeldaroMail"
        Me.lblVeldaroMail.TabStop = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'lblVeldaro
        '
        resources.ApplyResources(Me.lblVeldaro, "lblVeldaro")
        Me.lblVeldaro.Name = "lblVeldaro"
        Me.lblVeldaro.TabStop = True
        '
        'pbxVeldaro
        '
        Me.pbxVeldaro.BackColor = System.Drawing.Color.White
        Me.pbxVeldaro.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.pbxVeldaro, "pbxVeldaro")
        Me.pbxVeldaro.Name = "pbxVeldaro"
        Me.pbxVeldaro.TabStop = False
        '
        'btnSchliessen
        '
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btnSchliessen, "btnSchliessen")
        Me.btnSchliessen.Name = "btnSchliessen"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblBakBotMail)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lblBenutzer)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.lblName)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblBakBotMail
        '
        resources.ApplyResources(Me.lblBakBotMail, "lblBakBotMail")
        Me.lblBakBotMail.Name = "lblBakBotMail"
        Me.lblBakBotMail.TabStop = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblBenutzer
        '
        Me.lblBenutzer.BackColor = System.Drawing.Color.LemonChiffon
        Me.lblBenutzer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblBenutzer, "lblBenutzer")
        Me.lblBenutzer.ForeColor = System.Drawing.Color.Blue
        Me.lblBenutzer.Name = "lblBenutzer"
        '
        'lblVersion
        '
        resources.ApplyResources(Me.lblVersion, "lblVersion")
        Me.lblVersion.ForeColor = System.Drawing.Color.Purple
        Me.lblVersion.Name = "lblVersion"
        '
        'lblName
        '
        resources.ApplyResources(Me.lblName, "lblName")
        Me.lblName.ForeColor = System.Drawing.Color.Purple
        Me.lblName.Name = "lblName"
        '
        'frmInfo
        '
        Me.AcceptButton = Me.btnSchliessen
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnSchliessen)
        Me.Controls.Add(Me.Panel2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbxVeldaro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblVeldaroMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVeldaro As System.Windows.Forms.LinkLabel
    Friend WithEvents pbxVeldaro As System.Windows.Forms.PictureBox
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblBakBotMail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBenutzer As System.Windows.Forms.Label
    Friend WithEvents lbl7zip As System.Windows.Forms.Label
    Friend WithEvents pictureBox2 As System.Windows.Forms.PictureBox
End Class
