<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogsAuswahl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnSaeubern As System.Windows.Forms.Button
    Friend WithEvents btnAbbruch As System.Windows.Forms.Button
    Friend WithEvents chkHauptLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkJobStatusLog As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpiegelungenLog As System.Windows.Forms.CheckBox

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLogsAuswahl))
        Me.chkHauptLog = New System.Windows.Forms.CheckBox
        Me.btnSaeubern = New System.Windows.Forms.Button
        Me.btnAbbruch = New System.Windows.Forms.Button
        Me.chkJobStatusLog = New System.Windows.Forms.CheckBox
        Me.chkSpiegelungenLog = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'chkHauptLog
        '
        Me.chkHauptLog.AccessibleDescription = resources.GetString("chkHauptLog.AccessibleDescription")
        Me.chkHauptLog.AccessibleName = resources.GetString("chkHauptLog.AccessibleName")
        Me.chkHauptLog.Anchor = CType(resources.GetObject("chkHauptLog.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkHauptLog.Appearance = CType(resources.GetObject("chkHauptLog.Appearance"), System.Windows.Forms.Appearance)
        Me.chkHauptLog.BackgroundImage = CType(resources.GetObject("chkHauptLog.BackgroundImage"), System.Drawing.Image)
        Me.chkHauptLog.CheckAlign = CType(resources.GetObject("chkHauptLog.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkHauptLog.Dock = CType(resources.GetObject("chkHauptLog.Dock"), System.Windows.Forms.DockStyle)
        Me.chkHauptLog.Enabled = CType(resources.GetObject("chkHauptLog.Enabled"), Boolean)
        Me.chkHauptLog.FlatStyle = CType(resources.GetObject("chkHauptLog.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkHauptLog.Font = CType(resources.GetObject("chkHauptLog.Font"), System.Drawing.Font)
        Me.chkHauptLog.Image = CType(resources.GetObject("chkHauptLog.Image"), System.Drawing.Image)
        Me.chkHauptLog.ImageAlign = CType(resources.GetObject("chkHauptLog.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkHauptLog.ImageIndex = CType(resources.GetObject("chkHauptLog.ImageIndex"), Integer)
        Me.chkHauptLog.ImeMode = CType(resources.GetObject("chkHauptLog.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkHauptLog.Location = CType(resources.GetObject("chkHauptLog.Location"), System.Drawing.Point)
        Me.chkHauptLog.Name = "chkHauptLog"
        Me.chkHauptLog.RightToLeft = CType(resources.GetObject("chkHauptLog.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkHauptLog.Size = CType(resources.GetObject("chkHauptLog.Size"), System.Drawing.Size)
        Me.chkHauptLog.TabIndex = CType(resources.GetObject("chkHauptLog.TabIndex"), Integer)
        Me.chkHauptLog.Text = resources.GetString("chkHauptLog.Text")
        Me.chkHauptLog.TextAlign = CType(resources.GetObject("chkHauptLog.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkHauptLog.Visible = CType(resources.GetObject("chkHauptLog.Visible"), Boolean)
        '
        'btnSaeubern
        '
        Me.btnSaeubern.AccessibleDescription = resources.GetString("btnSaeubern.AccessibleDescription")
        Me.btnSaeubern.AccessibleName = resources.GetString("btnSaeubern.AccessibleName")
        Me.btnSaeubern.Anchor = CType(resources.GetObject("btnSaeubern.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.btnSaeubern.BackgroundImage = CType(resources.GetObject("btnSaeubern.BackgroundImage"), System.Drawing.Image)
        Me.btnSaeubern.Dock = CType(resources.GetObject("btnSaeubern.Dock"), System.Windows.Forms.DockStyle)
        Me.btnSaeubern.Enabled = CType(resources.GetObject("btnSaeubern.Enabled"), Boolean)
        Me.btnSaeubern.FlatStyle = CType(resources.GetObject("btnSaeubern.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.btnSaeubern.Font = CType(resources.GetObject("btnSaeubern.Font"), System.Drawing.Font)
        Me.btnSaeubern.Image = CType(resources.GetObject("btnSaeubern.Image"), System.Drawing.Image)
        Me.btnSaeubern.ImageAlign = CType(resources.GetObject("btnSaeubern.ImageAlign"), System.Drawing.ContentAlignment)
        Me.btnSaeubern.ImageIndex = CType(resources.GetObject("btnSaeubern.ImageIndex"), Integer)
        Me.btnSaeubern.ImeMode = CType(resources.GetObject("btnSaeubern.ImeMode"), System.Windows.Forms.ImeMode)
        Me.btnSaeubern.Location = CType(resources.GetObject("btnSaeubern.Location"), System.Drawing.Point)
        Me.btnSaeubern.Name = "btnSaeubern"
        Me.btnSaeubern.RightToLeft = CType(resources.GetObject("btnSaeubern.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.btnSaeubern.Size = CType(resources.GetObject("btnSaeubern.Size"), System.Drawing.Size)
        Me.btnSaeubern.TabIndex = CType(resources.GetObject("btnSaeubern.TabIndex"), Integer)
        Me.btnSaeubern.Text = resources.GetString("btnSaeubern.Text")
        Me.btnSaeubern.TextAlign = CType(resources.GetObject("btnSaeubern.TextAlign"), System.Drawing.ContentAlignment)
        Me.btnSaeubern.Visible = CType(resources.GetObject("btnSaeubern.Visible"), Boolean)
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
        'chkJobStatusLog
        '
        Me.chkJobStatusLog.AccessibleDescription = resources.GetString("chkJobStatusLog.AccessibleDescription")
        Me.chkJobStatusLog.AccessibleName = resources.GetString("chkJobStatusLog.AccessibleName")
        Me.chkJobStatusLog.Anchor = CType(resources.GetObject("chkJobStatusLog.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkJobStatusLog.Appearance = CType(resources.GetObject("chkJobStatusLog.Appearance"), System.Windows.Forms.Appearance)
        Me.chkJobStatusLog.BackgroundImage = CType(resources.GetObject("chkJobStatusLog.BackgroundImage"), System.Drawing.Image)
        Me.chkJobStatusLog.CheckAlign = CType(resources.GetObject("chkJobStatusLog.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkJobStatusLog.Dock = CType(resources.GetObject("chkJobStatusLog.Dock"), System.Windows.Forms.DockStyle)
        Me.chkJobStatusLog.Enabled = CType(resources.GetObject("chkJobStatusLog.Enabled"), Boolean)
        Me.chkJobStatusLog.FlatStyle = CType(resources.GetObject("chkJobStatusLog.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkJobStatusLog.Font = CType(resources.GetObject("chkJobStatusLog.Font"), System.Drawing.Font)
        Me.chkJobStatusLog.Image = CType(resources.GetObject("chkJobStatusLog.Image"), System.Drawing.Image)
        Me.chkJobStatusLog.ImageAlign = CType(resources.GetObject("chkJobStatusLog.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkJobStatusLog.ImageIndex = CType(resources.GetObject("chkJobStatusLog.ImageIndex"), Integer)
        Me.chkJobStatusLog.ImeMode = CType(resources.GetObject("chkJobStatusLog.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkJobStatusLog.Location = CType(resources.GetObject("chkJobStatusLog.Location"), System.Drawing.Point)
        Me.chkJobStatusLog.Name = "chkJobStatusLog"
        Me.chkJobStatusLog.RightToLeft = CType(resources.GetObject("chkJobStatusLog.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkJobStatusLog.Size = CType(resources.GetObject("chkJobStatusLog.Size"), System.Drawing.Size)
        Me.chkJobStatusLog.TabIndex = CType(resources.GetObject("chkJobStatusLog.TabIndex"), Integer)
        Me.chkJobStatusLog.Text = resources.GetString("chkJobStatusLog.Text")
        Me.chkJobStatusLog.TextAlign = CType(resources.GetObject("chkJobStatusLog.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkJobStatusLog.Visible = CType(resources.GetObject("chkJobStatusLog.Visible"), Boolean)
        '
        'chkSpiegelungenLog
        '
        Me.chkSpiegelungenLog.AccessibleDescription = resources.GetString("chkSpiegelungenLog.AccessibleDescription")
        Me.chkSpiegelungenLog.AccessibleName = resources.GetString("chkSpiegelungenLog.AccessibleName")
        Me.chkSpiegelungenLog.Anchor = CType(resources.GetObject("chkSpiegelungenLog.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkSpiegelungenLog.Appearance = CType(resources.GetObject("chkSpiegelungenLog.Appearance"), System.Windows.Forms.Appearance)
        Me.chkSpiegelungenLog.BackgroundImage = CType(resources.GetObject("chkSpiegelungenLog.BackgroundImage"), System.Drawing.Image)
        Me.chkSpiegelungenLog.CheckAlign = CType(resources.GetObject("chkSpiegelungenLog.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkSpiegelungenLog.Dock = CType(resources.GetObject("chkSpiegelungenLog.Dock"), System.Windows.Forms.DockStyle)
        Me.chkSpiegelungenLog.Enabled = CType(resources.GetObject("chkSpiegelungenLog.Enabled"), Boolean)
        Me.chkSpiegelungenLog.FlatStyle = CType(resources.GetObject("chkSpiegelungenLog.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkSpiegelungenLog.Font = CType(resources.GetObject("chkSpiegelungenLog.Font"), System.Drawing.Font)
        Me.chkSpiegelungenLog.Image = CType(resources.GetObject("chkSpiegelungenLog.Image"), System.Drawing.Image)
        Me.chkSpiegelungenLog.ImageAlign = CType(resources.GetObject("chkSpiegelungenLog.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkSpiegelungenLog.ImageIndex = CType(resources.GetObject("chkSpiegelungenLog.ImageIndex"), Integer)
        Me.chkSpiegelungenLog.ImeMode = CType(resources.GetObject("chkSpiegelungenLog.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkSpiegelungenLog.Location = CType(resources.GetObject("chkSpiegelungenLog.Location"), System.Drawing.Point)
        Me.chkSpiegelungenLog.Name = "chkSpiegelungenLog"
        Me.chkSpiegelungenLog.RightToLeft = CType(resources.GetObject("chkSpiegelungenLog.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkSpiegelungenLog.Size = CType(resources.GetObject("chkSpiegelungenLog.Size"), System.Drawing.Size)
        Me.chkSpiegelungenLog.TabIndex = CType(resources.GetObject("chkSpiegelungenLog.TabIndex"), Integer)
        Me.chkSpiegelungenLog.Text = resources.GetString("chkSpiegelungenLog.Text")
        Me.chkSpiegelungenLog.TextAlign = CType(resources.GetObject("chkSpiegelungenLog.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkSpiegelungenLog.Visible = CType(resources.GetObject("chkSpiegelungenLog.Visible"), Boolean)
        '
        'frmLogsAuswahl
        '
        Me.AcceptButton = Me.btnSaeubern
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.CancelButton = Me.btnAbbruch
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.chkSpiegelungenLog)
        Me.Controls.Add(Me.chkJobStatusLog)
        Me.Controls.Add(Me.btnAbbruch)
        Me.Controls.Add(Me.btnSaeubern)
        Me.Controls.Add(Me.chkHauptLog)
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
        Me.Name = "frmLogsAuswahl"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ShowInTaskbar = False
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.ResumeLayout(False)

    End Sub

End Class
