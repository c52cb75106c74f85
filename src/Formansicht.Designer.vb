<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAnsicht
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAnsicht))
        Me.Panelanzeige = New System.Windows.Forms.Panel
        Me.PictureBoxAnzeige = New System.Windows.Forms.PictureBox
        Me.Panelanzeige.SuspendLayout()
        CType(Me.PictureBoxAnzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panelanzeige
        '
        Me.Panelanzeige.AutoScroll = True
        Me.Panelanzeige.Controls.Add(Me.PictureBoxAnzeige)
        Me.Panelanzeige.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panelanzeige.Location = New System.Drawing.Point(0, 0)
        Me.Panelanzeige.Name = "Panelanzeige"
        Me.Panelanzeige.Size = New System.Drawing.Size(791, 565)
        Me.Panelanzeige.TabIndex = 0
        '
        'PictureBoxAnzeige
        '
        Me.PictureBoxAnzeige.BackColor = System.Drawing.Color.White
        Me.PictureBoxAnzeige.Location = New System.Drawing.Point(0, 0)
        Me.PictureBoxAnzeige.Name = "PictureBoxAnzeige"
        Me.PictureBoxAnzeige.Size = New System.Drawing.Size(616, 420)
        Me.PictureBoxAnzeige.TabIndex = 0
        Me.PictureBoxAnzeige.TabStop = False
        '
        'FormAnsicht
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(791, 565)
        Me.Controls.Add(Me.Panelanzeige)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FormAnsicht"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "File"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panelanzeige.ResumeLayout(False)
        CType(Me.PictureBoxAnzeige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panelanzeige As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxAnzeige As System.Windows.Forms.PictureBox
End Class
