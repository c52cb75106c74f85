<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrder1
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
        Me.LabelProgramm = New System.Windows.Forms.Label
        Me.LabelPreis = New System.Windows.Forms.Label
        Me.ButtonOk = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Programm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Preis"
        '
        'LabelProgramm
        '
        Me.LabelProgramm.Location = New System.Drawing.Point(100, 21)
        Me.LabelProgramm.Name = "LabelProgramm"
        Me.LabelProgramm.Size = New System.Drawing.Size(190, 20)
        Me.LabelProgramm.TabIndex = 3
        '
        'LabelPreis
        '
        Me.LabelPreis.Location = New System.Drawing.Point(100, 51)
        Me.LabelPreis.Name = "LabelPreis"
        Me.LabelPreis.Size = New System.Drawing.Size(190, 20)
        Me.LabelPreis.TabIndex = 4
        '
        'ButtonOk
        '
        Me.ButtonOk.Location = New System.Drawing.Point(206, 88)
        Me.ButtonOk.Name = "ButtonOk"
        Me.ButtonOk.Size = New System.Drawing.Size(84, 23)
        Me.ButtonOk.TabIndex = 0
        Me.ButtonOk.Text = "OK"
        Me.ButtonOk.UseVisualStyleBackColor = True
        '
        'FrmOrder1
        '
        Me.AcceptButton = Me.ButtonOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.ButtonOk
        Me.ClientSize = New System.Drawing.Size(310, 125)
        Me.Controls.Add(Me.ButtonOk)
        Me.Controls.Add(Me.LabelPreis)
        Me.Controls.Add(Me.LabelProgramm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrder1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preisübersicht"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LabelProgramm As System.Windows.Forms.Label
    Friend WithEvents LabelPreis As System.Windows.Forms.Label
    Friend WithEvents ButtonOk As System.Windows.Forms.Button
End Class
