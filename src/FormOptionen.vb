' Lets the user choose between the default and a custom folder, both for the album and for the
' read-in folder, and stores the choice in My.Settings. Load copies the stored settings into the
' radio buttons and text boxes. The browse buttons and the custom radio buttons fill the text
' boxes from a folder dialog. ButtonOk compares the form with the stored settings, moves the album
' folder on disk where needed and then updates the settings and foto.Datenverzeichnis.
Option Explicit On
Option Strict Off

Public Class FormOptionen

    ''' <summary>
    ''' A true default flag checks the "a" radio, otherwise the "b" one. The text boxes get the
    ''' stored paths, which are empty after a return to the default, so they show blank then.
    ''' </summary>
    Private Sub FormOptionen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If My.Settings.VerzeichnisAlbumStandard Then
            Me.RadioButtonV1a.Checked = True
        Else
            Me.RadioButtonV1b.Checked = True
        End If
        If My.Settings.VerzeichnisEinlesenStandard Then
            Me.RadioButtonV2a.Checked = True
        Else
            Me.RadioButtonV2b.Checked = True
        End If
        Me.TextBoxV1.Text = My.Settings.VerzeichnisAlbum
        Me.TextBoxV2.Text = My.Settings.VerzeichnisEinlesen
    End Sub

    ''' <summary>
    ''' The custom radio is checked before the dialog opens. Because the button, not the radio, has
    ''' the focus, the RadioButtonV1b handler skips its own dialog and only one browser opens.
    ''' Cancelling falls back to the default radio.
    ''' </summary>
    Private Sub ButtonV1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonV1.Click
        Me.RadioButtonV1b.Checked = True
        If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            ' A selected path that does not exist leaves the text box as it was, while the custom
            ' radio stays checked.
            If System.IO.Directory.Exists(Me.FolderBrowserDialog1.SelectedPath) Then
                Me.TextBoxV1.Text = Me.FolderBrowserDialog1.SelectedPath
            End If
        Else
            Me.RadioButtonV1a.Checked = True
        End If
    End Sub

    Private Sub RadioButtonV1b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonV1b.CheckedChanged
        ' The Focused test makes this react only to a click on the radio itself. Checked changes
        ' made in code, by Load or the browse button, pass through without opening a dialog.
        If Me.RadioButtonV1b.Focused And Me.RadioButtonV1b.Checked Then
            If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                If System.IO.Directory.Exists(Me.FolderBrowserDialog1.SelectedPath) Then
                    Me.TextBoxV1.Text = Me.FolderBrowserDialog1.SelectedPath
                End If
            Else
                Me.RadioButtonV1a.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes without writing anything, since only ButtonOk changes the settings.
    ''' </summary>
    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Works like ButtonV1_Click, but for the read-in folder controls.
    ''' </summary>
    Private Sub ButtonV2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonV2.Click
        Me.RadioButtonV2b.Checked = True
        If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
            If System.IO.Directory.Exists(Me.FolderBrowserDialog1.SelectedPath) Then
                Me.TextBoxV2.Text = Me.FolderBrowserDialog1.SelectedPath
            End If
        Else
            Me.RadioButtonV2a.Checked = True
        End If
    End Sub

    Private Sub RadioButtonV2b_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonV2b.CheckedChanged
        ' Works like the V1b handler, but for the read-in folder controls.
        If Me.RadioButtonV2b.Focused And Me.RadioButtonV2b.Checked Then
            If Me.FolderBrowserDialog1.ShowDialog = DialogResult.OK Then
                If System.IO.Directory.Exists(Me.FolderBrowserDialog1.SelectedPath) Then
                    Me.TextBoxV2.Text = Me.FolderBrowserDialog1.SelectedPath
                End If
            Else
                Me.RadioButtonV2a.Checked = True
            End If
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        ' There are three cases: default to custom, custom to default, and custom to another
        ' custom folder. If No is chosen, the settings and the album stay as they were.
        ' The settings change only after the album has been moved, so a cancelled or failed move
        ' leaves them as they were.
        Try
            ' Example: the album is at the default and the user has picked another folder. The
            ' album then moves to the text box path, the flag becomes False and that path is
            ' stored.
            If My.Settings.VerzeichnisAlbumStandard And (Not Me.RadioButtonV1a.Checked) Then
                If MessageBox.Show("Soll das Album wirklich verlagert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' With AllDialogs, the move shows the system progress and error dialogs. An
                    ' exception jumps straight to Catch and skips the settings lines below.
                    My.Computer.FileSystem.MoveDirectory(foto.Datenverzeichnis, Me.TextBoxV1.Text, FileIO.UIOption.AllDialogs)
                    My.Settings.VerzeichnisAlbumStandard = False
                    My.Settings.VerzeichnisAlbum = Me.TextBoxV1.Text
                    foto.Datenverzeichnis = My.Settings.VerzeichnisAlbum
                End If
            ElseIf (Not My.Settings.VerzeichnisAlbumStandard) And Me.RadioButtonV1a.Checked Then
                If MessageBox.Show("Soll das Album wirklich verlagert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    ' The move target is the default folder under My Pictures.
                    Dim standard As String = My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & My.Settings.Datenverzeichnis
                    ' The source here is the stored custom path rather than foto.Datenverzeichnis.
                    My.Computer.FileSystem.MoveDirectory(My.Settings.VerzeichnisAlbum, standard, FileIO.UIOption.AllDialogs)
                    My.Settings.VerzeichnisAlbumStandard = True
                    foto.Datenverzeichnis = standard
                    ' An empty path goes with a true default flag, and Load then shows the box
                    ' blank.
                    My.Settings.VerzeichnisAlbum = ""
                End If
            ElseIf (Not My.Settings.VerzeichnisAlbumStandard) And (Not Me.RadioButtonV1a.Checked) And (Not Me.TextBoxV1.Text = My.Settings.VerzeichnisAlbum) Then
                If MessageBox.Show("Soll das Album wirklich verlagert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    My.Computer.FileSystem.MoveDirectory(foto.Datenverzeichnis, Me.TextBoxV1.Text, FileIO.UIOption.AllDialogs)
                    My.Settings.VerzeichnisAlbumStandard = False
                    My.Settings.VerzeichnisAlbum = Me.TextBoxV1.Text
                    foto.Datenverzeichnis = My.Settings.VerzeichnisAlbum
                End If
            End If
        Catch ex As Exception
            ' After a failed album move the method still goes on to the read-in folder below.
            sf.Fehler(ex.Message, "Verzeichnisverlagerung")
        End Try
        ' For the read-in folder only the settings change, and no files are moved. The three cases
        ' are the same as for the album.
        If My.Settings.VerzeichnisEinlesenStandard And (Not Me.RadioButtonV2a.Checked) Then
            If MessageBox.Show("Soll das Einleseverzeichnis wirklich verändert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                My.Settings.VerzeichnisEinlesenStandard = False
                My.Settings.VerzeichnisEinlesen = Me.TextBoxV2.Text
            End If
        ElseIf (Not My.Settings.VerzeichnisEinlesenStandard) And Me.RadioButtonV2a.Checked Then
            If MessageBox.Show("Soll das Einleseverzeichnis wirklich verändert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                My.Settings.VerzeichnisEinlesenStandard = True
                My.Settings.VerzeichnisEinlesen = ""
            End If
        ElseIf (Not My.Settings.VerzeichnisEinlesenStandard) And (Not Me.RadioButtonV2a.Checked) And (Not Me.TextBoxV2.Text = My.Settings.VerzeichnisEinlesen) Then
            If MessageBox.Show("Soll das Einleseverzeichnis wirklich verändert werden?", "Verzeichnisverlagerung", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                My.Settings.VerzeichnisEinlesenStandard = False
                My.Settings.VerzeichnisEinlesen = Me.TextBoxV2.Text
            End If
        End If
        ' The form closes in every case, whether the answers were Yes or No and after an error
        ' too.
        Me.Close()
    End Sub

End Class
