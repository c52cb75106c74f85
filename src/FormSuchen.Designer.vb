<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSuchen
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
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.ButtonSuchen = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBoxTitel = New System.Windows.Forms.TextBox
        Me.TextBoxKey = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelDurchsucht = New System.Windows.Forms.Label
        Me.LabelGefunden = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonAbbruch.Location = New System.Drawing.Point(115, 175)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAbbruch.TabIndex = 3
        Me.ButtonAbbruch.Text = "Abbruch"
        Me.ButtonAbbruch.UseVisualStyleBackColor = True
        '
        'ButtonSuchen
        '
        Me.ButtonSuchen.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonSuchen.Location = New System.Drawing.Point(205, 176)
        Me.ButtonSuchen.Name = "ButtonSuchen"
        Me.ButtonSuchen.Size = New System.Drawing.Size(84, 22)
        Me.ButtonSuchen.TabIndex = 2
        Me.ButtonSuchen.Text = "Suchen"
        Me.ButtonSuchen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Titel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 110)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Schlüsselwörter"
        '
        'TextBoxTitel
        '
        Me.TextBoxTitel.Location = New System.Drawing.Point(115, 76)
        Me.TextBoxTitel.Name = "TextBoxTitel"
        Me.TextBoxTitel.Size = New System.Drawing.Size(174, 20)
        Me.TextBoxTitel.TabIndex = 0
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Location = New System.Drawing.Point(115, 110)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(174, 20)
        Me.TextBoxKey.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(18, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 36)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Geben Sie einen Suchbegriff ein, nach dem das Album durchsucht werden soll."
        '
        'LabelDurchsucht
        '
        Me.LabelDurchsucht.Location = New System.Drawing.Point(18, 142)
        Me.LabelDurchsucht.Name = "LabelDurchsucht"
        Me.LabelDurchsucht.Size = New System.Drawing.Size(123, 21)
        Me.LabelDurchsucht.TabIndex = 7
        Me.LabelDurchsucht.Text = "Durchsucht: 0"
        Me.LabelDurchsucht.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelGefunden
        '
        Me.LabelGefunden.Location = New System.Drawing.Point(166, 142)
        Me.LabelGefunden.Name = "LabelGefunden"
        Me.LabelGefunden.Size = New System.Drawing.Size(123, 21)
        Me.LabelGefunden.TabIndex = 8
        Me.LabelGefunden.Text = "Gefunden: 0"
        Me.LabelGefunden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormSuchen
        '
        Me.AcceptButton = Me.ButtonSuchen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.ButtonAbbruch
        Me.ClientSize = New System.Drawing.Size(310, 225)
        Me.ControlBox = False
        Me.Controls.Add(Me.LabelGefunden)
        Me.Controls.Add(Me.LabelDurchsucht)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxKey)
        Me.Controls.Add(Me.TextBoxTitel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonSuchen)
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormSuchen"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bilder suchen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
    Friend WithEvents ButtonSuchen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxTitel As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxKey As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelDurchsucht As System.Windows.Forms.Label
    Friend WithEvents LabelGefunden As System.Windows.Forms.Label
End Class
