<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.mnuAbrir = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgAbrir = New System.Windows.Forms.OpenFileDialog()
        Me.tabDatos = New System.Windows.Forms.TabControl()
        Me.tabPuntos = New System.Windows.Forms.TabPage()
        Me.tabTracks = New System.Windows.Forms.TabPage()
        Me.tabDetalle = New System.Windows.Forms.TabControl()
        Me.tabFields = New System.Windows.Forms.TabPage()
        Me.tabPictures = New System.Windows.Forms.TabPage()
        Me.tabSketches = New System.Windows.Forms.TabPage()
        Me.dgvPuntos = New System.Windows.Forms.DataGridView()
        Me.dgvFields = New System.Windows.Forms.DataGridView()
        Me.dgvPictures = New System.Windows.Forms.DataGridView()
        Me.dgvSketches = New System.Windows.Forms.DataGridView()
        Me.dgvTracks = New System.Windows.Forms.DataGridView()
        Me.dgvPuntosTrack = New System.Windows.Forms.DataGridView()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbrir})
        Me.mnuPrincipal.Name = "mnuPrincipal"
        '
        'mnuAbrir
        '
        Me.mnuAbrir.Name = "mnuAbrir"
        Me.mnuAbrir.Text = "&Abrir..."
        '
        'dlgAbrir
        '
        Me.dlgAbrir.Filter = "Encuesta XML (*.xml)|*.xml"
        '
        'tabDatos
        '
        Me.tabDatos.Controls.Add(Me.tabPuntos)
        Me.tabDatos.Controls.Add(Me.tabTracks)
        Me.tabDatos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDatos.Name = "tabDatos"
        '
        'tabPuntos
        '
        Me.tabPuntos.Controls.Add(Me.tabDetalle)
        Me.tabPuntos.Controls.Add(Me.dgvPuntos)
        Me.tabPuntos.Name = "tabPuntos"
        Me.tabPuntos.Text = "Puntos"
        '
        'tabTracks
        '
        Me.tabTracks.Controls.Add(Me.dgvPuntosTrack)
        Me.tabTracks.Controls.Add(Me.dgvTracks)
        Me.tabTracks.Name = "tabTracks"
        Me.tabTracks.Text = "Tracks"
        '
        'tabDetalle
        '
        Me.tabDetalle.Controls.Add(Me.tabFields)
        Me.tabDetalle.Controls.Add(Me.tabPictures)
        Me.tabDetalle.Controls.Add(Me.tabSketches)
        Me.tabDetalle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDetalle.Name = "tabDetalle"
        '
        'tabFields
        '
        Me.tabFields.Controls.Add(Me.dgvFields)
        Me.tabFields.Name = "tabFields"
        Me.tabFields.Text = "Fields"
        '
        'tabPictures
        '
        Me.tabPictures.Controls.Add(Me.dgvPictures)
        Me.tabPictures.Name = "tabPictures"
        Me.tabPictures.Text = "Pictures"
        '
        'tabSketches
        '
        Me.tabSketches.Controls.Add(Me.dgvSketches)
        Me.tabSketches.Name = "tabSketches"
        Me.tabSketches.Text = "Sketches"
        '
        'dgvPuntos
        '
        Me.dgvPuntos.AllowUserToDeleteRows = False
        Me.dgvPuntos.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvPuntos.Height = 250
        Me.dgvPuntos.Name = "dgvPuntos"
        Me.dgvPuntos.ReadOnly = True
        '
        'dgvFields
        '
        Me.dgvFields.AllowUserToDeleteRows = False
        Me.dgvFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFields.Name = "dgvFields"
        Me.dgvFields.ReadOnly = True
        '
        'dgvPictures
        '
        Me.dgvPictures.AllowUserToDeleteRows = False
        Me.dgvPictures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPictures.Name = "dgvPictures"
        Me.dgvPictures.ReadOnly = True
        '
        'dgvSketches
        '
        Me.dgvSketches.AllowUserToDeleteRows = False
        Me.dgvSketches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSketches.Name = "dgvSketches"
        Me.dgvSketches.ReadOnly = True
        '
        'dgvTracks
        '
        Me.dgvTracks.AllowUserToDeleteRows = False
        Me.dgvTracks.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvTracks.Height = 250
        Me.dgvTracks.Name = "dgvTracks"
        Me.dgvTracks.ReadOnly = True
        '
        'dgvPuntosTrack
        '
        Me.dgvPuntosTrack.AllowUserToDeleteRows = False
        Me.dgvPuntosTrack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvPuntosTrack.Name = "dgvPuntosTrack"
        Me.dgvPuntosTrack.ReadOnly = True
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.tabDatos)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.Name = "Form1"
        Me.Text = "BraviNia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuAbrir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgAbrir As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabDatos As System.Windows.Forms.TabControl
    Friend WithEvents tabPuntos As System.Windows.Forms.TabPage
    Friend WithEvents tabTracks As System.Windows.Forms.TabPage
    Friend WithEvents tabDetalle As System.Windows.Forms.TabControl
    Friend WithEvents tabFields As System.Windows.Forms.TabPage
    Friend WithEvents tabPictures As System.Windows.Forms.TabPage
    Friend WithEvents tabSketches As System.Windows.Forms.TabPage
    Friend WithEvents dgvPuntos As System.Windows.Forms.DataGridView
    Friend WithEvents dgvFields As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPictures As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSketches As System.Windows.Forms.DataGridView
    Friend WithEvents dgvTracks As System.Windows.Forms.DataGridView
    Friend WithEvents dgvPuntosTrack As System.Windows.Forms.DataGridView
End Class
