Partial Public Class frmService
    Inherits System.Windows.Forms.Form

    'Die folgende Prozedur wird vom Windows Form-Designer benötigt.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblPasswort2 As System.Windows.Forms.Label
    Friend WithEvents lblPasswort1 As System.Windows.Forms.Label
    Friend WithEvents txtPasswort2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswort1 As System.Windows.Forms.TextBox
    Friend WithEvents txtBenutzer As System.Windows.Forms.TextBox
    Friend WithEvents grpAnmeldung As System.Windows.Forms.GroupBox
    Friend WithEvents grpStarttyp As System.Windows.Forms.GroupBox
    Friend WithEvents rbnManuell As System.Windows.Forms.RadioButton
    Friend WithEvents rbnAutomatisch As System.Windows.Forms.RadioButton
    Friend WithEvents rbnDeaktiviert As System.Windows.Forms.RadioButton
    Friend WithEvents rbnSystemLokal As System.Windows.Forms.RadioButton
    Friend WithEvents rbnKonto As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoginAls As System.Windows.Forms.Label

    'Form überschreibt den Löschvorgang der Basisklasse und bereinigt die Komponentenliste.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmService))
        Me.btnAbbruch = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.lblPasswort2 = New System.Windows.Forms.Label()
        Me.lblPasswort1 = New System.Windows.Forms.Label()
        Me.txtPasswort2 = New System.Windows.Forms.TextBox()
        Me.txtPasswort1 = New System.Windows.Forms.TextBox()
        Me.txtBenutzer = New System.Windows.Forms.TextBox()
        Me.grpAnmeldung = New System.Windows.Forms.GroupBox()
        Me.lblLoginAls = New System.Windows.Forms.Label()
        Me.rbnKonto = New System.Windows.Forms.RadioButton()
        Me.rbnSystemLokal = New System.Windows.Forms.RadioButton()
        Me.grpStarttyp = New System.Windows.Forms.GroupBox()
        Me.rbnDeaktiviert = New System.Windows.Forms.RadioButton()
        Me.rbnAutomatisch = New System.Windows.Forms.RadioButton()
        Me.rbnManuell = New System.Windows.Forms.RadioButton()
        Me.grpAnmeldung.SuspendLayout()
        Me.grpStarttyp.SuspendLayout()
        Me.SuspendLayout()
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
        'lblPasswort2
        '
        Me.lblPasswort2.AccessibleDescription = resources.GetString("lblPasswort2.AccessibleDescription")
        Me.lblPasswort2.AccessibleName = resources.GetString("lblPasswort2.AccessibleName")
        Me.lblPasswort2.Anchor = CType(resources.GetObject("lblPasswort2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPasswort2.AutoSize = CType(resources.GetObject("lblPasswort2.AutoSize"), Boolean)
        Me.lblPasswort2.Dock = CType(resources.GetObject("lblPasswort2.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPasswort2.Enabled = CType(resources.GetObject("lblPasswort2.Enabled"), Boolean)
        Me.lblPasswort2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPasswort2.Font = CType(resources.GetObject("lblPasswort2.Font"), System.Drawing.Font)
        Me.lblPasswort2.Image = CType(resources.GetObject("lblPasswort2.Image"), System.Drawing.Image)
        Me.lblPasswort2.ImageAlign = CType(resources.GetObject("lblPasswort2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblPasswort2.ImageIndex = CType(resources.GetObject("lblPasswort2.ImageIndex"), Integer)
        Me.lblPasswort2.ImeMode = CType(resources.GetObject("lblPasswort2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblPasswort2.Location = CType(resources.GetObject("lblPasswort2.Location"), System.Drawing.Point)
        Me.lblPasswort2.Name = "lblPasswort2"
        Me.lblPasswort2.RightToLeft = CType(resources.GetObject("lblPasswort2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblPasswort2.Size = CType(resources.GetObject("lblPasswort2.Size"), System.Drawing.Size)
        Me.lblPasswort2.TabIndex = CType(resources.GetObject("lblPasswort2.TabIndex"), Integer)
        Me.lblPasswort2.Text = resources.GetString("lblPasswort2.Text")
        Me.lblPasswort2.TextAlign = CType(resources.GetObject("lblPasswort2.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblPasswort2.Visible = CType(resources.GetObject("lblPasswort2.Visible"), Boolean)
        '
        'lblPasswort1
        '
        Me.lblPasswort1.AccessibleDescription = resources.GetString("lblPasswort1.AccessibleDescription")
        Me.lblPasswort1.AccessibleName = resources.GetString("lblPasswort1.AccessibleName")
        Me.lblPasswort1.Anchor = CType(resources.GetObject("lblPasswort1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPasswort1.AutoSize = CType(resources.GetObject("lblPasswort1.AutoSize"), Boolean)
        Me.lblPasswort1.Dock = CType(resources.GetObject("lblPasswort1.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPasswort1.Enabled = CType(resources.GetObject("lblPasswort1.Enabled"), Boolean)
        Me.lblPasswort1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblPasswort1.Font = CType(resources.GetObject("lblPasswort1.Font"), System.Drawing.Font)
        Me.lblPasswort1.Image = CType(resources.GetObject("lblPasswort1.Image"), System.Drawing.Image)
        Me.lblPasswort1.ImageAlign = CType(resources.GetObject("lblPasswort1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblPasswort1.ImageIndex = CType(resources.GetObject("lblPasswort1.ImageIndex"), Integer)
        Me.lblPasswort1.ImeMode = CType(resources.GetObject("lblPasswort1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblPasswort1.Location = CType(resources.GetObject("lblPasswort1.Location"), System.Drawing.Point)
        Me.lblPasswort1.Name = "lblPasswort1"
        Me.lblPasswort1.RightToLeft = CType(resources.GetObject("lblPasswort1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblPasswort1.Size = CType(resources.GetObject("lblPasswort1.Size"), System.Drawing.Size)
        Me.lblPasswort1.TabIndex = CType(resources.GetObject("lblPasswort1.TabIndex"), Integer)
        Me.lblPasswort1.Text = resources.GetString("lblPasswort1.Text")
        Me.lblPasswort1.TextAlign = CType(resources.GetObject("lblPasswort1.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblPasswort1.Visible = CType(resources.GetObject("lblPasswort1.Visible"), Boolean)
        '
        'txtPasswort2
        '
        Me.txtPasswort2.AccessibleDescription = resources.GetString("txtPasswort2.AccessibleDescription")
        Me.txtPasswort2.AccessibleName = resources.GetString("txtPasswort2.AccessibleName")
        Me.txtPasswort2.Anchor = CType(resources.GetObject("txtPasswort2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtPasswort2.AutoSize = CType(resources.GetObject("txtPasswort2.AutoSize"), Boolean)
        Me.txtPasswort2.BackgroundImage = CType(resources.GetObject("txtPasswort2.BackgroundImage"), System.Drawing.Image)
        Me.txtPasswort2.Dock = CType(resources.GetObject("txtPasswort2.Dock"), System.Windows.Forms.DockStyle)
        Me.txtPasswort2.Enabled = CType(resources.GetObject("txtPasswort2.Enabled"), Boolean)
        Me.txtPasswort2.Font = CType(resources.GetObject("txtPasswort2.Font"), System.Drawing.Font)
        Me.txtPasswort2.ImeMode = CType(resources.GetObject("txtPasswort2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtPasswort2.Location = CType(resources.GetObject("txtPasswort2.Location"), System.Drawing.Point)
        Me.txtPasswort2.MaxLength = CType(resources.GetObject("txtPasswort2.MaxLength"), Integer)
        Me.txtPasswort2.Multiline = CType(resources.GetObject("txtPasswort2.Multiline"), Boolean)
        Me.txtPasswort2.Name = "txtPasswort2"
        Me.txtPasswort2.PasswordChar = CType(resources.GetObject("txtPasswort2.PasswordChar"), Char)
        Me.txtPasswort2.RightToLeft = CType(resources.GetObject("txtPasswort2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtPasswort2.ScrollBars = CType(resources.GetObject("txtPasswort2.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtPasswort2.Size = CType(resources.GetObject("txtPasswort2.Size"), System.Drawing.Size)
        Me.txtPasswort2.TabIndex = CType(resources.GetObject("txtPasswort2.TabIndex"), Integer)
        Me.txtPasswort2.Text = resources.GetString("txtPasswort2.Text")
        Me.txtPasswort2.TextAlign = CType(resources.GetObject("txtPasswort2.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtPasswort2.Visible = CType(resources.GetObject("txtPasswort2.Visible"), Boolean)
        Me.txtPasswort2.WordWrap = CType(resources.GetObject("txtPasswort2.WordWrap"), Boolean)
        '
        'txtPasswort1
        '
        Me.txtPasswort1.AccessibleDescription = resources.GetString("txtPasswort1.AccessibleDescription")
        Me.txtPasswort1.AccessibleName = resources.GetString("txtPasswort1.AccessibleName")
        Me.txtPasswort1.Anchor = CType(resources.GetObject("txtPasswort1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtPasswort1.AutoSize = CType(resources.GetObject("txtPasswort1.AutoSize"), Boolean)
        Me.txtPasswort1.BackgroundImage = CType(resources.GetObject("txtPasswort1.BackgroundImage"), System.Drawing.Image)
        Me.txtPasswort1.Dock = CType(resources.GetObject("txtPasswort1.Dock"), System.Windows.Forms.DockStyle)
        Me.txtPasswort1.Enabled = CType(resources.GetObject("txtPasswort1.Enabled"), Boolean)
        Me.txtPasswort1.Font = CType(resources.GetObject("txtPasswort1.Font"), System.Drawing.Font)
        Me.txtPasswort1.ImeMode = CType(resources.GetObject("txtPasswort1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtPasswort1.Location = CType(resources.GetObject("txtPasswort1.Location"), System.Drawing.Point)
        Me.txtPasswort1.MaxLength = CType(resources.GetObject("txtPasswort1.MaxLength"), Integer)
        Me.txtPasswort1.Multiline = CType(resources.GetObject("txtPasswort1.Multiline"), Boolean)
        Me.txtPasswort1.Name = "txtPasswort1"
        Me.txtPasswort1.PasswordChar = CType(resources.GetObject("txtPasswort1.PasswordChar"), Char)
        Me.txtPasswort1.RightToLeft = CType(resources.GetObject("txtPasswort1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtPasswort1.ScrollBars = CType(resources.GetObject("txtPasswort1.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtPasswort1.Size = CType(resources.GetObject("txtPasswort1.Size"), System.Drawing.Size)
        Me.txtPasswort1.TabIndex = CType(resources.GetObject("txtPasswort1.TabIndex"), Integer)
        Me.txtPasswort1.Text = resources.GetString("txtPasswort1.Text")
        Me.txtPasswort1.TextAlign = CType(resources.GetObject("txtPasswort1.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtPasswort1.Visible = CType(resources.GetObject("txtPasswort1.Visible"), Boolean)
        Me.txtPasswort1.WordWrap = CType(resources.GetObject("txtPasswort1.WordWrap"), Boolean)
        '
        'txtBenutzer
        '
        Me.txtBenutzer.AccessibleDescription = resources.GetString("txtBenutzer.AccessibleDescription")
        Me.txtBenutzer.AccessibleName = resources.GetString("txtBenutzer.AccessibleName")
        Me.txtBenutzer.Anchor = CType(resources.GetObject("txtBenutzer.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtBenutzer.AutoSize = CType(resources.GetObject("txtBenutzer.AutoSize"), Boolean)
        Me.txtBenutzer.BackgroundImage = CType(resources.GetObject("txtBenutzer.BackgroundImage"), System.Drawing.Image)
        Me.txtBenutzer.Dock = CType(resources.GetObject("txtBenutzer.Dock"), System.Windows.Forms.DockStyle)
        Me.txtBenutzer.Enabled = CType(resources.GetObject("txtBenutzer.Enabled"), Boolean)
        Me.txtBenutzer.Font = CType(resources.GetObject("txtBenutzer.Font"), System.Drawing.Font)
        Me.txtBenutzer.ImeMode = CType(resources.GetObject("txtBenutzer.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtBenutzer.Location = CType(resources.GetObject("txtBenutzer.Location"), System.Drawing.Point)
        Me.txtBenutzer.MaxLength = CType(resources.GetObject("txtBenutzer.MaxLength"), Integer)
        Me.txtBenutzer.Multiline = CType(resources.GetObject("txtBenutzer.Multiline"), Boolean)
        Me.txtBenutzer.Name = "txtBenutzer"
        Me.txtBenutzer.PasswordChar = CType(resources.GetObject("txtBenutzer.PasswordChar"), Char)
        Me.txtBenutzer.RightToLeft = CType(resources.GetObject("txtBenutzer.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtBenutzer.ScrollBars = CType(resources.GetObject("txtBenutzer.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtBenutzer.Size = CType(resources.GetObject("txtBenutzer.Size"), System.Drawing.Size)
        Me.txtBenutzer.TabIndex = CType(resources.GetObject("txtBenutzer.TabIndex"), Integer)
        Me.txtBenutzer.Text = resources.GetString("txtBenutzer.Text")
        Me.txtBenutzer.TextAlign = CType(resources.GetObject("txtBenutzer.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtBenutzer.Visible = CType(resources.GetObject("txtBenutzer.Visible"), Boolean)
        Me.txtBenutzer.WordWrap = CType(resources.GetObject("txtBenutzer.WordWrap"), Boolean)
        '
        'grpAnmeldung
        '
        Me.grpAnmeldung.AccessibleDescription = resources.GetString("grpAnmeldung.AccessibleDescription")
        Me.grpAnmeldung.AccessibleName = resources.GetString("grpAnmeldung.AccessibleName")
        Me.grpAnmeldung.Anchor = CType(resources.GetObject("grpAnmeldung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpAnmeldung.BackgroundImage = CType(resources.GetObject("grpAnmeldung.BackgroundImage"), System.Drawing.Image)
        Me.grpAnmeldung.Controls.Add(Me.lblLoginAls)
        Me.grpAnmeldung.Controls.Add(Me.rbnKonto)
        Me.grpAnmeldung.Controls.Add(Me.rbnSystemLokal)
        Me.grpAnmeldung.Controls.Add(Me.lblPasswort1)
        Me.grpAnmeldung.Controls.Add(Me.txtPasswort1)
        Me.grpAnmeldung.Controls.Add(Me.lblPasswort2)
        Me.grpAnmeldung.Controls.Add(Me.txtBenutzer)
        Me.grpAnmeldung.Controls.Add(Me.txtPasswort2)
        Me.grpAnmeldung.Dock = CType(resources.GetObject("grpAnmeldung.Dock"), System.Windows.Forms.DockStyle)
        Me.grpAnmeldung.Enabled = CType(resources.GetObject("grpAnmeldung.Enabled"), Boolean)
        Me.grpAnmeldung.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpAnmeldung.Font = CType(resources.GetObject("grpAnmeldung.Font"), System.Drawing.Font)
        Me.grpAnmeldung.ImeMode = CType(resources.GetObject("grpAnmeldung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpAnmeldung.Location = CType(resources.GetObject("grpAnmeldung.Location"), System.Drawing.Point)
        Me.grpAnmeldung.Name = "grpAnmeldung"
        Me.grpAnmeldung.RightToLeft = CType(resources.GetObject("grpAnmeldung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpAnmeldung.Size = CType(resources.GetObject("grpAnmeldung.Size"), System.Drawing.Size)
        Me.grpAnmeldung.TabIndex = CType(resources.GetObject("grpAnmeldung.TabIndex"), Integer)
        Me.grpAnmeldung.TabStop = False
        Me.grpAnmeldung.Text = resources.GetString("grpAnmeldung.Text")
        Me.grpAnmeldung.Visible = CType(resources.GetObject("grpAnmeldung.Visible"), Boolean)
        '
        'lblLoginAls
        '
        Me.lblLoginAls.AccessibleDescription = resources.GetString("lblLoginAls.AccessibleDescription")
        Me.lblLoginAls.AccessibleName = resources.GetString("lblLoginAls.AccessibleName")
        Me.lblLoginAls.Anchor = CType(resources.GetObject("lblLoginAls.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblLoginAls.AutoSize = CType(resources.GetObject("lblLoginAls.AutoSize"), Boolean)
        Me.lblLoginAls.Dock = CType(resources.GetObject("lblLoginAls.Dock"), System.Windows.Forms.DockStyle)
        Me.lblLoginAls.Enabled = CType(resources.GetObject("lblLoginAls.Enabled"), Boolean)
        Me.lblLoginAls.Font = CType(resources.GetObject("lblLoginAls.Font"), System.Drawing.Font)
        Me.lblLoginAls.Image = CType(resources.GetObject("lblLoginAls.Image"), System.Drawing.Image)
        Me.lblLoginAls.ImageAlign = CType(resources.GetObject("lblLoginAls.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblLoginAls.ImageIndex = CType(resources.GetObject("lblLoginAls.ImageIndex"), Integer)
        Me.lblLoginAls.ImeMode = CType(resources.GetObject("lblLoginAls.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblLoginAls.Location = CType(resources.GetObject("lblLoginAls.Location"), System.Drawing.Point)
        Me.lblLoginAls.Name = "lblLoginAls"
        Me.lblLoginAls.RightToLeft = CType(resources.GetObject("lblLoginAls.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblLoginAls.Size = CType(resources.GetObject("lblLoginAls.Size"), System.Drawing.Size)
        Me.lblLoginAls.TabIndex = CType(resources.GetObject("lblLoginAls.TabIndex"), Integer)
        Me.lblLoginAls.Text = resources.GetString("lblLoginAls.Text")
        Me.lblLoginAls.TextAlign = CType(resources.GetObject("lblLoginAls.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblLoginAls.Visible = CType(resources.GetObject("lblLoginAls.Visible"), Boolean)
        '
        'rbnKonto
        '
        Me.rbnKonto.AccessibleDescription = resources.GetString("rbnKonto.AccessibleDescription")
        Me.rbnKonto.AccessibleName = resources.GetString("rbnKonto.AccessibleName")
        Me.rbnKonto.Anchor = CType(resources.GetObject("rbnKonto.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbnKonto.Appearance = CType(resources.GetObject("rbnKonto.Appearance"), System.Windows.Forms.Appearance)
        Me.rbnKonto.BackgroundImage = CType(resources.GetObject("rbnKonto.BackgroundImage"), System.Drawing.Image)
        Me.rbnKonto.CheckAlign = CType(resources.GetObject("rbnKonto.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbnKonto.Dock = CType(resources.GetObject("rbnKonto.Dock"), System.Windows.Forms.DockStyle)
        Me.rbnKonto.Enabled = CType(resources.GetObject("rbnKonto.Enabled"), Boolean)
        Me.rbnKonto.FlatStyle = CType(resources.GetObject("rbnKonto.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbnKonto.Font = CType(resources.GetObject("rbnKonto.Font"), System.Drawing.Font)
        Me.rbnKonto.Image = CType(resources.GetObject("rbnKonto.Image"), System.Drawing.Image)
        Me.rbnKonto.ImageAlign = CType(resources.GetObject("rbnKonto.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbnKonto.ImageIndex = CType(resources.GetObject("rbnKonto.ImageIndex"), Integer)
        Me.rbnKonto.ImeMode = CType(resources.GetObject("rbnKonto.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbnKonto.Location = CType(resources.GetObject("rbnKonto.Location"), System.Drawing.Point)
        Me.rbnKonto.Name = "rbnKonto"
        Me.rbnKonto.RightToLeft = CType(resources.GetObject("rbnKonto.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbnKonto.Size = CType(resources.GetObject("rbnKonto.Size"), System.Drawing.Size)
        Me.rbnKonto.TabIndex = CType(resources.GetObject("rbnKonto.TabIndex"), Integer)
        Me.rbnKonto.Text = resources.GetString("rbnKonto.Text")
        Me.rbnKonto.TextAlign = CType(resources.GetObject("rbnKonto.TextAlign"), System.Drawing.ContentAlignment)
        Me.rbnKonto.Visible = CType(resources.GetObject("rbnKonto.Visible"), Boolean)
        '
        'rbnSystemLokal
        '
        Me.rbnSystemLokal.AccessibleDescription = resources.GetString("rbnSystemLokal.AccessibleDescription")
        Me.rbnSystemLokal.AccessibleName = resources.GetString("rbnSystemLokal.AccessibleName")
        Me.rbnSystemLokal.Anchor = CType(resources.GetObject("rbnSystemLokal.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbnSystemLokal.Appearance = CType(resources.GetObject("rbnSystemLokal.Appearance"), System.Windows.Forms.Appearance)
        Me.rbnSystemLokal.BackgroundImage = CType(resources.GetObject("rbnSystemLokal.BackgroundImage"), System.Drawing.Image)
        Me.rbnSystemLokal.CheckAlign = CType(resources.GetObject("rbnSystemLokal.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbnSystemLokal.Dock = CType(resources.GetObject("rbnSystemLokal.Dock"), System.Windows.Forms.DockStyle)
        Me.rbnSystemLokal.Enabled = CType(resources.GetObject("rbnSystemLokal.Enabled"), Boolean)
        Me.rbnSystemLokal.FlatStyle = CType(resources.GetObject("rbnSystemLokal.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbnSystemLokal.Font = CType(resources.GetObject("rbnSystemLokal.Font"), System.Drawing.Font)
        Me.rbnSystemLokal.Image = CType(resources.GetObject("rbnSystemLokal.Image"), System.Drawing.Image)
        Me.rbnSystemLokal.ImageAlign = CType(resources.GetObject("rbnSystemLokal.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbnSystemLokal.ImageIndex = CType(resources.GetObject("rbnSystemLokal.ImageIndex"), Integer)
        Me.rbnSystemLokal.ImeMode = CType(resources.GetObject("rbnSystemLokal.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbnSystemLokal.Location = CType(resources.GetObject("rbnSystemLokal.Location"), System.Drawing.Point)
        Me.rbnSystemLokal.Name = "rbnSystemLokal"
        Me.rbnSystemLokal.RightToLeft = CType(resources.GetObject("rbnSystemLokal.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbnSystemLokal.Size = CType(resources.GetObject("rbnSystemLokal.Size"), System.Drawing.Size)
        Me.rbnSystemLokal.TabIndex = CType(resources.GetObject("rbnSystemLokal.TabIndex"), Integer)
        Me.rbnSystemLokal.Text = resources.GetString("rbnSystemLokal.Text")
        Me.rbnSystemLokal.TextAlign = CType(resources.GetObject("rbnSystemLokal.TextAlign"), System.Drawing.ContentAlignment)
        Me.rbnSystemLokal.Visible = CType(resources.GetObject("rbnSystemLokal.Visible"), Boolean)
        '
        'grpStarttyp
        '
        Me.grpStarttyp.AccessibleDescription = resources.GetString("grpStarttyp.AccessibleDescription")
        Me.grpStarttyp.AccessibleName = resources.GetString("grpStarttyp.AccessibleName")
        Me.grpStarttyp.Anchor = CType(resources.GetObject("grpStarttyp.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.grpStarttyp.BackgroundImage = CType(resources.GetObject("grpStarttyp.BackgroundImage"), System.Drawing.Image)
        Me.grpStarttyp.Controls.Add(Me.rbnDeaktiviert)
        Me.grpStarttyp.Controls.Add(Me.rbnAutomatisch)
        Me.grpStarttyp.Controls.Add(Me.rbnManuell)
        Me.grpStarttyp.Dock = CType(resources.GetObject("grpStarttyp.Dock"), System.Windows.Forms.DockStyle)
        Me.grpStarttyp.Enabled = CType(resources.GetObject("grpStarttyp.Enabled"), Boolean)
        Me.grpStarttyp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpStarttyp.Font = CType(resources.GetObject("grpStarttyp.Font"), System.Drawing.Font)
        Me.grpStarttyp.ImeMode = CType(resources.GetObject("grpStarttyp.ImeMode"), System.Windows.Forms.ImeMode)
        Me.grpStarttyp.Location = CType(resources.GetObject("grpStarttyp.Location"), System.Drawing.Point)
        Me.grpStarttyp.Name = "grpStarttyp"
        Me.grpStarttyp.RightToLeft = CType(resources.GetObject("grpStarttyp.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.grpStarttyp.Size = CType(resources.GetObject("grpStarttyp.Size"), System.Drawing.Size)
        Me.grpStarttyp.TabIndex = CType(resources.GetObject("grpStarttyp.TabIndex"), Integer)
        Me.grpStarttyp.TabStop = False
        Me.grpStarttyp.Text = resources.GetString("grpStarttyp.Text")
        Me.grpStarttyp.Visible = CType(resources.GetObject("grpStarttyp.Visible"), Boolean)
        '
        'rbnDeaktiviert
        '
        Me.rbnDeaktiviert.AccessibleDescription = resources.GetString("rbnDeaktiviert.AccessibleDescription")
        Me.rbnDeaktiviert.AccessibleName = resources.GetString("rbnDeaktiviert.AccessibleName")
        Me.rbnDeaktiviert.Anchor = CType(resources.GetObject("rbnDeaktiviert.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbnDeaktiviert.Appearance = CType(resources.GetObject("rbnDeaktiviert.Appearance"), System.Windows.Forms.Appearance)
        Me.rbnDeaktiviert.BackgroundImage = CType(resources.GetObject("rbnDeaktiviert.BackgroundImage"), System.Drawing.Image)
        Me.rbnDeaktiviert.CheckAlign = CType(resources.GetObject("rbnDeaktiviert.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbnDeaktiviert.Dock = CType(resources.GetObject("rbnDeaktiviert.Dock"), System.Windows.Forms.DockStyle)
        Me.rbnDeaktiviert.Enabled = CType(resources.GetObject("rbnDeaktiviert.Enabled"), Boolean)
        Me.rbnDeaktiviert.FlatStyle = CType(resources.GetObject("rbnDeaktiviert.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbnDeaktiviert.Font = CType(resources.GetObject("rbnDeaktiviert.Font"), System.Drawing.Font)
        Me.rbnDeaktiviert.Image = CType(resources.GetObject("rbnDeaktiviert.Image"), System.Drawing.Image)
        Me.rbnDeaktiviert.ImageAlign = CType(resources.GetObject("rbnDeaktiviert.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbnDeaktiviert.ImageIndex = CType(resources.GetObject("rbnDeaktiviert.ImageIndex"), Integer)
        Me.rbnDeaktiviert.ImeMode = CType(resources.GetObject("rbnDeaktiviert.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbnDeaktiviert.Location = CType(resources.GetObject("rbnDeaktiviert.Location"), System.Drawing.Point)
        Me.rbnDeaktiviert.Name = "rbnDeaktiviert"
        Me.rbnDeaktiviert.RightToLeft = CType(resources.GetObject("rbnDeaktiviert.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbnDeaktiviert.Size = CType(resources.GetObject("rbnDeaktiviert.Size"), System.Drawing.Size)
        Me.rbnDeaktiviert.TabIndex = CType(resources.GetObject("rbnDeaktiviert.TabIndex"), Integer)
        Me.rbnDeaktiviert.Text = resources.GetString("rbnDeaktiviert.Text")
        Me.rbnDeaktiviert.TextAlign = CType(resources.GetObject("rbnDeaktiviert.TextAlign"), System.Drawing.ContentAlignment)
        Me.rbnDeaktiviert.Visible = CType(resources.GetObject("rbnDeaktiviert.Visible"), Boolean)
        '
        'rbnAutomatisch
        '
        Me.rbnAutomatisch.AccessibleDescription = resources.GetString("rbnAutomatisch.AccessibleDescription")
        Me.rbnAutomatisch.AccessibleName = resources.GetString("rbnAutomatisch.AccessibleName")
        Me.rbnAutomatisch.Anchor = CType(resources.GetObject("rbnAutomatisch.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbnAutomatisch.Appearance = CType(resources.GetObject("rbnAutomatisch.Appearance"), System.Windows.Forms.Appearance)
        Me.rbnAutomatisch.BackgroundImage = CType(resources.GetObject("rbnAutomatisch.BackgroundImage"), System.Drawing.Image)
        Me.rbnAutomatisch.CheckAlign = CType(resources.GetObject("rbnAutomatisch.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbnAutomatisch.Dock = CType(resources.GetObject("rbnAutomatisch.Dock"), System.Windows.Forms.DockStyle)
        Me.rbnAutomatisch.Enabled = CType(resources.GetObject("rbnAutomatisch.Enabled"), Boolean)
        Me.rbnAutomatisch.FlatStyle = CType(resources.GetObject("rbnAutomatisch.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbnAutomatisch.Font = CType(resources.GetObject("rbnAutomatisch.Font"), System.Drawing.Font)
        Me.rbnAutomatisch.Image = CType(resources.GetObject("rbnAutomatisch.Image"), System.Drawing.Image)
        Me.rbnAutomatisch.ImageAlign = CType(resources.GetObject("rbnAutomatisch.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbnAutomatisch.ImageIndex = CType(resources.GetObject("rbnAutomatisch.ImageIndex"), Integer)
        Me.rbnAutomatisch.ImeMode = CType(resources.GetObject("rbnAutomatisch.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbnAutomatisch.Location = CType(resources.GetObject("rbnAutomatisch.Location"), System.Drawing.Point)
        Me.rbnAutomatisch.Name = "rbnAutomatisch"
        Me.rbnAutomatisch.RightToLeft = CType(resources.GetObject("rbnAutomatisch.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbnAutomatisch.Size = CType(resources.GetObject("rbnAutomatisch.Size"), System.Drawing.Size)
        Me.rbnAutomatisch.TabIndex = CType(resources.GetObject("rbnAutomatisch.TabIndex"), Integer)
        Me.rbnAutomatisch.Text = resources.GetString("rbnAutomatisch.Text")
        Me.rbnAutomatisch.TextAlign = CType(resources.GetObject("rbnAutomatisch.TextAlign"), System.Drawing.ContentAlignment)
        Me.rbnAutomatisch.Visible = CType(resources.GetObject("rbnAutomatisch.Visible"), Boolean)
        '
        'rbnManuell
        '
        Me.rbnManuell.AccessibleDescription = resources.GetString("rbnManuell.AccessibleDescription")
        Me.rbnManuell.AccessibleName = resources.GetString("rbnManuell.AccessibleName")
        Me.rbnManuell.Anchor = CType(resources.GetObject("rbnManuell.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rbnManuell.Appearance = CType(resources.GetObject("rbnManuell.Appearance"), System.Windows.Forms.Appearance)
        Me.rbnManuell.BackgroundImage = CType(resources.GetObject("rbnManuell.BackgroundImage"), System.Drawing.Image)
        Me.rbnManuell.CheckAlign = CType(resources.GetObject("rbnManuell.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rbnManuell.Dock = CType(resources.GetObject("rbnManuell.Dock"), System.Windows.Forms.DockStyle)
        Me.rbnManuell.Enabled = CType(resources.GetObject("rbnManuell.Enabled"), Boolean)
        Me.rbnManuell.FlatStyle = CType(resources.GetObject("rbnManuell.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rbnManuell.Font = CType(resources.GetObject("rbnManuell.Font"), System.Drawing.Font)
        Me.rbnManuell.Image = CType(resources.GetObject("rbnManuell.Image"), System.Drawing.Image)
        Me.rbnManuell.ImageAlign = CType(resources.GetObject("rbnManuell.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rbnManuell.ImageIndex = CType(resources.GetObject("rbnManuell.ImageIndex"), Integer)
        Me.rbnManuell.ImeMode = CType(resources.GetObject("rbnManuell.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rbnManuell.Location = CType(resources.GetObject("rbnManuell.Location"), System.Drawing.Point)
        Me.rbnManuell.Name = "rbnManuell"
        Me.rbnManuell.RightToLeft = CType(resources.GetObject("rbnManuell.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rbnManuell.Size = CType(resources.GetObject("rbnManuell.Size"), System.Drawing.Size)
        Me.rbnManuell.TabIndex = CType(resources.GetObject("rbnManuell.TabIndex"), Integer)
        Me.rbnManuell.Text = resources.GetString("rbnManuell.Text")
        Me.rbnManuell.TextAlign = CType(resources.GetObject("rbnManuell.TextAlign"), System.Drawing.ContentAlignment)
        Me.rbnManuell.Visible = CType(resources.GetObject("rbnManuell.Visible"), Boolean)
        '
        'frmService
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
        Me.Controls.Add(Me.grpStarttyp)
        Me.Controls.Add(Me.grpAnmeldung)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.btnOk)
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
        Me.Name = "frmService"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.grpAnmeldung.ResumeLayout(False)
        Me.grpStarttyp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
