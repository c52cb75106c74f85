<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormOptionen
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
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ButtonV1 = New System.Windows.Forms.Button
        Me.TextBoxV1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RadioButtonV1b = New System.Windows.Forms.RadioButton
        Me.RadioButtonV1a = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.ButtonV2 = New System.Windows.Forms.Button
        Me.TextBoxV2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.RadioButtonV2b = New System.Windows.Forms.RadioButton
        Me.RadioButtonV2a = New System.Windows.Forms.RadioButton
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(290, 375)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "Ok"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonV1)
        Me.GroupBox1.Controls.Add(Me.TextBoxV1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.RadioButtonV1b)
        Me.GroupBox1.Controls.Add(Me.RadioButtonV1a)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 161)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Albumverzeichnis"
        '
        'ButtonV1
        '
        Me.ButtonV1.Location = New System.Drawing.Point(269, 122)
        Me.ButtonV1.Name = "ButtonV1"
        Me.ButtonV1.Size = New System.Drawing.Size(52, 19)
        Me.ButtonV1.TabIndex = 4
        Me.ButtonV1.Text = "..."
        Me.ButtonV1.UseVisualStyleBackColor = True
        '
        'TextBoxV1
        '
        Me.TextBoxV1.Location = New System.Drawing.Point(50, 122)
        Me.TextBoxV1.Name = "TextBoxV1"
        Me.TextBoxV1.ReadOnly = True
        Me.TextBoxV1.Size = New System.Drawing.Size(204, 20)
        Me.TextBoxV1.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(305, 32)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Bestimmt das Verzeichnis, indem die sortierten Bilder (Alben) abgespeichert werde" & _
            "n sollen"
        '
        'RadioButtonV1b
        '
        Me.RadioButtonV1b.AutoSize = True
        Me.RadioButtonV1b.Location = New System.Drawing.Point(33, 99)
        Me.RadioButtonV1b.Name = "RadioButtonV1b"
        Me.RadioButtonV1b.Size = New System.Drawing.Size(104, 17)
        Me.RadioButtonV1b.TabIndex = 1
        Me.RadioButtonV1b.TabStop = True
        Me.RadioButtonV1b.Text = "Benutzerdefiniert"
        Me.RadioButtonV1b.UseVisualStyleBackColor = True
        '
        'RadioButtonV1a
        '
        Me.RadioButtonV1a.AutoSize = True
        Me.RadioButtonV1a.Location = New System.Drawing.Point(33, 76)
        Me.RadioButtonV1a.Name = "RadioButtonV1a"
        Me.RadioButtonV1a.Size = New System.Drawing.Size(276, 17)
        Me.RadioButtonV1a.TabIndex = 0
        Me.RadioButtonV1a.TabStop = True
        Me.RadioButtonV1a.Text = "Standardverzeichnis: .../Eigene Bilder/#SYDENOR-Fotosort#"
        Me.RadioButtonV1a.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonV2)
        Me.GroupBox2.Controls.Add(Me.TextBoxV2)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.RadioButtonV2b)
        Me.GroupBox2.Controls.Add(Me.RadioButtonV2a)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 191)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(341, 161)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Standardeinleseverzeichnis"
        '
        'ButtonV2
        '
        Me.ButtonV2.Location = New System.Drawing.Point(269, 122)
        Me.ButtonV2.Name = "ButtonV2"
        Me.ButtonV2.Size = New System.Drawing.Size(52, 19)
        Me.ButtonV2.TabIndex = 4
        Me.ButtonV2.Text = "..."
        Me.ButtonV2.UseVisualStyleBackColor = True
        '
        'TextBoxV2
        '
        Me.TextBoxV2.Location = New System.Drawing.Point(50, 122)
        Me.TextBoxV2.Name = "TextBoxV2"
        Me.TextBoxV2.ReadOnly = True
        Me.TextBoxV2.Size = New System.Drawing.Size(204, 20)
        Me.TextBoxV2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(17, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(305, 32)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bestimmt das Verzeichnis, welches nach dem Programmstart nach neuen Bildern durch" & _
            "sucht werden soll"
        '
        'RadioButtonV2b
        '
        Me.RadioButtonV2b.AutoSize = True
        Me.RadioButtonV2b.Location = New System.Drawing.Point(33, 99)
        Me.RadioButtonV2b.Name = "RadioButtonV2b"
        Me.RadioButtonV2b.Size = New System.Drawing.Size(104, 17)
        Me.RadioButtonV2b.TabIndex = 1
        Me.RadioButtonV2b.TabStop = True
        Me.RadioButtonV2b.Text = "Benutzerdefiniert"
        Me.RadioButtonV2b.UseVisualStyleBackColor = True
        '
        'RadioButtonV2a
        '
        Me.RadioButtonV2a.AutoSize = True
        Me.RadioButtonV2a.Location = New System.Drawing.Point(33, 76)
        Me.RadioButtonV2a.Name = "RadioButtonV2a"
        Me.RadioButtonV2a.Size = New System.Drawing.Size(203, 17)
        Me.RadioButtonV2a.TabIndex = 0
        Me.RadioButtonV2a.TabStop = True
        Me.RadioButtonV2a.Text = "Standardverzeichnis: .../Eigene Bilder"
        Me.RadioButtonV2a.UseVisualStyleBackColor = True
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.Location = New System.Drawing.Point(203, 375)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAbbruch.TabIndex = 3
        Me.ButtonAbbruch.Text = "Abbruch"
        Me.ButtonAbbruch.UseVisualStyleBackColor = True
        '
        'FormOptionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(397, 410)
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormOptionen"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Optionen"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonV1b As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonV1a As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonV1 As System.Windows.Forms.Button
    Friend WithEvents TextBoxV1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonV2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxV2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonV2b As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonV2a As System.Windows.Forms.RadioButton
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
End Class
