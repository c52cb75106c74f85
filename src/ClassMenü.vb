''' <summary>
''' Menu and toolbar actions for the main form, each a thin routine that works through the shared
''' objects foto, db and sf from ModuleInit and through the application's forms. Öffnen imports a
''' chosen folder in one of two ways, and both end by repainting through foto.PaintInit and
''' refreshing the view. Weiter and zurück step foto.SeiteIndex and keep the two paging buttons in
''' step before repainting. Saving works on the pictures flagged Selektiert in db.Bilderliste, while
''' viewing and opening use foto.SelectBild.
''' </summary>
Public Class ClassMenü



    Sub Öffnen()
        Try
            FormMain.FolderBrowserDialog1.Description = "Bilderverzeichnisse öffnen"

            If FormMain.FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Yes copies every matching file from the folder and all its subfolders into
                ' "Eingelesene Bilder" under foto.Datenverzeichnis and then shows that folder; No
                ' loads the pictures straight from the chosen folder without copying them.
                If MessageBox.Show("Wollen Sie die Bilder in das Verzeichnis Eingelesene Bilder kopieren?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' The form is disabled and shows the wait cursor during the copy; both are
                    ' restored after the Try block, so this also happens after an exception.
                    FormMain.Enabled = False
                    FormMain.Cursor = Cursors.WaitCursor

                    Dim files As ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles(FormMain.FolderBrowserDialog1.SelectedPath, Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, foto.wildcards)

                    FormFortschritt.ProgressBar1.Maximum = files.Count
                    FormFortschritt.Label1.Text = "Einlesen neuer Bilddateien"
                    ' The progress window only appears for more than 20 files, so 21 files show it
                    ' and 20 do not, but Erhöhe still advances the bar in both cases.
                    If files.Count > 20 Then FormFortschritt.Show()

                    FormFortschritt.Label2.Text = "Lese Bilddateien"
                    FormFortschritt.ButtonAbbruch.Visible = True


                    For Each f As String In files

                        FormFortschritt.Erhöhe()
                        ' Cancelling is checked after each step, so a cancel stops before the next
                        ' file, and files already copied stay in the target folder.
                        If FormFortschritt.abbruch Then Exit For
                        Try
                            Dim neuesBild As New IO.FileInfo(f)


                            ' Files of 0 or 1 byte are skipped. Subfolders are flattened, so two
                            ' files with the same name overwrite each other and the last one
                            ' copied wins. A failing file is ignored so that the rest of the
                            ' import goes on.
                            If neuesBild.Length > 1 Then My.Computer.FileSystem.CopyFile(f, foto.Datenverzeichnis & "\Eingelesene Bilder\" & neuesBild.Name, True) 'Kopiere alle Bilder ins Standardverzeichnis

                        Catch ex As Exception

                        End Try

                    Next

                    db.CheckPath.Remove(foto.Datenverzeichnis & "\Eingelesene Bilder")

                    ' Selects the third root node of TreeViewUngeordnet, so the tree must hold at
                    ' least three nodes here.
                    FormMain.TreeViewUngeordnet.SelectedNode = FormMain.TreeViewUngeordnet.Nodes(2)
                    FormMain.TreeViewUngeordnet.Select()
                    foto.PaintInit(foto.Datenverzeichnis & "\Eingelesene Bilder")

                    FormFortschritt.Close()
                    menü.ansichtAktualisieren()

                Else
                    foto.PaintInit(FormMain.FolderBrowserDialog1.SelectedPath) 'Importiere nur Bilder aus den Bilderverzeichnis
                    menü.ansichtAktualisieren()
                End If


            End If
        Catch ex As Exception
            ' Any error during the import only shows its message, and the form is re-enabled below
            ' in either case.
            MessageBox.Show(ex.Message)
        End Try

        FormMain.Enabled = True
        FormMain.Cursor = Cursors.Default

    End Sub

    Sub Weiter()
        foto.SeiteIndex += 1
        FormMain.ToolStripButtonZurück.Enabled = True
        ' Moving forward always makes a previous page available. Reaching SeiteLast disables
        ' Weiter; for example, with SeiteLast 3, stepping from 2 to 3 disables it.
        If foto.SeiteIndex = foto.SeiteLast Then FormMain.ToolStripButtonWeiter.Enabled = False
        foto.PaintInit()
    End Sub

    Sub zurück()
        foto.SeiteIndex -= 1
        ' Pages count from 1, so returning to page 1 disables Zurück.
        If foto.SeiteIndex = 1 Then FormMain.ToolStripButtonZurück.Enabled = False
        foto.PaintInit()
    End Sub


    Sub BildDrucken()
        foto.SetBearbeiten()
        If FormMain.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FormMain.PrintDocument1.PrinterSettings = FormMain.PrintDialog1.PrinterSettings
            ' Landscape is set after the dialog's settings are copied, so it overrides any
            ' orientation the user chose.
            FormMain.PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True
            Try
                FormMain.PrintDocument1.Print()
            Catch ex As Exception
                sf.Fehler(ex.Message, "Drucken")
            End Try
        End If
    End Sub


    Sub BildAnzeigen()
        ' Nothing happens when the selected picture's file no longer exists.
        If IO.File.Exists(foto.SelectBild.Dateiname) Then

            FormAnsicht.Text = foto.SelectBild.Dateiname
            FormAnsicht.ShowDialog()


        End If


    End Sub

    Sub BildBearbeiten()
        If IO.File.Exists(foto.SelectBild.Dateiname) Then
            ' The shell opens the file with whatever program is registered for its file type.
            Process.Start(foto.SelectBild.Dateiname)

        End If
    End Sub

    Sub BildDrehenLinks()
        FormMain.Enabled = False
        FormMain.Cursor = Cursors.WaitCursor

        ' 270 degrees rotates left, and BildDrehenRechts uses 90 for right. The form stays
        ' disabled while foto.Drehe runs.
        foto.Drehe(270)

        FormMain.Cursor = Cursors.Default
        FormMain.Enabled = True
    End Sub

    Sub BildDrehenRechts()
        FormMain.Enabled = False
        FormMain.Cursor = Cursors.WaitCursor

        foto.Drehe(90)

        FormMain.Cursor = Cursors.Default
        FormMain.Enabled = True
    End Sub

    Sub HilfeAnzeigen()
        Help.ShowHelp(FormMain, FormMain.HelpProvider1.HelpNamespace)
    End Sub


    Sub Homepage()
        Process.Start("www.anbieter.example")
    End Sub


    Sub UpdatesSuchen()
        Try
            ' The version is Major plus Minor padded to two digits, so version 2.5 is sent as
            ' "2.05".
            Process.Start("http://www.anbieter.example/steuerung.aspx?seite=update&programm=" & My.Application.Info.ProductName & "&version=" & My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString("00"))
        Catch ex As Exception
        End Try
    End Sub


    Sub FehlerMelden()
        Process.Start("mailto:info@anbieter.example")
    End Sub


    Sub Info()
        FormInfo.ShowDialog()
    End Sub


    Sub Bestellen()
        Try
            Process.Start("http://www.anbieter.example/steuerung.aspx?seite=bestellen&programm=" & My.Application.Info.ProductName & "&version=" & My.Settings.Version)
        Catch ex As Exception
        End Try
    End Sub


    Sub Preisübersicht()
        sf.ShowPreisübersicht(My.Application.Info.ProductName, My.Settings.Preis)
    End Sub

    Sub Bestellschein()
        sf.ShowBestellformular(My.Application.Info.ProductName, My.Settings.Preis)
    End Sub

    Sub Freischalten()

        ' Only a successful unlock sets foto.Vollversion; a failed one leaves it as it was.
        If sf.Freischalten(My.Application.Info.ProductName, My.Application.Info.Version.Major.ToString) Then
            foto.Vollversion = True
        End If

    End Sub

    Sub Suchen()
        FormSuchen.ShowDialog()
    End Sub


    Sub diashow()
        ' All pictures are deselected before the slideshow dialog opens.
        foto.DeselektiereAlleBilder()
        FormDiashow.ShowDialog()
    End Sub

    Sub speichern()
        Try
            Dim index As Integer
            ' The selected pictures are counted first to choose the dialog: exactly one gives a
            ' save dialog for that file, more than one gives a folder dialog, and zero does
            ' nothing.
            For Each b As Classbild In db.Bilderliste
                If b.Selektiert Then index += 1
            Next

            If index = 1 Then
                For Each b As Classbild In db.Bilderliste
                    If b.Selektiert Then
                        Dim x As New IO.FileInfo(b.Dateiname)
                        FormMain.SaveFileDialog1.DefaultExt = x.Extension
                        FormMain.SaveFileDialog1.CheckPathExists = True
                        ' Proposes My Documents plus the file name without its extension, so
                        ' "urlaub.jpg" is offered as "urlaub", and the filter keeps the same
                        ' extension.
                        FormMain.SaveFileDialog1.FileName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Left(x.Name, Len(x.Name) - Len(x.Extension))
                        FormMain.SaveFileDialog1.Filter = "Bildfile (*" & x.Extension & ")|*" & x.Extension
                        If FormMain.SaveFileDialog1.ShowDialog = DialogResult.OK Then
                            My.Computer.FileSystem.CopyFile(b.Dateiname, FormMain.SaveFileDialog1.FileName, True)

                        End If
                    End If
                Next

            ElseIf index > 1 Then

                Dim FolderBrowserDialog1 As New FolderBrowserDialog
                If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                    Dim Verzeichnis As String = FolderBrowserDialog1.SelectedPath
                    ' A trailing backslash, as in a drive root "D:\", is cut so that the join
                    ' below gives "D:\name" rather than a doubled separator.
                    If Right(Verzeichnis, 1) = "\" Then Verzeichnis = Left(Verzeichnis, Len(Verzeichnis) - 1)

                    For Each b As Classbild In db.Bilderliste
                        Dim x As New IO.FileInfo(b.Dateiname)
                        If b.Selektiert Then My.Computer.FileSystem.CopyFile(b.Dateiname, Verzeichnis & "\" & x.Name, True)


                    Next
                End If

            End If
        Catch ex As Exception
            sf.Fehler("Fehler beim Speichern", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The four move routines differ only in the value they pass to foto.MovePosition.
    ''' </summary>
    Sub schiebenoben()
        foto.MovePosition(-1)
    End Sub
    Sub schiebenunten()
        foto.MovePosition(1)
    End Sub
    Sub schiebeAnfang()
        foto.MovePosition(0)
    End Sub
    Sub schiebeEnde()
        foto.MovePosition(999)
    End Sub

    Sub videoAnsehen()
        Try
            ' Video.wmv in the program folder opens in its associated player, and errors such as a
            ' missing file are ignored.
            Process.Start(My.Application.Info.DirectoryPath & "\Video.wmv")
        Catch ex As Exception
        End Try
    End Sub

    Sub ansichtAktualisieren()
        foto.RefreshAll()
    End Sub


    Sub Optionen()
        FormOptionen.ShowDialog()
    End Sub



End Class
