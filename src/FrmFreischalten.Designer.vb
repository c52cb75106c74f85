<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFreischalten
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelRechnungsnummer = New System.Windows.Forms.Label
        Me.LabelCode = New System.Windows.Forms.Label
        Me.LabelKey = New System.Windows.Forms.Label
        Me.TextBoxRechnungsnummer = New System.Windows.Forms.TextBox
        Me.TextBoxCode = New System.Windows.Forms.TextBox
        Me.TextBoxKey = New System.Windows.Forms.TextBox
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(18, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(346, 22)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Freischalten"
        '
        'LabelRechnungsnummer
        '
        Me.LabelRechnungsnummer.AutoSize = True
        Me.LabelRechnungsnummer.Location = New System.Drawing.Point(18, 53)
        Me.LabelRechnungsnummer.Name = "LabelRechnungsnummer"
        Me.LabelRechnungsnummer.Size = New System.Drawing.Size(97, 13)
        Me.LabelRechnungsnummer.TabIndex = 6
        Me.LabelRechnungsnummer.Text = "Rechnungsnummer"
        '
        'LabelCode
        '
        Me.LabelCode.AutoSize = True
        Me.LabelCode.Location = New System.Drawing.Point(18, 83)
        Me.LabelCode.Name = "LabelCode"
        Me.LabelCode.Size = New System.Drawing.Size(32, 13)
        Me.LabelCode.TabIndex = 7
        Me.LabelCode.Text = "Code"
        '
        'LabelKey
        '
        Me.LabelKey.AutoSize = True
        Me.LabelKey.Location = New System.Drawing.Point(18, 113)
        Me.LabelKey.Name = "LabelKey"
        Me.LabelKey.Size = New System.Drawing.Size(52, 13)
        Me.LabelKey.TabIndex = 8
        Me.LabelKey.Text = "Schlüssel"
        '
        'TextBoxRechnungsnummer
        '
        Me.TextBoxRechnungsnummer.Location = New System.Drawing.Point(130, 50)
        Me.TextBoxRechnungsnummer.Name = "TextBoxRechnungsnummer"
        Me.TextBoxRechnungsnummer.Size = New System.Drawing.Size(234, 20)
        Me.TextBoxRechnungsnummer.TabIndex = 0
        '
        'TextBoxCode
        '
        Me.TextBoxCode.Location = New System.Drawing.Point(130, 80)
        Me.TextBoxCode.Name = "TextBoxCode"
        Me.TextBoxCode.Size = New System.Drawing.Size(234, 20)
        Me.TextBoxCode.TabIndex = 1
        '
        'TextBoxKey
        '
        Me.TextBoxKey.Location = New System.Drawing.Point(130, 110)
        Me.TextBoxKey.Name = "TextBoxKey"
        Me.TextBoxKey.Size = New System.Drawing.Size(234, 20)
        Me.TextBoxKey.TabIndex = 2
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(190, 148)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(84, 23)
        Me.ButtonOk.TabIndex = 3
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.Location = New System.Drawing.Point(280, 148)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAbbruch.TabIndex = 4
        Me.ButtonAbbruch.Text = "Abbruch"
        Me.ButtonAbbruch.UseVisualStyleBackColor = True
        '
        'FrmFreischalten
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.ButtonAbbruch
        Me.ClientSize = New System.Drawing.Size(382, 185)
        Me.ControlBox = False
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.TextBoxKey)
        Me.Controls.Add(Me.TextBoxCode)
        Me.Controls.Add(Me.TextBoxRechnungsnummer)
        Me.Controls.Add(Me.LabelKey)
        Me.Controls.Add(Me.LabelCode)
        Me.Controls.Add(Me.LabelRechnungsnummer)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FrmFreischalten"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Freischalten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelRechnungsnummer As System.Windows.Forms.Label
    Friend WithEvents LabelCode As System.Windows.Forms.Label
    Friend WithEvents LabelKey As System.Windows.Forms.Label
    Friend WithEvents TextBoxRechnungsnummer As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxCode As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxKey As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
End Class
