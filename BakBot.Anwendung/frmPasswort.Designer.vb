<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPasswort
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPasswort))
        Me.txtPasswort1 = New System.Windows.Forms.TextBox
        Me.txtPasswort2 = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnAbbruch = New System.Windows.Forms.Button
        Me.lblPasswort1 = New System.Windows.Forms.Label
        Me.lblPasswort2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        'lblPasswort1
        '
        Me.lblPasswort1.AccessibleDescription = resources.GetString("lblPasswort1.AccessibleDescription")
        Me.lblPasswort1.AccessibleName = resources.GetString("lblPasswort1.AccessibleName")
        Me.lblPasswort1.Anchor = CType(resources.GetObject("lblPasswort1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPasswort1.AutoSize = CType(resources.GetObject("lblPasswort1.AutoSize"), Boolean)
        Me.lblPasswort1.Dock = CType(resources.GetObject("lblPasswort1.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPasswort1.Enabled = CType(resources.GetObject("lblPasswort1.Enabled"), Boolean)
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
        'lblPasswort2
        '
        Me.lblPasswort2.AccessibleDescription = resources.GetString("lblPasswort2.AccessibleDescription")
        Me.lblPasswort2.AccessibleName = resources.GetString("lblPasswort2.AccessibleName")
        Me.lblPasswort2.Anchor = CType(resources.GetObject("lblPasswort2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblPasswort2.AutoSize = CType(resources.GetObject("lblPasswort2.AutoSize"), Boolean)
        Me.lblPasswort2.Dock = CType(resources.GetObject("lblPasswort2.Dock"), System.Windows.Forms.DockStyle)
        Me.lblPasswort2.Enabled = CType(resources.GetObject("lblPasswort2.Enabled"), Boolean)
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
        'frmPasswort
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
        Me.Controls.Add(Me.lblPasswort2)
        Me.Controls.Add(Me.lblPasswort1)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtPasswort2)
        Me.Controls.Add(Me.txtPasswort1)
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
        Me.Name = "frmPasswort"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtPasswort1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPasswort2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents lblPasswort1 As System.Windows.Forms.Label
    Friend WithEvents lblPasswort2 As System.Windows.Forms.Label
End Class
