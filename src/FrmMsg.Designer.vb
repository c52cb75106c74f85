<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMsg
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextTitel = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.TextBoxEingabe = New System.Windows.Forms.TextBox
        Me.ButtonJa = New System.Windows.Forms.Button
        Me.ButtonNein = New System.Windows.Forms.Button
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'TextTitel
        '
        Me.TextTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.TextTitel.Location = New System.Drawing.Point(18, 15)
        Me.TextTitel.Name = "TextTitel"
        Me.TextTitel.Size = New System.Drawing.Size(346, 22)
        Me.TextTitel.TabIndex = 6
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(18, 45)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(346, 90)
        Me.TextBox1.TabIndex = 5
        Me.TextBox1.TabStop = False
        '
        'TextBoxEingabe
        '
        Me.TextBoxEingabe.Location = New System.Drawing.Point(18, 145)
        Me.TextBoxEingabe.Name = "TextBoxEingabe"
        Me.TextBoxEingabe.Size = New System.Drawing.Size(346, 20)
        Me.TextBoxEingabe.TabIndex = 0
        '
        'ButtonJa
        '
        Me.ButtonJa.Location = New System.Drawing.Point(100, 178)
        Me.ButtonJa.Name = "ButtonJa"
        Me.ButtonJa.Size = New System.Drawing.Size(84, 23)
        Me.ButtonJa.TabIndex = 1
        Me.ButtonJa.Text = "Ja"
        Me.ButtonJa.UseVisualStyleBackColor = True
        '
        'ButtonNein
        '
        Me.ButtonNein.Location = New System.Drawing.Point(190, 178)
        Me.ButtonNein.Name = "ButtonNein"
        Me.ButtonNein.Size = New System.Drawing.Size(84, 23)
        Me.ButtonNein.TabIndex = 2
        Me.ButtonNein.Text = "Nein"
        Me.ButtonNein.UseVisualStyleBackColor = True
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(190, 178)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(84, 23)
        Me.ButtonOk.TabIndex = 3
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.Location = New System.Drawing.Point(280, 178)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAbbruch.TabIndex = 4
        Me.ButtonAbbruch.Text = "Abbruch"
        Me.ButtonAbbruch.UseVisualStyleBackColor = True
        '
        'FrmMsg
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(382, 215)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.ButtonNein)
        Me.Controls.Add(Me.ButtonJa)
        Me.Controls.Add(Me.TextBoxEingabe)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextTitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Meldung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextTitel As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEingabe As System.Windows.Forms.TextBox
    Friend WithEvents ButtonJa As System.Windows.Forms.Button
    Friend WithEvents ButtonNein As System.Windows.Forms.Button
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
End Class
