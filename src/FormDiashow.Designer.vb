<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDiashow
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDiashow))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WeiterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EndeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PauseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SchnellerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LangsamerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZurückToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ZumAnfangToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeiterToolStripMenuItem, Me.EndeToolStripMenuItem, Me.PauseToolStripMenuItem, Me.SchnellerToolStripMenuItem, Me.LangsamerToolStripMenuItem, Me.ZurückToolStripMenuItem, Me.ZumAnfangToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.LöschenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(195, 202)
        '
        'WeiterToolStripMenuItem
        '
        Me.WeiterToolStripMenuItem.Image = CType(resources.GetObject("WeiterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WeiterToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.WeiterToolStripMenuItem.Name = "WeiterToolStripMenuItem"
        Me.WeiterToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.WeiterToolStripMenuItem.Text = "Weiter"
        '
        'EndeToolStripMenuItem
        '
        Me.EndeToolStripMenuItem.Image = CType(resources.GetObject("EndeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EndeToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.EndeToolStripMenuItem.Name = "EndeToolStripMenuItem"
        Me.EndeToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.EndeToolStripMenuItem.Text = "Stop"
        '
        'PauseToolStripMenuItem
        '
        Me.PauseToolStripMenuItem.Image = CType(resources.GetObject("PauseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PauseToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.PauseToolStripMenuItem.Name = "PauseToolStripMenuItem"
        Me.PauseToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.PauseToolStripMenuItem.Text = "Pause"
        '
        'SchnellerToolStripMenuItem
        '
        Me.SchnellerToolStripMenuItem.Image = CType(resources.GetObject("SchnellerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchnellerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.SchnellerToolStripMenuItem.Name = "SchnellerToolStripMenuItem"
        Me.SchnellerToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SchnellerToolStripMenuItem.Text = "Schneller"
        '
        'LangsamerToolStripMenuItem
        '
        Me.LangsamerToolStripMenuItem.Image = CType(resources.GetObject("LangsamerToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LangsamerToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.LangsamerToolStripMenuItem.Name = "LangsamerToolStripMenuItem"
        Me.LangsamerToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LangsamerToolStripMenuItem.Text = "Langsamer"
        '
        'ZurückToolStripMenuItem
        '
        Me.ZurückToolStripMenuItem.Image = CType(resources.GetObject("ZurückToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZurückToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ZurückToolStripMenuItem.Name = "ZurückToolStripMenuItem"
        Me.ZurückToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ZurückToolStripMenuItem.Text = "Zurück"
        '
        'ZumAnfangToolStripMenuItem
        '
        Me.ZumAnfangToolStripMenuItem.Image = CType(resources.GetObject("ZumAnfangToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZumAnfangToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ZumAnfangToolStripMenuItem.Name = "ZumAnfangToolStripMenuItem"
        Me.ZumAnfangToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ZumAnfangToolStripMenuItem.Text = "Zum Anfang"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpeichernToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        '
        'LöschenToolStripMenuItem
        '
        Me.LöschenToolStripMenuItem.Image = CType(resources.GetObject("LöschenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LöschenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.LöschenToolStripMenuItem.Name = "LöschenToolStripMenuItem"
        Me.LöschenToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LöschenToolStripMenuItem.Text = "Zum löschen markieren"
        '
        'FormDiashow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDiashow"
        Me.ShowIcon = False
        Me.Text = "FormDiashow"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EndeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PauseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchnellerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LangsamerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZurückToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZumAnfangToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeiterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
