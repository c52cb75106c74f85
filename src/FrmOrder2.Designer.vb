<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrder2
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
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabelProgramm = New System.Windows.Forms.Label
        Me.LabelPreis = New System.Windows.Forms.Label
        Me.TextBoxName = New System.Windows.Forms.TextBox
        Me.TextBoxAdresse = New System.Windows.Forms.TextBox
        Me.TextBoxEmail = New System.Windows.Forms.TextBox
        Me.ButtonSenden = New System.Windows.Forms.Button
        Me.ButtonAbbruch = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Programm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Preis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Adresse"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "E-Mail"
        '
        'LabelProgramm
        '
        Me.LabelProgramm.Location = New System.Drawing.Point(100, 21)
        Me.LabelProgramm.Name = "LabelProgramm"
        Me.LabelProgramm.Size = New System.Drawing.Size(250, 20)
        Me.LabelProgramm.TabIndex = 5
        '
        'LabelPreis
        '
        Me.LabelPreis.Location = New System.Drawing.Point(100, 46)
        Me.LabelPreis.Name = "LabelPreis"
        Me.LabelPreis.Size = New System.Drawing.Size(250, 20)
        Me.LabelPreis.TabIndex = 6
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(100, 76)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxName.TabIndex = 0
        '
        'TextBoxAdresse
        '
        Me.TextBoxAdresse.AcceptsReturn = True
        Me.TextBoxAdresse.Location = New System.Drawing.Point(100, 106)
        Me.TextBoxAdresse.Multiline = True
        Me.TextBoxAdresse.Name = "TextBoxAdresse"
        Me.TextBoxAdresse.Size = New System.Drawing.Size(250, 70)
        Me.TextBoxAdresse.TabIndex = 1
        '
        'TextBoxEmail
        '
        Me.TextBoxEmail.Location = New System.Drawing.Point(100, 186)
        Me.TextBoxEmail.Name = "TextBoxEmail"
        Me.TextBoxEmail.Size = New System.Drawing.Size(250, 20)
        Me.TextBoxEmail.TabIndex = 2
        '
        'ButtonSenden
        '
        Me.ButtonSenden.Location = New System.Drawing.Point(176, 222)
        Me.ButtonSenden.Name = "ButtonSenden"
        Me.ButtonSenden.Size = New System.Drawing.Size(84, 23)
        Me.ButtonSenden.TabIndex = 3
        Me.ButtonSenden.Text = "Senden"
        Me.ButtonSenden.UseVisualStyleBackColor = True
        '
        'ButtonAbbruch
        '
        Me.ButtonAbbruch.Location = New System.Drawing.Point(266, 222)
        Me.ButtonAbbruch.Name = "ButtonAbbruch"
        Me.ButtonAbbruch.Size = New System.Drawing.Size(84, 23)
        Me.ButtonAbbruch.TabIndex = 4
        Me.ButtonAbbruch.Text = "Abbruch"
        Me.ButtonAbbruch.UseVisualStyleBackColor = True
        '
        'FrmOrder2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.ButtonAbbruch
        Me.ClientSize = New System.Drawing.Size(370, 260)
        Me.Controls.Add(Me.ButtonAbbruch)
        Me.Controls.Add(Me.ButtonSenden)
        Me.Controls.Add(Me.TextBoxEmail)
        Me.Controls.Add(Me.TextBoxAdresse)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.LabelPreis)
        Me.Controls.Add(Me.LabelProgramm)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrder2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bestellformular"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelProgramm As System.Windows.Forms.Label
    Friend WithEvents LabelPreis As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxAdresse As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxEmail As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSenden As System.Windows.Forms.Button
    Friend WithEvents ButtonAbbruch As System.Windows.Forms.Button
End Class
