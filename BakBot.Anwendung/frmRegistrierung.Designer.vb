<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRegistrierung
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnSchliessen As System.Windows.Forms.Button

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistrierung As System.Windows.Forms.Label
    Friend WithEvents btnRegistrierung As System.Windows.Forms.Button

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegistrierung))
        Me.btnSchliessen = New System.Windows.Forms.Button
        Me.txtKey = New System.Windows.Forms.TextBox
        Me.lblRegistrierung = New System.Windows.Forms.Label
        Me.btnRegistrierung = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnSchliessen
        '
        Me.btnSchliessen.AccessibleDescription = resources.GetString("btnSchliessen.AccessibleDescription")
        Me.btnSchliessen.AccessibleName = resources.GetString("btnSchliessen.AccessibleName")
        Me.btnSchliessen.Anchor = CType(resources.GetObject("btnSchliessen.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnSchliessen.BackgroundImage = CType(resources.GetObject("btnSchliessen.BackgroundImage"), System.Drawing.Image)
        Me.btnSchliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSchliessen.Dock = CType(resources.GetObject("btnSchliessen.Dock"), System.Windows.Forms.DockStyle)
        Me.btnSchliessen.Enabled = CType(resources.GetObject("btnSchliessen.Enabled"), Boolean)
        Me.btnSchliessen.FlatStyle = CType(resources.GetObject("btnSchliessen.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnSchliessen.Font = CType(resources.GetObject("btnSchliessen.Font"), System.Drawing.Font)
        Me.btnSchliessen.Image = CType(resources.GetObject("btnSchliessen.Image"), System.Drawing.Image)
        Me.btnSchliessen.ImageAlign = CType(resources.GetObject("btnSchliessen.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnSchliessen.ImageIndex = CType(resources.GetObject("btnSchliessen.ImageIndex"), Integer)
        Me.btnSchliessen.ImeMode = CType(resources.GetObject("btnSchliessen.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnSchliessen.Location = CType(resources.GetObject("btnSchliessen.Location"), System.Drawing.Point)
        Me.btnSchliessen.Name = "btnSchliessen"
        Me.btnSchliessen.RightToLeft = CType(resources.GetObject("btnSchliessen.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnSchliessen.Size = CType(resources.GetObject("btnSchliessen.Size"), System.Drawing.Size)
        Me.btnSchliessen.TabIndex = CType(resources.GetObject("btnSchliessen.TabIndex"), Integer)
        Me.btnSchliessen.Text = resources.GetString("btnSchliessen.Text")
        Me.btnSchliessen.TextAlign = CType(resources.GetObject("btnSchliessen.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnSchliessen.Visible = CType(resources.GetObject("btnSchliessen.Visible"), Boolean)
        '
        'txtKey
        '
        Me.txtKey.AccessibleDescription = resources.GetString("txtKey.AccessibleDescription")
        Me.txtKey.AccessibleName = resources.GetString("txtKey.AccessibleName")
        Me.txtKey.Anchor = CType(resources.GetObject("txtKey.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtKey.AutoSize = CType(resources.GetObject("txtKey.AutoSize"), Boolean)
        Me.txtKey.BackgroundImage = CType(resources.GetObject("txtKey.BackgroundImage"), System.Drawing.Image)
        Me.txtKey.Dock = CType(resources.GetObject("txtKey.Dock"), System.Windows.Forms.DockStyle)
        Me.txtKey.Enabled = CType(resources.GetObject("txtKey.Enabled"), Boolean)
        Me.txtKey.Font = CType(resources.GetObject("txtKey.Font"), System.Drawing.Font)
        Me.txtKey.ImeMode = CType(resources.GetObject("txtKey.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtKey.Location = CType(resources.GetObject("txtKey.Location"), System.Drawing.Point)
        Me.txtKey.MaxLength = CType(resources.GetObject("txtKey.MaxLength"), Integer)
        Me.txtKey.Multiline = CType(resources.GetObject("txtKey.Multiline"), Boolean)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.PasswordChar = CType(resources.GetObject("txtKey.PasswordChar"), Char)
        Me.txtKey.RightToLeft = CType(resources.GetObject("txtKey.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtKey.ScrollBars = CType(resources.GetObject("txtKey.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtKey.Size = CType(resources.GetObject("txtKey.Size"), System.Drawing.Size)
        Me.txtKey.TabIndex = CType(resources.GetObject("txtKey.TabIndex"), Integer)
        Me.txtKey.Text = resources.GetString("txtKey.Text")
        Me.txtKey.TextAlign = CType(resources.GetObject("txtKey.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtKey.Visible = CType(resources.GetObject("txtKey.Visible"), Boolean)
        Me.txtKey.WordWrap = CType(resources.GetObject("txtKey.WordWrap"), Boolean)
        '
        'lblRegistrierung
        '
        Me.lblRegistrierung.AccessibleDescription = resources.GetString("lblRegistrierung.AccessibleDescription")
        Me.lblRegistrierung.AccessibleName = resources.GetString("lblRegistrierung.AccessibleName")
        Me.lblRegistrierung.Anchor = CType(resources.GetObject("lblRegistrierung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblRegistrierung.AutoSize = CType(resources.GetObject("lblRegistrierung.AutoSize"), Boolean)
        Me.lblRegistrierung.Dock = CType(resources.GetObject("lblRegistrierung.Dock"), System.Windows.Forms.DockStyle)
        Me.lblRegistrierung.Enabled = CType(resources.GetObject("lblRegistrierung.Enabled"), Boolean)
        Me.lblRegistrierung.Font = CType(resources.GetObject("lblRegistrierung.Font"), System.Drawing.Font)
        Me.lblRegistrierung.Image = CType(resources.GetObject("lblRegistrierung.Image"), System.Drawing.Image)
        Me.lblRegistrierung.ImageAlign = CType(resources.GetObject("lblRegistrierung.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblRegistrierung.ImageIndex = CType(resources.GetObject("lblRegistrierung.ImageIndex"), Integer)
        Me.lblRegistrierung.ImeMode = CType(resources.GetObject("lblRegistrierung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblRegistrierung.Location = CType(resources.GetObject("lblRegistrierung.Location"), System.Drawing.Point)
        Me.lblRegistrierung.Name = "lblRegistrierung"
        Me.lblRegistrierung.RightToLeft = CType(resources.GetObject("lblRegistrierung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblRegistrierung.Size = CType(resources.GetObject("lblRegistrierung.Size"), System.Drawing.Size)
        Me.lblRegistrierung.TabIndex = CType(resources.GetObject("lblRegistrierung.TabIndex"), Integer)
        Me.lblRegistrierung.Text = resources.GetString("lblRegistrierung.Text")
        Me.lblRegistrierung.TextAlign = CType(resources.GetObject("lblRegistrierung.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblRegistrierung.Visible = CType(resources.GetObject("lblRegistrierung.Visible"), Boolean)
        '
        'btnRegistrierung
        '
        Me.btnRegistrierung.AccessibleDescription = resources.GetString("btnRegistrierung.AccessibleDescription")
        Me.btnRegistrierung.AccessibleName = resources.GetString("btnRegistrierung.AccessibleName")
        Me.btnRegistrierung.Anchor = CType(resources.GetObject("btnRegistrierung.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnRegistrierung.BackgroundImage = CType(resources.GetObject("btnRegistrierung.BackgroundImage"), System.Drawing.Image)
        Me.btnRegistrierung.Dock = CType(resources.GetObject("btnRegistrierung.Dock"), System.Windows.Forms.DockStyle)
        Me.btnRegistrierung.Enabled = CType(resources.GetObject("btnRegistrierung.Enabled"), Boolean)
        Me.btnRegistrierung.FlatStyle = CType(resources.GetObject("btnRegistrierung.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnRegistrierung.Font = CType(resources.GetObject("btnRegistrierung.Font"), System.Drawing.Font)
        Me.btnRegistrierung.Image = CType(resources.GetObject("btnRegistrierung.Image"), System.Drawing.Image)
        Me.btnRegistrierung.ImageAlign = CType(resources.GetObject("btnRegistrierung.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistrierung.ImageIndex = CType(resources.GetObject("btnRegistrierung.ImageIndex"), Integer)
        Me.btnRegistrierung.ImeMode = CType(resources.GetObject("btnRegistrierung.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnRegistrierung.Location = CType(resources.GetObject("btnRegistrierung.Location"), System.Drawing.Point)
        Me.btnRegistrierung.Name = "btnRegistrierung"
        Me.btnRegistrierung.RightToLeft = CType(resources.GetObject("btnRegistrierung.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnRegistrierung.Size = CType(resources.GetObject("btnRegistrierung.Size"), System.Drawing.Size)
        Me.btnRegistrierung.TabIndex = CType(resources.GetObject("btnRegistrierung.TabIndex"), Integer)
        Me.btnRegistrierung.Text = resources.GetString("btnRegistrierung.Text")
        Me.btnRegistrierung.TextAlign = CType(resources.GetObject("btnRegistrierung.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnRegistrierung.Visible = CType(resources.GetObject("btnRegistrierung.Visible"), Boolean)
        '
        'frmRegistrierung
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnSchliessen
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.btnRegistrierung)
        Me.Controls.Add(Me.lblRegistrierung)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.btnSchliessen)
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
        Me.Name = "frmRegistrierung"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
