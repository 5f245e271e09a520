<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFTPServer
	Inherits System.Windows.Forms.Form

#Region "Vom Windows Form Designer generierter Code "

    ' Das Formular überschreibt den Löschvorgang zum Bereinigen der Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFTPServer))
		Me.grpFTP = New System.Windows.Forms.GroupBox
		Me.btnFTPTest = New System.Windows.Forms.Button
		Me.chkFTPPassiv = New System.Windows.Forms.CheckBox
		Me.lblFTPPause = New System.Windows.Forms.Label
		Me.txtFTPPause = New System.Windows.Forms.NumericUpDown
		Me.lblFTPVersuche = New System.Windows.Forms.Label
		Me.txtFTPVersuche = New System.Windows.Forms.NumericUpDown
		Me.lblFTPOrdner = New System.Windows.Forms.Label
		Me.txtFTPOrdner = New System.Windows.Forms.TextBox
		Me.lblFTPPasswort = New System.Windows.Forms.Label
		Me.txtFTPPasswort = New System.Windows.Forms.TextBox
		Me.lblFTPBenutzer = New System.Windows.Forms.Label
		Me.txtFTPBenutzer = New System.Windows.Forms.TextBox
		Me.lblFTPServer = New System.Windows.Forms.Label
		Me.txtFTPServer = New System.Windows.Forms.TextBox
		Me.txtFTPPort = New System.Windows.Forms.NumericUpDown
		Me.btnAbbruch = New System.Windows.Forms.Button
		Me.btnOk = New System.Windows.Forms.Button
		Me.grpFTP.SuspendLayout()
		CType(txtFTPPause, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(txtFTPVersuche, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(txtFTPPort, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'grpFTP
		'
		Me.grpFTP.AccessibleDescription = resources.GetString("grpFTP.AccessibleDescription")
		Me.grpFTP.AccessibleName = resources.GetString("grpFTP.AccessibleName")
		Me.grpFTP.Anchor = CType(resources.GetObject("grpFTP.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.grpFTP.BackgroundImage = CType(resources.GetObject("grpFTP.BackgroundImage"), System.Drawing.Image)
		Me.grpFTP.Controls.Add(Me.btnFTPTest)
		Me.grpFTP.Controls.Add(Me.chkFTPPassiv)
		Me.grpFTP.Controls.Add(Me.lblFTPPause)
		Me.grpFTP.Controls.Add(Me.txtFTPPause)
		Me.grpFTP.Controls.Add(Me.lblFTPVersuche)
		Me.grpFTP.Controls.Add(Me.txtFTPVersuche)
		Me.grpFTP.Controls.Add(Me.lblFTPOrdner)
		Me.grpFTP.Controls.Add(Me.txtFTPOrdner)
		Me.grpFTP.Controls.Add(Me.lblFTPPasswort)
		Me.grpFTP.Controls.Add(Me.txtFTPPasswort)
		Me.grpFTP.Controls.Add(Me.lblFTPBenutzer)
		Me.grpFTP.Controls.Add(Me.txtFTPBenutzer)
		Me.grpFTP.Controls.Add(Me.lblFTPServer)
		Me.grpFTP.Controls.Add(Me.txtFTPServer)
		Me.grpFTP.Controls.Add(Me.txtFTPPort)
		Me.grpFTP.Dock = CType(resources.GetObject("grpFTP.Dock"), System.Windows.Forms.DockStyle)
		Me.grpFTP.Enabled = CType(resources.GetObject("grpFTP.Enabled"), Boolean)
		Me.grpFTP.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.grpFTP.Font = CType(resources.GetObject("grpFTP.Font"), System.Drawing.Font)
		Me.grpFTP.ImeMode = CType(resources.GetObject("grpFTP.ImeMode"), System.Windows.Forms.ImeMode)
		Me.grpFTP.Location = CType(resources.GetObject("grpFTP.Location"), System.Drawing.Point)
		Me.grpFTP.Name = "grpFTP"
		Me.grpFTP.RightToLeft = CType(resources.GetObject("grpFTP.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.grpFTP.Size = CType(resources.GetObject("grpFTP.Size"), System.Drawing.Size)
		Me.grpFTP.TabIndex = CType(resources.GetObject("grpFTP.TabIndex"), Integer)
		Me.grpFTP.TabStop = False
		Me.grpFTP.Text = resources.GetString("grpFTP.Text")
		Me.grpFTP.Visible = CType(resources.GetObject("grpFTP.Visible"), Boolean)
		'
		'btnFTPTest
		'
		Me.btnFTPTest.AccessibleDescription = resources.GetString("btnFTPTest.AccessibleDescription")
		Me.btnFTPTest.AccessibleName = resources.GetString("btnFTPTest.AccessibleName")
		Me.btnFTPTest.Anchor = CType(resources.GetObject("btnFTPTest.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnFTPTest.BackgroundImage = CType(resources.GetObject("btnFTPTest.BackgroundImage"), System.Drawing.Image)
		Me.btnFTPTest.Dock = CType(resources.GetObject("btnFTPTest.Dock"), System.Windows.Forms.DockStyle)
		Me.btnFTPTest.Enabled = CType(resources.GetObject("btnFTPTest.Enabled"), Boolean)
		Me.btnFTPTest.FlatStyle = CType(resources.GetObject("btnFTPTest.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnFTPTest.Font = CType(resources.GetObject("btnFTPTest.Font"), System.Drawing.Font)
		Me.btnFTPTest.Image = CType(resources.GetObject("btnFTPTest.Image"), System.Drawing.Image)
		Me.btnFTPTest.ImageAlign = CType(resources.GetObject("btnFTPTest.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnFTPTest.ImageIndex = CType(resources.GetObject("btnFTPTest.ImageIndex"), Integer)
		Me.btnFTPTest.ImeMode = CType(resources.GetObject("btnFTPTest.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnFTPTest.Location = CType(resources.GetObject("btnFTPTest.Location"), System.Drawing.Point)
		Me.btnFTPTest.Name = "btnFTPTest"
		Me.btnFTPTest.RightToLeft = CType(resources.GetObject("btnFTPTest.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnFTPTest.Size = CType(resources.GetObject("btnFTPTest.Size"), System.Drawing.Size)
		Me.btnFTPTest.TabIndex = CType(resources.GetObject("btnFTPTest.TabIndex"), Integer)
		Me.btnFTPTest.Text = resources.GetString("btnFTPTest.Text")
		Me.btnFTPTest.TextAlign = CType(resources.GetObject("btnFTPTest.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnFTPTest.Visible = CType(resources.GetObject("btnFTPTest.Visible"), Boolean)
		'
		'chkFTPPassiv
		'
		Me.chkFTPPassiv.AccessibleDescription = resources.GetString("chkFTPPassiv.AccessibleDescription")
		Me.chkFTPPassiv.AccessibleName = resources.GetString("chkFTPPassiv.AccessibleName")
		Me.chkFTPPassiv.Anchor = CType(resources.GetObject("chkFTPPassiv.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.chkFTPPassiv.Appearance = CType(resources.GetObject("chkFTPPassiv.Appearance"), System.Windows.Forms.Appearance)
		Me.chkFTPPassiv.BackgroundImage = CType(resources.GetObject("chkFTPPassiv.BackgroundImage"), System.Drawing.Image)
		Me.chkFTPPassiv.CheckAlign = CType(resources.GetObject("chkFTPPassiv.CheckAlign"), System.Drawing.ContentAlignment)
		Me.chkFTPPassiv.Dock = CType(resources.GetObject("chkFTPPassiv.Dock"), System.Windows.Forms.DockStyle)
		Me.chkFTPPassiv.Enabled = CType(resources.GetObject("chkFTPPassiv.Enabled"), Boolean)
		Me.chkFTPPassiv.FlatStyle = CType(resources.GetObject("chkFTPPassiv.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.chkFTPPassiv.Font = CType(resources.GetObject("chkFTPPassiv.Font"), System.Drawing.Font)
		Me.chkFTPPassiv.Image = CType(resources.GetObject("chkFTPPassiv.Image"), System.Drawing.Image)
		Me.chkFTPPassiv.ImageAlign = CType(resources.GetObject("chkFTPPassiv.ImageAlign"), System.Drawing.ContentAlignment)
		Me.chkFTPPassiv.ImageIndex = CType(resources.GetObject("chkFTPPassiv.ImageIndex"), Integer)
		Me.chkFTPPassiv.ImeMode = CType(resources.GetObject("chkFTPPassiv.ImeMode"), System.Windows.Forms.ImeMode)
		Me.chkFTPPassiv.Location = CType(resources.GetObject("chkFTPPassiv.Location"), System.Drawing.Point)
		Me.chkFTPPassiv.Name = "chkFTPPassiv"
		Me.chkFTPPassiv.RightToLeft = CType(resources.GetObject("chkFTPPassiv.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.chkFTPPassiv.Size = CType(resources.GetObject("chkFTPPassiv.Size"), System.Drawing.Size)
		Me.chkFTPPassiv.TabIndex = CType(resources.GetObject("chkFTPPassiv.TabIndex"), Integer)
		Me.chkFTPPassiv.Text = resources.GetString("chkFTPPassiv.Text")
		Me.chkFTPPassiv.TextAlign = CType(resources.GetObject("chkFTPPassiv.TextAlign"), System.Drawing.ContentAlignment)
		Me.chkFTPPassiv.Visible = CType(resources.GetObject("chkFTPPassiv.Visible"), Boolean)
		'
		'lblFTPPause
		'
		Me.lblFTPPause.AccessibleDescription = resources.GetString("lblFTPPause.AccessibleDescription")
		Me.lblFTPPause.AccessibleName = resources.GetString("lblFTPPause.AccessibleName")
		Me.lblFTPPause.Anchor = CType(resources.GetObject("lblFTPPause.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPPause.AutoSize = CType(resources.GetObject("lblFTPPause.AutoSize"), Boolean)
		Me.lblFTPPause.Dock = CType(resources.GetObject("lblFTPPause.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPPause.Enabled = CType(resources.GetObject("lblFTPPause.Enabled"), Boolean)
		Me.lblFTPPause.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPPause.Font = CType(resources.GetObject("lblFTPPause.Font"), System.Drawing.Font)
		Me.lblFTPPause.Image = CType(resources.GetObject("lblFTPPause.Image"), System.Drawing.Image)
		Me.lblFTPPause.ImageAlign = CType(resources.GetObject("lblFTPPause.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPPause.ImageIndex = CType(resources.GetObject("lblFTPPause.ImageIndex"), Integer)
		Me.lblFTPPause.ImeMode = CType(resources.GetObject("lblFTPPause.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPPause.Location = CType(resources.GetObject("lblFTPPause.Location"), System.Drawing.Point)
		Me.lblFTPPause.Name = "lblFTPPause"
		Me.lblFTPPause.RightToLeft = CType(resources.GetObject("lblFTPPause.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPPause.Size = CType(resources.GetObject("lblFTPPause.Size"), System.Drawing.Size)
		Me.lblFTPPause.TabIndex = CType(resources.GetObject("lblFTPPause.TabIndex"), Integer)
		Me.lblFTPPause.Text = resources.GetString("lblFTPPause.Text")
		Me.lblFTPPause.TextAlign = CType(resources.GetObject("lblFTPPause.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPPause.Visible = CType(resources.GetObject("lblFTPPause.Visible"), Boolean)
		'
		'txtFTPPause
		'
		Me.txtFTPPause.AccessibleDescription = resources.GetString("txtFTPPause.AccessibleDescription")
		Me.txtFTPPause.AccessibleName = resources.GetString("txtFTPPause.AccessibleName")
		Me.txtFTPPause.Anchor = CType(resources.GetObject("txtFTPPause.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPPause.Dock = CType(resources.GetObject("txtFTPPause.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPPause.Enabled = CType(resources.GetObject("txtFTPPause.Enabled"), Boolean)
		Me.txtFTPPause.Font = CType(resources.GetObject("txtFTPPause.Font"), System.Drawing.Font)
		Me.txtFTPPause.ImeMode = CType(resources.GetObject("txtFTPPause.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPPause.Location = CType(resources.GetObject("txtFTPPause.Location"), System.Drawing.Point)
		Me.txtFTPPause.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
		Me.txtFTPPause.Name = "txtFTPPause"
		Me.txtFTPPause.RightToLeft = CType(resources.GetObject("txtFTPPause.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPPause.Size = CType(resources.GetObject("txtFTPPause.Size"), System.Drawing.Size)
		Me.txtFTPPause.TabIndex = CType(resources.GetObject("txtFTPPause.TabIndex"), Integer)
		Me.txtFTPPause.TextAlign = CType(resources.GetObject("txtFTPPause.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPPause.ThousandsSeparator = CType(resources.GetObject("txtFTPPause.ThousandsSeparator"), Boolean)
		Me.txtFTPPause.UpDownAlign = CType(resources.GetObject("txtFTPPause.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
		Me.txtFTPPause.Value = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtFTPPause.Visible = CType(resources.GetObject("txtFTPPause.Visible"), Boolean)
		'
		'lblFTPVersuche
		'
		Me.lblFTPVersuche.AccessibleDescription = resources.GetString("lblFTPVersuche.AccessibleDescription")
		Me.lblFTPVersuche.AccessibleName = resources.GetString("lblFTPVersuche.AccessibleName")
		Me.lblFTPVersuche.Anchor = CType(resources.GetObject("lblFTPVersuche.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPVersuche.AutoSize = CType(resources.GetObject("lblFTPVersuche.AutoSize"), Boolean)
		Me.lblFTPVersuche.Dock = CType(resources.GetObject("lblFTPVersuche.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPVersuche.Enabled = CType(resources.GetObject("lblFTPVersuche.Enabled"), Boolean)
		Me.lblFTPVersuche.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPVersuche.Font = CType(resources.GetObject("lblFTPVersuche.Font"), System.Drawing.Font)
		Me.lblFTPVersuche.Image = CType(resources.GetObject("lblFTPVersuche.Image"), System.Drawing.Image)
		Me.lblFTPVersuche.ImageAlign = CType(resources.GetObject("lblFTPVersuche.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPVersuche.ImageIndex = CType(resources.GetObject("lblFTPVersuche.ImageIndex"), Integer)
		Me.lblFTPVersuche.ImeMode = CType(resources.GetObject("lblFTPVersuche.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPVersuche.Location = CType(resources.GetObject("lblFTPVersuche.Location"), System.Drawing.Point)
		Me.lblFTPVersuche.Name = "lblFTPVersuche"
		Me.lblFTPVersuche.RightToLeft = CType(resources.GetObject("lblFTPVersuche.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPVersuche.Size = CType(resources.GetObject("lblFTPVersuche.Size"), System.Drawing.Size)
		Me.lblFTPVersuche.TabIndex = CType(resources.GetObject("lblFTPVersuche.TabIndex"), Integer)
		Me.lblFTPVersuche.Text = resources.GetString("lblFTPVersuche.Text")
		Me.lblFTPVersuche.TextAlign = CType(resources.GetObject("lblFTPVersuche.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPVersuche.Visible = CType(resources.GetObject("lblFTPVersuche.Visible"), Boolean)
		'
		'txtFTPVersuche
		'
		Me.txtFTPVersuche.AccessibleDescription = resources.GetString("txtFTPVersuche.AccessibleDescription")
		Me.txtFTPVersuche.AccessibleName = resources.GetString("txtFTPVersuche.AccessibleName")
		Me.txtFTPVersuche.Anchor = CType(resources.GetObject("txtFTPVersuche.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPVersuche.Dock = CType(resources.GetObject("txtFTPVersuche.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPVersuche.Enabled = CType(resources.GetObject("txtFTPVersuche.Enabled"), Boolean)
		Me.txtFTPVersuche.Font = CType(resources.GetObject("txtFTPVersuche.Font"), System.Drawing.Font)
		Me.txtFTPVersuche.ImeMode = CType(resources.GetObject("txtFTPVersuche.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPVersuche.Location = CType(resources.GetObject("txtFTPVersuche.Location"), System.Drawing.Point)
		Me.txtFTPVersuche.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
		Me.txtFTPVersuche.Name = "txtFTPVersuche"
		Me.txtFTPVersuche.RightToLeft = CType(resources.GetObject("txtFTPVersuche.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPVersuche.Size = CType(resources.GetObject("txtFTPVersuche.Size"), System.Drawing.Size)
		Me.txtFTPVersuche.TabIndex = CType(resources.GetObject("txtFTPVersuche.TabIndex"), Integer)
		Me.txtFTPVersuche.TextAlign = CType(resources.GetObject("txtFTPVersuche.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPVersuche.ThousandsSeparator = CType(resources.GetObject("txtFTPVersuche.ThousandsSeparator"), Boolean)
		Me.txtFTPVersuche.UpDownAlign = CType(resources.GetObject("txtFTPVersuche.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
		Me.txtFTPVersuche.Value = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtFTPVersuche.Visible = CType(resources.GetObject("txtFTPVersuche.Visible"), Boolean)
		'
		'lblFTPOrdner
		'
		Me.lblFTPOrdner.AccessibleDescription = resources.GetString("lblFTPOrdner.AccessibleDescription")
		Me.lblFTPOrdner.AccessibleName = resources.GetString("lblFTPOrdner.AccessibleName")
		Me.lblFTPOrdner.Anchor = CType(resources.GetObject("lblFTPOrdner.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPOrdner.AutoSize = CType(resources.GetObject("lblFTPOrdner.AutoSize"), Boolean)
		Me.lblFTPOrdner.Dock = CType(resources.GetObject("lblFTPOrdner.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPOrdner.Enabled = CType(resources.GetObject("lblFTPOrdner.Enabled"), Boolean)
		Me.lblFTPOrdner.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPOrdner.Font = CType(resources.GetObject("lblFTPOrdner.Font"), System.Drawing.Font)
		Me.lblFTPOrdner.Image = CType(resources.GetObject("lblFTPOrdner.Image"), System.Drawing.Image)
		Me.lblFTPOrdner.ImageAlign = CType(resources.GetObject("lblFTPOrdner.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPOrdner.ImageIndex = CType(resources.GetObject("lblFTPOrdner.ImageIndex"), Integer)
		Me.lblFTPOrdner.ImeMode = CType(resources.GetObject("lblFTPOrdner.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPOrdner.Location = CType(resources.GetObject("lblFTPOrdner.Location"), System.Drawing.Point)
		Me.lblFTPOrdner.Name = "lblFTPOrdner"
		Me.lblFTPOrdner.RightToLeft = CType(resources.GetObject("lblFTPOrdner.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPOrdner.Size = CType(resources.GetObject("lblFTPOrdner.Size"), System.Drawing.Size)
		Me.lblFTPOrdner.TabIndex = CType(resources.GetObject("lblFTPOrdner.TabIndex"), Integer)
		Me.lblFTPOrdner.Text = resources.GetString("lblFTPOrdner.Text")
		Me.lblFTPOrdner.TextAlign = CType(resources.GetObject("lblFTPOrdner.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPOrdner.Visible = CType(resources.GetObject("lblFTPOrdner.Visible"), Boolean)
		'
		'txtFTPOrdner
		'
		Me.txtFTPOrdner.AccessibleDescription = resources.GetString("txtFTPOrdner.AccessibleDescription")
		Me.txtFTPOrdner.AccessibleName = resources.GetString("txtFTPOrdner.AccessibleName")
		Me.txtFTPOrdner.Anchor = CType(resources.GetObject("txtFTPOrdner.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPOrdner.AutoSize = CType(resources.GetObject("txtFTPOrdner.AutoSize"), Boolean)
		Me.txtFTPOrdner.BackgroundImage = CType(resources.GetObject("txtFTPOrdner.BackgroundImage"), System.Drawing.Image)
		Me.txtFTPOrdner.Dock = CType(resources.GetObject("txtFTPOrdner.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPOrdner.Enabled = CType(resources.GetObject("txtFTPOrdner.Enabled"), Boolean)
		Me.txtFTPOrdner.Font = CType(resources.GetObject("txtFTPOrdner.Font"), System.Drawing.Font)
		Me.txtFTPOrdner.ImeMode = CType(resources.GetObject("txtFTPOrdner.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPOrdner.Location = CType(resources.GetObject("txtFTPOrdner.Location"), System.Drawing.Point)
		Me.txtFTPOrdner.MaxLength = CType(resources.GetObject("txtFTPOrdner.MaxLength"), Integer)
		Me.txtFTPOrdner.Multiline = CType(resources.GetObject("txtFTPOrdner.Multiline"), Boolean)
		Me.txtFTPOrdner.Name = "txtFTPOrdner"
		Me.txtFTPOrdner.PasswordChar = CType(resources.GetObject("txtFTPOrdner.PasswordChar"), Char)
		Me.txtFTPOrdner.RightToLeft = CType(resources.GetObject("txtFTPOrdner.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPOrdner.ScrollBars = CType(resources.GetObject("txtFTPOrdner.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtFTPOrdner.Size = CType(resources.GetObject("txtFTPOrdner.Size"), System.Drawing.Size)
		Me.txtFTPOrdner.TabIndex = CType(resources.GetObject("txtFTPOrdner.TabIndex"), Integer)
		Me.txtFTPOrdner.Text = resources.GetString("txtFTPOrdner.Text")
		Me.txtFTPOrdner.TextAlign = CType(resources.GetObject("txtFTPOrdner.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPOrdner.Visible = CType(resources.GetObject("txtFTPOrdner.Visible"), Boolean)
		Me.txtFTPOrdner.WordWrap = CType(resources.GetObject("txtFTPOrdner.WordWrap"), Boolean)
		'
		'lblFTPPasswort
		'
		Me.lblFTPPasswort.AccessibleDescription = resources.GetString("lblFTPPasswort.AccessibleDescription")
		Me.lblFTPPasswort.AccessibleName = resources.GetString("lblFTPPasswort.AccessibleName")
		Me.lblFTPPasswort.Anchor = CType(resources.GetObject("lblFTPPasswort.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPPasswort.AutoSize = CType(resources.GetObject("lblFTPPasswort.AutoSize"), Boolean)
		Me.lblFTPPasswort.Dock = CType(resources.GetObject("lblFTPPasswort.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPPasswort.Enabled = CType(resources.GetObject("lblFTPPasswort.Enabled"), Boolean)
		Me.lblFTPPasswort.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPPasswort.Font = CType(resources.GetObject("lblFTPPasswort.Font"), System.Drawing.Font)
		Me.lblFTPPasswort.Image = CType(resources.GetObject("lblFTPPasswort.Image"), System.Drawing.Image)
		Me.lblFTPPasswort.ImageAlign = CType(resources.GetObject("lblFTPPasswort.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPPasswort.ImageIndex = CType(resources.GetObject("lblFTPPasswort.ImageIndex"), Integer)
		Me.lblFTPPasswort.ImeMode = CType(resources.GetObject("lblFTPPasswort.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPPasswort.Location = CType(resources.GetObject("lblFTPPasswort.Location"), System.Drawing.Point)
		Me.lblFTPPasswort.Name = "lblFTPPasswort"
		Me.lblFTPPasswort.RightToLeft = CType(resources.GetObject("lblFTPPasswort.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPPasswort.Size = CType(resources.GetObject("lblFTPPasswort.Size"), System.Drawing.Size)
		Me.lblFTPPasswort.TabIndex = CType(resources.GetObject("lblFTPPasswort.TabIndex"), Integer)
		Me.lblFTPPasswort.Text = resources.GetString("lblFTPPasswort.Text")
		Me.lblFTPPasswort.TextAlign = CType(resources.GetObject("lblFTPPasswort.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPPasswort.Visible = CType(resources.GetObject("lblFTPPasswort.Visible"), Boolean)
		'
		'txtFTPPasswort
		'
		Me.txtFTPPasswort.AccessibleDescription = resources.GetString("txtFTPPasswort.AccessibleDescription")
		Me.txtFTPPasswort.AccessibleName = resources.GetString("txtFTPPasswort.AccessibleName")
		Me.txtFTPPasswort.Anchor = CType(resources.GetObject("txtFTPPasswort.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPPasswort.AutoSize = CType(resources.GetObject("txtFTPPasswort.AutoSize"), Boolean)
		Me.txtFTPPasswort.BackgroundImage = CType(resources.GetObject("txtFTPPasswort.BackgroundImage"), System.Drawing.Image)
		Me.txtFTPPasswort.Dock = CType(resources.GetObject("txtFTPPasswort.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPPasswort.Enabled = CType(resources.GetObject("txtFTPPasswort.Enabled"), Boolean)
		Me.txtFTPPasswort.Font = CType(resources.GetObject("txtFTPPasswort.Font"), System.Drawing.Font)
		Me.txtFTPPasswort.ImeMode = CType(resources.GetObject("txtFTPPasswort.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPPasswort.Location = CType(resources.GetObject("txtFTPPasswort.Location"), System.Drawing.Point)
		Me.txtFTPPasswort.MaxLength = CType(resources.GetObject("txtFTPPasswort.MaxLength"), Integer)
		Me.txtFTPPasswort.Multiline = CType(resources.GetObject("txtFTPPasswort.Multiline"), Boolean)
		Me.txtFTPPasswort.Name = "txtFTPPasswort"
		Me.txtFTPPasswort.PasswordChar = CType(resources.GetObject("txtFTPPasswort.PasswordChar"), Char)
		Me.txtFTPPasswort.RightToLeft = CType(resources.GetObject("txtFTPPasswort.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPPasswort.ScrollBars = CType(resources.GetObject("txtFTPPasswort.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtFTPPasswort.Size = CType(resources.GetObject("txtFTPPasswort.Size"), System.Drawing.Size)
		Me.txtFTPPasswort.TabIndex = CType(resources.GetObject("txtFTPPasswort.TabIndex"), Integer)
		Me.txtFTPPasswort.Text = resources.GetString("txtFTPPasswort.Text")
		Me.txtFTPPasswort.TextAlign = CType(resources.GetObject("txtFTPPasswort.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPPasswort.Visible = CType(resources.GetObject("txtFTPPasswort.Visible"), Boolean)
		Me.txtFTPPasswort.WordWrap = CType(resources.GetObject("txtFTPPasswort.WordWrap"), Boolean)
		'
		'lblFTPBenutzer
		'
		Me.lblFTPBenutzer.AccessibleDescription = resources.GetString("lblFTPBenutzer.AccessibleDescription")
		Me.lblFTPBenutzer.AccessibleName = resources.GetString("lblFTPBenutzer.AccessibleName")
		Me.lblFTPBenutzer.Anchor = CType(resources.GetObject("lblFTPBenutzer.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPBenutzer.AutoSize = CType(resources.GetObject("lblFTPBenutzer.AutoSize"), Boolean)
		Me.lblFTPBenutzer.Dock = CType(resources.GetObject("lblFTPBenutzer.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPBenutzer.Enabled = CType(resources.GetObject("lblFTPBenutzer.Enabled"), Boolean)
		Me.lblFTPBenutzer.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPBenutzer.Font = CType(resources.GetObject("lblFTPBenutzer.Font"), System.Drawing.Font)
		Me.lblFTPBenutzer.Image = CType(resources.GetObject("lblFTPBenutzer.Image"), System.Drawing.Image)
		Me.lblFTPBenutzer.ImageAlign = CType(resources.GetObject("lblFTPBenutzer.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPBenutzer.ImageIndex = CType(resources.GetObject("lblFTPBenutzer.ImageIndex"), Integer)
		Me.lblFTPBenutzer.ImeMode = CType(resources.GetObject("lblFTPBenutzer.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPBenutzer.Location = CType(resources.GetObject("lblFTPBenutzer.Location"), System.Drawing.Point)
		Me.lblFTPBenutzer.Name = "lblFTPBenutzer"
		Me.lblFTPBenutzer.RightToLeft = CType(resources.GetObject("lblFTPBenutzer.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPBenutzer.Size = CType(resources.GetObject("lblFTPBenutzer.Size"), System.Drawing.Size)
		Me.lblFTPBenutzer.TabIndex = CType(resources.GetObject("lblFTPBenutzer.TabIndex"), Integer)
		Me.lblFTPBenutzer.Text = resources.GetString("lblFTPBenutzer.Text")
		Me.lblFTPBenutzer.TextAlign = CType(resources.GetObject("lblFTPBenutzer.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPBenutzer.Visible = CType(resources.GetObject("lblFTPBenutzer.Visible"), Boolean)
		'
		'txtFTPBenutzer
		'
		Me.txtFTPBenutzer.AccessibleDescription = resources.GetString("txtFTPBenutzer.AccessibleDescription")
		Me.txtFTPBenutzer.AccessibleName = resources.GetString("txtFTPBenutzer.AccessibleName")
		Me.txtFTPBenutzer.Anchor = CType(resources.GetObject("txtFTPBenutzer.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPBenutzer.AutoSize = CType(resources.GetObject("txtFTPBenutzer.AutoSize"), Boolean)
		Me.txtFTPBenutzer.BackgroundImage = CType(resources.GetObject("txtFTPBenutzer.BackgroundImage"), System.Drawing.Image)
		Me.txtFTPBenutzer.Dock = CType(resources.GetObject("txtFTPBenutzer.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPBenutzer.Enabled = CType(resources.GetObject("txtFTPBenutzer.Enabled"), Boolean)
		Me.txtFTPBenutzer.Font = CType(resources.GetObject("txtFTPBenutzer.Font"), System.Drawing.Font)
		Me.txtFTPBenutzer.ImeMode = CType(resources.GetObject("txtFTPBenutzer.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPBenutzer.Location = CType(resources.GetObject("txtFTPBenutzer.Location"), System.Drawing.Point)
		Me.txtFTPBenutzer.MaxLength = CType(resources.GetObject("txtFTPBenutzer.MaxLength"), Integer)
		Me.txtFTPBenutzer.Multiline = CType(resources.GetObject("txtFTPBenutzer.Multiline"), Boolean)
		Me.txtFTPBenutzer.Name = "txtFTPBenutzer"
		Me.txtFTPBenutzer.PasswordChar = CType(resources.GetObject("txtFTPBenutzer.PasswordChar"), Char)
		Me.txtFTPBenutzer.RightToLeft = CType(resources.GetObject("txtFTPBenutzer.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPBenutzer.ScrollBars = CType(resources.GetObject("txtFTPBenutzer.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtFTPBenutzer.Size = CType(resources.GetObject("txtFTPBenutzer.Size"), System.Drawing.Size)
		Me.txtFTPBenutzer.TabIndex = CType(resources.GetObject("txtFTPBenutzer.TabIndex"), Integer)
		Me.txtFTPBenutzer.Text = resources.GetString("txtFTPBenutzer.Text")
		Me.txtFTPBenutzer.TextAlign = CType(resources.GetObject("txtFTPBenutzer.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPBenutzer.Visible = CType(resources.GetObject("txtFTPBenutzer.Visible"), Boolean)
		Me.txtFTPBenutzer.WordWrap = CType(resources.GetObject("txtFTPBenutzer.WordWrap"), Boolean)
		'
		'lblFTPServer
		'
		Me.lblFTPServer.AccessibleDescription = resources.GetString("lblFTPServer.AccessibleDescription")
		Me.lblFTPServer.AccessibleName = resources.GetString("lblFTPServer.AccessibleName")
		Me.lblFTPServer.Anchor = CType(resources.GetObject("lblFTPServer.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.lblFTPServer.AutoSize = CType(resources.GetObject("lblFTPServer.AutoSize"), Boolean)
		Me.lblFTPServer.Dock = CType(resources.GetObject("lblFTPServer.Dock"), System.Windows.Forms.DockStyle)
		Me.lblFTPServer.Enabled = CType(resources.GetObject("lblFTPServer.Enabled"), Boolean)
		Me.lblFTPServer.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.lblFTPServer.Font = CType(resources.GetObject("lblFTPServer.Font"), System.Drawing.Font)
		Me.lblFTPServer.Image = CType(resources.GetObject("lblFTPServer.Image"), System.Drawing.Image)
		Me.lblFTPServer.ImageAlign = CType(resources.GetObject("lblFTPServer.ImageAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPServer.ImageIndex = CType(resources.GetObject("lblFTPServer.ImageIndex"), Integer)
		Me.lblFTPServer.ImeMode = CType(resources.GetObject("lblFTPServer.ImeMode"), System.Windows.Forms.ImeMode)
		Me.lblFTPServer.Location = CType(resources.GetObject("lblFTPServer.Location"), System.Drawing.Point)
		Me.lblFTPServer.Name = "lblFTPServer"
		Me.lblFTPServer.RightToLeft = CType(resources.GetObject("lblFTPServer.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.lblFTPServer.Size = CType(resources.GetObject("lblFTPServer.Size"), System.Drawing.Size)
		Me.lblFTPServer.TabIndex = CType(resources.GetObject("lblFTPServer.TabIndex"), Integer)
		Me.lblFTPServer.Text = resources.GetString("lblFTPServer.Text")
		Me.lblFTPServer.TextAlign = CType(resources.GetObject("lblFTPServer.TextAlign"), System.Drawing.ContentAlignment)
		Me.lblFTPServer.Visible = CType(resources.GetObject("lblFTPServer.Visible"), Boolean)
		'
		'txtFTPServer
		'
		Me.txtFTPServer.AccessibleDescription = resources.GetString("txtFTPServer.AccessibleDescription")
		Me.txtFTPServer.AccessibleName = resources.GetString("txtFTPServer.AccessibleName")
		Me.txtFTPServer.Anchor = CType(resources.GetObject("txtFTPServer.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPServer.AutoSize = CType(resources.GetObject("txtFTPServer.AutoSize"), Boolean)
		Me.txtFTPServer.BackgroundImage = CType(resources.GetObject("txtFTPServer.BackgroundImage"), System.Drawing.Image)
		Me.txtFTPServer.Dock = CType(resources.GetObject("txtFTPServer.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPServer.Enabled = CType(resources.GetObject("txtFTPServer.Enabled"), Boolean)
		Me.txtFTPServer.Font = CType(resources.GetObject("txtFTPServer.Font"), System.Drawing.Font)
		Me.txtFTPServer.ImeMode = CType(resources.GetObject("txtFTPServer.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPServer.Location = CType(resources.GetObject("txtFTPServer.Location"), System.Drawing.Point)
		Me.txtFTPServer.MaxLength = CType(resources.GetObject("txtFTPServer.MaxLength"), Integer)
		Me.txtFTPServer.Multiline = CType(resources.GetObject("txtFTPServer.Multiline"), Boolean)
		Me.txtFTPServer.Name = "txtFTPServer"
		Me.txtFTPServer.PasswordChar = CType(resources.GetObject("txtFTPServer.PasswordChar"), Char)
		Me.txtFTPServer.RightToLeft = CType(resources.GetObject("txtFTPServer.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPServer.ScrollBars = CType(resources.GetObject("txtFTPServer.ScrollBars"), System.Windows.Forms.ScrollBars)
		Me.txtFTPServer.Size = CType(resources.GetObject("txtFTPServer.Size"), System.Drawing.Size)
		Me.txtFTPServer.TabIndex = CType(resources.GetObject("txtFTPServer.TabIndex"), Integer)
		Me.txtFTPServer.Text = resources.GetString("txtFTPServer.Text")
		Me.txtFTPServer.TextAlign = CType(resources.GetObject("txtFTPServer.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPServer.Visible = CType(resources.GetObject("txtFTPServer.Visible"), Boolean)
		Me.txtFTPServer.WordWrap = CType(resources.GetObject("txtFTPServer.WordWrap"), Boolean)
		'
		'txtFTPPort
		'
		Me.txtFTPPort.AccessibleDescription = resources.GetString("txtFTPPort.AccessibleDescription")
		Me.txtFTPPort.AccessibleName = resources.GetString("txtFTPPort.AccessibleName")
		Me.txtFTPPort.Anchor = CType(resources.GetObject("txtFTPPort.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.txtFTPPort.Dock = CType(resources.GetObject("txtFTPPort.Dock"), System.Windows.Forms.DockStyle)
		Me.txtFTPPort.Enabled = CType(resources.GetObject("txtFTPPort.Enabled"), Boolean)
		Me.txtFTPPort.Font = CType(resources.GetObject("txtFTPPort.Font"), System.Drawing.Font)
		Me.txtFTPPort.ImeMode = CType(resources.GetObject("txtFTPPort.ImeMode"), System.Windows.Forms.ImeMode)
		Me.txtFTPPort.Location = CType(resources.GetObject("txtFTPPort.Location"), System.Drawing.Point)
		Me.txtFTPPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
		Me.txtFTPPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtFTPPort.Name = "txtFTPPort"
		Me.txtFTPPort.RightToLeft = CType(resources.GetObject("txtFTPPort.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.txtFTPPort.Size = CType(resources.GetObject("txtFTPPort.Size"), System.Drawing.Size)
		Me.txtFTPPort.TabIndex = CType(resources.GetObject("txtFTPPort.TabIndex"), Integer)
		Me.txtFTPPort.TextAlign = CType(resources.GetObject("txtFTPPort.TextAlign"), System.Windows.Forms.HorizontalAlignment)
		Me.txtFTPPort.ThousandsSeparator = CType(resources.GetObject("txtFTPPort.ThousandsSeparator"), Boolean)
		Me.txtFTPPort.UpDownAlign = CType(resources.GetObject("txtFTPPort.UpDownAlign"), System.Windows.Forms.LeftRightAlignment)
		Me.txtFTPPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
		Me.txtFTPPort.Visible = CType(resources.GetObject("txtFTPPort.Visible"), Boolean)
		'
		'btnAbbruch
		'
		Me.btnAbbruch.AccessibleDescription = resources.GetString("btnAbbruch.AccessibleDescription")
		Me.btnAbbruch.AccessibleName = resources.GetString("btnAbbruch.AccessibleName")
		Me.btnAbbruch.Anchor = CType(resources.GetObject("btnAbbruch.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnAbbruch.BackgroundImage = CType(resources.GetObject("btnAbbruch.BackgroundImage"), System.Drawing.Image)
		Me.btnAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnAbbruch.Dock = CType(resources.GetObject("btnAbbruch.Dock"), System.Windows.Forms.DockStyle)
		Me.btnAbbruch.Enabled = CType(resources.GetObject("btnAbbruch.Enabled"), Boolean)
		Me.btnAbbruch.FlatStyle = CType(resources.GetObject("btnAbbruch.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnAbbruch.Font = CType(resources.GetObject("btnAbbruch.Font"), System.Drawing.Font)
		Me.btnAbbruch.Image = CType(resources.GetObject("btnAbbruch.Image"), System.Drawing.Image)
		Me.btnAbbruch.ImageAlign = CType(resources.GetObject("btnAbbruch.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnAbbruch.ImageIndex = CType(resources.GetObject("btnAbbruch.ImageIndex"), Integer)
		Me.btnAbbruch.ImeMode = CType(resources.GetObject("btnAbbruch.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnAbbruch.Location = CType(resources.GetObject("btnAbbruch.Location"), System.Drawing.Point)
		Me.btnAbbruch.Name = "btnAbbruch"
		Me.btnAbbruch.RightToLeft = CType(resources.GetObject("btnAbbruch.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnAbbruch.Size = CType(resources.GetObject("btnAbbruch.Size"), System.Drawing.Size)
		Me.btnAbbruch.TabIndex = CType(resources.GetObject("btnAbbruch.TabIndex"), Integer)
		Me.btnAbbruch.Text = resources.GetString("btnAbbruch.Text")
		Me.btnAbbruch.TextAlign = CType(resources.GetObject("btnAbbruch.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnAbbruch.Visible = CType(resources.GetObject("btnAbbruch.Visible"), Boolean)
		'
		'btnOk
		'
		Me.btnOk.AccessibleDescription = resources.GetString("btnOk.AccessibleDescription")
		Me.btnOk.AccessibleName = resources.GetString("btnOk.AccessibleName")
		Me.btnOk.Anchor = CType(resources.GetObject("btnOk.Anchor"), System.Windows.Forms.AnchorStyles)
		Me.btnOk.BackgroundImage = CType(resources.GetObject("btnOk.BackgroundImage"), System.Drawing.Image)
		Me.btnOk.Dock = CType(resources.GetObject("btnOk.Dock"), System.Windows.Forms.DockStyle)
		Me.btnOk.Enabled = CType(resources.GetObject("btnOk.Enabled"), Boolean)
		Me.btnOk.FlatStyle = CType(resources.GetObject("btnOk.FlatStyle"), System.Windows.Forms.FlatStyle)
		Me.btnOk.Font = CType(resources.GetObject("btnOk.Font"), System.Drawing.Font)
		Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
		Me.btnOk.ImageAlign = CType(resources.GetObject("btnOk.ImageAlign"), System.Drawing.ContentAlignment)
		Me.btnOk.ImageIndex = CType(resources.GetObject("btnOk.ImageIndex"), Integer)
		Me.btnOk.ImeMode = CType(resources.GetObject("btnOk.ImeMode"), System.Windows.Forms.ImeMode)
		Me.btnOk.Location = CType(resources.GetObject("btnOk.Location"), System.Drawing.Point)
		Me.btnOk.Name = "btnOk"
		Me.btnOk.RightToLeft = CType(resources.GetObject("btnOk.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.btnOk.Size = CType(resources.GetObject("btnOk.Size"), System.Drawing.Size)
		Me.btnOk.TabIndex = CType(resources.GetObject("btnOk.TabIndex"), Integer)
		Me.btnOk.Text = resources.GetString("btnOk.Text")
		Me.btnOk.TextAlign = CType(resources.GetObject("btnOk.TextAlign"), System.Drawing.ContentAlignment)
		Me.btnOk.Visible = CType(resources.GetObject("btnOk.Visible"), Boolean)
		'
		'frmFTPServer
		'
		Me.AcceptButton = Me.btnOk
		Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
		Me.AccessibleName = resources.GetString("$this.AccessibleName")
		Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
		Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
		Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
		Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.CancelButton = Me.btnAbbruch
		Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
		Me.Controls.Add(Me.btnAbbruch)
		Me.Controls.Add(Me.btnOk)
		Me.Controls.Add(Me.grpFTP)
		Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
		Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
		Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
		Me.MaximizeBox = False
		Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
		Me.MinimizeBox = False
		Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
		Me.Name = "frmFTPServer"
		Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
		Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
		Me.Text = resources.GetString("$this.Text")
		Me.grpFTP.ResumeLayout(False)
		CType(txtFTPPause, System.ComponentModel.ISupportInitialize).EndInit()
		CType(txtFTPVersuche, System.ComponentModel.ISupportInitialize).EndInit()
		CType(txtFTPPort, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents grpFTP As System.Windows.Forms.GroupBox
	Friend WithEvents btnFTPTest As System.Windows.Forms.Button
	Friend WithEvents chkFTPPassiv As System.Windows.Forms.CheckBox
	Friend WithEvents lblFTPPause As System.Windows.Forms.Label
	Friend WithEvents txtFTPPause As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblFTPVersuche As System.Windows.Forms.Label
	Friend WithEvents txtFTPVersuche As System.Windows.Forms.NumericUpDown
	Friend WithEvents lblFTPOrdner As System.Windows.Forms.Label
	Friend WithEvents txtFTPOrdner As System.Windows.Forms.TextBox
	Friend WithEvents lblFTPPasswort As System.Windows.Forms.Label
	Friend WithEvents txtFTPPasswort As System.Windows.Forms.TextBox
	Friend WithEvents lblFTPBenutzer As System.Windows.Forms.Label
	Friend WithEvents txtFTPBenutzer As System.Windows.Forms.TextBox
	Friend WithEvents lblFTPServer As System.Windows.Forms.Label
	Friend WithEvents txtFTPServer As System.Windows.Forms.TextBox
	Friend WithEvents txtFTPPort As System.Windows.Forms.NumericUpDown
	Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
#End Region

End Class
