' Manages the thumbnail view of the pictures in db.Bilderliste: building the album folder tree,
' paging and drawing thumbnails onto a Graphics surface, mouse hit tests for selection, and file
' operations on the selected pictures (delete, move or copy into album folders, rotate, reorder).
' Init must run first, because it sets the page size, thumbnail size and data folder that the rest
' depends on. PaintInit picks the page and its first entry index (ErstesBild) before paint draws
' it. paint writes each drawn cell's bounds into the entry's X, Y, X2 and Y2, and Klick,
' MovePosition and SelektiereAlleBilder hit-test against those bounds. The Selektiert property
' enables or disables the form's controls and fills its detail fields from SelectBild, so
' SelectBild has to be set before Selektiert becomes True.
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Drawing

Public Class ClassFoto
    Private m_Anzeige, m_Verzeichnis, m_Datenverzeichnis As String
    Private m_Bildgröße, m_BildAnzahl, m_MaxBilder, m_IndexPuffer, m_MaxPuffer, m_IndexWerbung, m_SeiteIndex, m_SeiteLast, m_ErstesBild As Integer
    Private m_Strg, m_Selektiert, m_Mausdown, m_AbbruchBildersuche, bool5, m_SpeichernToDo, m_SpeichernBilderToDo, m_Shift As Boolean
    Private m_gr As System.Drawing.Graphics
    Private feldBMP(100) As Bitmap
    Private feldDatei(100) As String
    Private feldSelekt(100) As Boolean
    Private feldRec(100) As RectangleF

    ''' <summary>
    ''' The thumbnail cache has 501 slots, indexes 0 to 500. GetPufferIndex and LöschePuffer walk
    ''' slots 1 to MaxPuffer, so with MaxPuffer at 500 slot 0 is never searched or cleared.
    ''' </summary>
    Private feldPufferBMP(500) As Bitmap
    Private feldPufferDatei(500) As String
    ''' <summary>
    ''' Holds the five file patterns that Init fills in, indexes 0 to 4.
    ''' </summary>
    Public wildcards(4) As String

    ''' <summary>
    ''' The picture whose name, title, keys, size and date the Selektiert setter copies into the
    ''' form. Klick and SelektiereAlleBilder assign it before they set Selektiert to True.
    ''' </summary>
    Public SelectBild As New Classbild

    Private stat As MyStatus

    Public Enum MyStatus
        Album
        EigeneDatein
        Sammelordner
        Ausgeblendet
        Verzeichnis
    End Enum
    Property Bildgröße() As Integer
        Get
            Return m_Bildgröße
        End Get
        Set(ByVal Value As Integer)
            m_Bildgröße = Value
        End Set
    End Property
    Property BildAnzahl() As Integer
        Get
            Return m_BildAnzahl
        End Get
        Set(ByVal Value As Integer)
            m_BildAnzahl = Value
        End Set
    End Property
    Property MaxBilder() As Integer
        Get
            Return m_MaxBilder
        End Get
        Set(ByVal Value As Integer)
            m_MaxBilder = Value
        End Set
    End Property
    Property IndexPuffer() As Integer
        Get
            Return m_IndexPuffer
        End Get
        Set(ByVal Value As Integer)
            m_IndexPuffer = Value
        End Set
    End Property
    Property MaxPuffer() As Integer
        Get
            Return m_MaxPuffer
        End Get
        Set(ByVal Value As Integer)
            m_MaxPuffer = Value
        End Set
    End Property
    Property IndexWerbung() As Integer
        Get
            Return m_IndexWerbung
        End Get
        Set(ByVal Value As Integer)
            m_IndexWerbung = Value
        End Set
    End Property
    Property SeiteIndex() As Integer
        Get
            Return m_SeiteIndex
        End Get
        Set(ByVal Value As Integer)
            m_SeiteIndex = Value
        End Set
    End Property
    Property SeiteLast() As Integer
        Get
            Return m_SeiteLast
        End Get
        Set(ByVal Value As Integer)
            m_SeiteLast = Value
        End Set
    End Property

    Property ErstesBild() As Integer
        Get
            Return m_ErstesBild
        End Get
        Set(ByVal Value As Integer)
            m_ErstesBild = Value
        End Set
    End Property

    Property Anzeige() As String
        Get
            Return m_Anzeige
        End Get
        Set(ByVal Value As String)
            m_Anzeige = Value
        End Set
    End Property
    Property Verzeichnis() As String
        Get
            Return m_Verzeichnis
        End Get
        Set(ByVal Value As String)
            m_Verzeichnis = Value
        End Set
    End Property
    Property Datenverzeichnis() As String
        Get
            Return m_Datenverzeichnis
        End Get
        Set(ByVal Value As String)
            m_Datenverzeichnis = Value
        End Set
    End Property

    Property Strg() As Boolean
        Get
            Return m_Strg
        End Get
        Set(ByVal Value As Boolean)
            m_Strg = Value
        End Set
    End Property

    Property Mausdown() As Boolean
        Get
            Return m_Mausdown
        End Get
        Set(ByVal Value As Boolean)
            m_Mausdown = Value
        End Set
    End Property

    Property AbbruchBildersuche() As Boolean
        Get
            Return m_AbbruchBildersuche
        End Get
        Set(ByVal Value As Boolean)
            m_AbbruchBildersuche = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting True hides the ordering menu entries and the advert panel. Setting False only stores
    ''' the flag and leaves those controls as they are.
    ''' </summary>
    Property Vollversion() As Boolean
        Get
            Return bool5
        End Get
        Set(ByVal Value As Boolean)
            bool5 = Value
            If bool5 = True Then
                FormMain.FreischaltenLizenzcodesEingebenToolStripMenuItem.Visible = False
                FormMain.BestellinformationPreiseToolStripMenuItem.Visible = False
                FormMain.OfflineBestellenToolStripMenuItem.Visible = False
                FormMain.ToolStripSeparator8.Visible = False
                FormMain.VollversionBestellenToolStripMenuItem.Visible = False
                FormMain.PanelWerbung.Visible = False

            End If

        End Set
    End Property

    Property SpeichernToDo() As Boolean
        Get
            Return m_SpeichernToDo
        End Get
        Set(ByVal Value As Boolean)
            m_SpeichernToDo = Value
        End Set
    End Property
    Property SpeichernBilderToDo() As Boolean
        Get
            Return m_SpeichernBilderToDo
        End Get
        Set(ByVal Value As Boolean)
            m_SpeichernBilderToDo = Value
        End Set
    End Property
    Property Shift() As Boolean
        Get
            Return m_Shift
        End Get
        Set(ByVal Value As Boolean)
            m_Shift = Value
        End Set
    End Property

    ''' <summary>
    ''' True enables the picture actions and fills the detail fields from SelectBild. False disables
    ''' the same actions and clears the fields. DeselektiereAlleBilder, PaintInit and the delete and
    ''' move methods call it to keep the form in step with the selection.
    ''' </summary>
    Property Selektiert() As Boolean
        Get
            Return m_Selektiert
        End Get
        Set(ByVal Value As Boolean)
            m_Selektiert = Value
            If m_Selektiert = True Then
                With FormMain ' Default
                    .ButtonBildAblage.Enabled = True
                    .ButtonBildAlbum.Enabled = True

                    .ButtonBildBehalten.Enabled = True
                    .ButtonBildLöschen.Enabled = True

                    .ToolStripButtonAnzeigen.Enabled = True
                    .ToolStripButtonBearbeiten.Enabled = True
                    ' The rotate buttons are enabled only when sf.vollversion is True. The False
                    ' branch always disables them.
                    If sf.vollversion = True Then
                        .ToolStripButtonDrehenLinks.Enabled = True
                        .ToolStripButtonDrehenRechts.Enabled = True
                        .BildLinksDrehenToolStripMenuItem.Enabled = True
                        .BildRechtsDrehenToolStripMenuItem.Enabled = True
                    End If
                    .ToolStripButtonDrucken.Enabled = True
                    .ToolStripButtonSpeichern.Enabled = True
                    .BearbeitenToolStripMenuItem1.Enabled = True

                    .PanelBilddaten.Enabled = True
                    .ToolStripButtonSchiebenUnten.Enabled = True
                    .ToolStripButtonwSchiebenOben.Enabled = True
                    ' The detail fields and the status size and date are filled only if
                    ' SelectBild's file still exists. Otherwise they keep whatever they showed
                    ' before.
                    If System.IO.File.Exists(SelectBild.Dateiname) = True Then
                        Dim MyFileinfo As FileInfo
                        MyFileinfo = New FileInfo(SelectBild.Dateiname)
                        ' Strips the extension from the name. For "Urlaub.jpeg" the extension
                        ' ".jpeg" has 5 characters, so Left keeps 11 - 5 = 6 characters, "Urlaub".
                        .TextBoxBildDateiname.Text = Left(MyFileinfo.Name, Len(MyFileinfo.Name) - Len(MyFileinfo.Extension))
                        .TextBoxBildTitel.Text = SelectBild.Titel
                        .TextBoxBildKeys.Text = SelectBild.Key
                        .ToolStripStatusLabel1.Text = SelectBild.Dateiname
                        .ToolStripStatusLabel2.Text = "Größe: " & SelectBild.Breite & " * " & SelectBild.Höhe
                        .ToolStripStatusLabel3.Text = "Erstellt am: " & SelectBild.Datum
                        .ToolStripStatusLabel2.Visible = True
                        .ToolStripStatusLabel3.Visible = True
                    End If
                    .LabelBildTitel.ForeColor = Color.Black
                    .LabelBildKey.ForeColor = Color.Black
                    .LabelBildDateiname.ForeColor = Color.Black
                End With
            Else
                With FormMain ' default
                    .ButtonBildAblage.Enabled = False
                    .ButtonBildAlbum.Enabled = False
                    .ButtonBildBehalten.Enabled = False
                    .ButtonBildLöschen.Enabled = False
                    .ToolStripButtonAnzeigen.Enabled = False
                    .ToolStripButtonBearbeiten.Enabled = False
                    .ToolStripButtonDrehenLinks.Enabled = False
                    .ToolStripButtonDrehenRechts.Enabled = False
                    .BildLinksDrehenToolStripMenuItem.Enabled = False
                    .BildRechtsDrehenToolStripMenuItem.Enabled = False
                    .ToolStripButtonDrucken.Enabled = False
                    .BearbeitenToolStripMenuItem1.Enabled = False
                    .ToolStripButtonSpeichern.Enabled = False
                    .TextBoxBildDateiname.Text = ""
                    .TextBoxBildTitel.Text = ""
                    .TextBoxBildKeys.Text = ""
                    ' The count covers every entry in the list, hidden ones included.
                    .ToolStripStatusLabel1.Text = db.Bilderliste.Count & " Bilder"
                    .LabelBildTitel.ForeColor = Color.LightGray
                    .LabelBildKey.ForeColor = Color.LightGray
                    .LabelBildDateiname.ForeColor = Color.LightGray
                    .ToolStripStatusLabel2.Visible = False
                    .ToolStripStatusLabel3.Visible = False
                    .ToolStripButtonSchiebenUnten.Enabled = False
                    .ToolStripButtonwSchiebenOben.Enabled = False

                End With

            End If
        End Set
    End Property

    Property Status() As MyStatus
        Get
            Return stat
        End Get
        Set(ByVal Value As MyStatus)
            stat = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer, so foto(i) reads or writes cache slot i. An index outside 0 to 500 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Default Property BilderPuffer(ByVal id As Integer) As Bitmap
        Get
            Return (feldPufferBMP(id))
        End Get
        Set(ByVal value As Bitmap)
            feldPufferBMP(id) = value
        End Set
    End Property

    Property FilenamePuffer(ByVal id As Integer) As String
        Get
            Return (feldPufferDatei(id))
        End Get
        Set(ByVal value As String)
            feldPufferDatei(id) = value
        End Set
    End Property


    Property gr() As System.Drawing.Graphics
        Get
            Return m_gr
        End Get
        Set(ByVal value As System.Drawing.Graphics)
            m_gr = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the defaults: 240 pictures per page, 200 pixel thumbnails and 500 cache slots with the
    ''' index starting at 1. It then works out the data folder from the settings, ensures its folder
    ''' layout exists and fills the album tree from it.
    ''' </summary>
    Sub Init()
        wildcards(0) = "*.jpg"
        wildcards(1) = "*.bmp"
        wildcards(2) = "*.png"
        wildcards(3) = "*.gif"
        wildcards(4) = "*.tif"

        BildAnzahl = 3
        MaxBilder = 240

        MaxPuffer = 500
        IndexPuffer = 1
        Bildgröße = 200
        ' With the standard option, the data folder is the configured name under the user's
        ' Pictures folder. Otherwise the configured path is used as it is.
        If My.Settings.VerzeichnisAlbumStandard = True Then
            Datenverzeichnis = My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & My.Settings.Datenverzeichnis
        Else
            Datenverzeichnis = My.Settings.VerzeichnisAlbum
        End If

        Try
            ' A data folder that does not exist yet gets the full set of default subfolders in one
            ' go.
            If My.Computer.FileSystem.DirectoryExists(Datenverzeichnis) = False Then
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis)
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Eingelesene Bilder")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Sammelordner")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Urlaub")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Familie")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Tiere")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Pflanzen")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Landschaften")
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Top 100")
            End If
            ' These two folders are checked on every start, even when the data folder already
            ' existed, because the rest of the program relies on them.
            If My.Computer.FileSystem.DirectoryExists(Datenverzeichnis & "\Sammelordner") = False Then
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Sammelordner")
            End If
            If My.Computer.FileSystem.DirectoryExists(Datenverzeichnis & "\Eingelesene Bilder") = False Then
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Eingelesene Bilder")
            End If

            Dim files As ReadOnlyCollection(Of String)
            files = My.Computer.FileSystem.GetDirectories(Datenverzeichnis)
            ' CreateNodesAlbum hides Sammelordner and Eingelesene Bilder at the top level. If
            ' those two are the only subfolders (count 2), adding Album leaves the tree with at
            ' least one node.
            If files.Count < 3 Then
                My.Computer.FileSystem.CreateDirectory(Datenverzeichnis & "\Album")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Fehlermeldung-Init", MessageBoxButtons.OK)
        End Try
        ' Runs after the Try as well, so the tree is filled even if creating a folder failed and
        ' the message box was shown.
        CreateNodesAlbum(FormMain.TreeViewAlbum.Nodes, Datenverzeichnis)

    End Sub

    ''' <summary>
    ''' Recursively adds one tree node per subfolder of Path and descends into a subfolder only when
    ''' it has subfolders of its own. Node Text is the plain folder name, and node Name stays empty.
    ''' </summary>
    Sub CreateNodesAlbum(ByVal nodes As TreeNodeCollection, ByVal Path As String)
        Dim files As ReadOnlyCollection(Of String)
        files = My.Computer.FileSystem.GetDirectories(Path)
        Dim result As String
        For Each result In files
            Dim newnode As TreeNode
            ' And binds tighter than Or, so this reads (not Sammelordner and not Eingelesene
            ' Bilder) or a deeper level. Those two folders are skipped only directly under
            ' Datenverzeichnis, and a folder with either name in a subfolder is still shown.
            If My.Computer.FileSystem.GetDirectoryInfo(result).Name <> "Sammelordner" And My.Computer.FileSystem.GetDirectoryInfo(result).Name <> "Eingelesene Bilder" Or Path <> Datenverzeichnis Then

                newnode = _
                    nodes.Add(My.Computer.FileSystem.GetDirectoryInfo(result).Name)
                If My.Computer.FileSystem.GetDirectories(result).Count > 0 Then
                    CreateNodesAlbum(newnode.Nodes, result)
                End If
            End If
        Next result
    End Sub

    ''' <summary>
    ''' Draws up to MaxBilder cells, starting at list index ErstesBild, row by row. Each cell is
    ''' Bildgröße + 20 wide and Bildgröße + 30 high. Every entry is left with the bounds of its
    ''' cell, or with no cell.
    ''' </summary>
    Sub paint(ByVal gr As Graphics)

        ' PaintInit sets ErstesBild to -1 while it loads and leaves it there when the page has
        ' nothing to show, so nothing is drawn then.
        If ErstesBild > -1 Then
            Dim rec As RectangleF
            Try
                ' All bounds are reset first, so entries before ErstesBild or after the page limit
                ' keep 0,0,0,0 and are never treated as drawn by the X2 > 0 test in
                ' SelektiereAlleBilder.
                For Each bildinfo As Classbild In db.Bilderliste
                    bildinfo.X = 0
                    bildinfo.Y = 0
                    bildinfo.X2 = 0
                    bildinfo.Y2 = 0
                Next

                Dim X As Integer
                Dim Y As Integer
                Dim c As Integer
                Dim z As Integer

                With FormMain
                    X = 10
                    Y = 10
                    Dim format As New StringFormat
                    format.Alignment = StringAlignment.Center
                    format.LineAlignment = StringAlignment.Far
                    Dim schrift As New Font("Microsoft Sans Serif", 7)

                    z = 0
                    ' z counts drawn entries only, so hidden entries skipped here do not use up
                    ' the MaxBilder places of the page.
                    For c = ErstesBild To db.Bilderliste.Count - 1
                        Try
                            Dim bildinfo As Classbild = db.Bilderliste.Item(c)

                            ' A hidden entry is drawn only when the setting to show hidden
                            ' pictures is on. It is then drawn grey and its caption is put in
                            ' brackets.
                            If bildinfo.Ausgeblendet = False Or My.Settings.AnsichtBilderAusgeblendet = True Then
                                z = z + 1
                                If z > MaxBilder Then Exit For


                                ' X and Y mark the image area, and the cell begins 10 pixels up
                                ' and to the left. With Bildgröße 200 the first cell runs from 0,0
                                ' to 220,230, and the second starts at X 230, so its rec.X is 220.
                                rec.X = X - 10
                                rec.Y = Y - 10
                                rec.Width = Bildgröße + 20
                                rec.Height = Bildgröße + 30

                                ' These stored bounds are inclusive for the hit tests.
                                ' Neighbouring cells share the edge, for example x = 220, and
                                ' Klick stops at the first match, so the earlier entry in the list
                                ' wins there.
                                bildinfo.X = CShort(rec.X)
                                bildinfo.Y = CShort(rec.Y)
                                bildinfo.X2 = CShort(rec.Right)
                                bildinfo.Y2 = CShort(rec.Bottom)

                                ' Cell background: a yellow-to-orange gradient for selected
                                ' entries, grey for hidden ones and light blue for the rest.
                                If bildinfo.Selektiert = False Then
                                    If bildinfo.Ausgeblendet = True Then
                                        Dim Mybrush As New System.Drawing.Drawing2D.LinearGradientBrush(rec, Color.LightGray, Color.Gray, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                                        gr.FillRectangle(Mybrush, rec)
                                        Mybrush.Dispose()
                                    Else
                                        Dim Mybrush As New System.Drawing.Drawing2D.LinearGradientBrush(rec, Color.FromArgb(187, 215, 255), Color.FromArgb(157, 185, 235), System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                                        gr.FillRectangle(Mybrush, rec)
                                        Mybrush.Dispose()
                                    End If
                                Else
                                    Dim Mybrush As New System.Drawing.Drawing2D.LinearGradientBrush(rec, Color.LightGoldenrodYellow, Color.Orange, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                                    gr.FillRectangle(Mybrush, rec)
                                    Mybrush.Dispose()
                                End If

                                ' If only the encoded bytes are held, the bitmap is decoded once
                                ' here and kept on the entry for later paints.
                                If IsNothing(bildinfo.Bild) And Not IsNothing(bildinfo.BildJpgByte) Then
                                    bildinfo.Bild = db.BytesToImage(bildinfo.BildJpgByte)
                                End If

                                If Not IsNothing(bildinfo.Bild) Then
                                    ' Centres the thumbnail in the Bildgröße square. A 200 x 150
                                    ' thumbnail at X = Y = 10 is drawn at 10, 35, because 10 + 100
                                    ' - 75 = 35.
                                    gr.DrawImage(bildinfo.Bild, X + (Bildgröße \ 2) - (bildinfo.Bild.Width \ 2), _
                                            Y + (Bildgröße \ 2) - (bildinfo.Bild.Height \ 2), bildinfo.Bild.Width, bildinfo.Bild.Height)
                                    gr.DrawRectangle(Pens.Black, X + (Bildgröße \ 2) - (bildinfo.Bild.Width \ 2), _
                                            Y + (Bildgröße \ 2) - (bildinfo.Bild.Height \ 2), bildinfo.Bild.Width, bildinfo.Bild.Height)
                                End If

                                gr.DrawRectangle(Pens.Gray, rec.X, rec.Y, rec.Width, rec.Height)
                                gr.DrawRectangle(Pens.Black, rec.X + 1, rec.Y + 1, rec.Width - 2, rec.Height - 2)
                                ' The caption is bottom-aligned (LineAlignment Far) and centred in
                                ' the cell, so taking 5 off the height lifts it 5 pixels above the
                                ' cell's lower edge.
                                rec.Height = rec.Height - 5
                                If bildinfo.Titel <> "" Then
                                    If bildinfo.Ausgeblendet = True Then
                                        gr.DrawString("(" & bildinfo.Titel & ")", schrift, Brushes.Black, rec, format)
                                    Else
                                        gr.DrawString(bildinfo.Titel, schrift, Brushes.Black, rec, format)
                                    End If
                                Else

                                    If bildinfo.Ausgeblendet = True Then
                                        gr.DrawString("(" & bildinfo.GetName & ")", schrift, Brushes.Black, rec, format)
                                    Else
                                        gr.DrawString(bildinfo.GetName, schrift, Brushes.Black, rec, format)
                                    End If


                                End If


                                ' Moves one cell to the right and wraps when the next image would
                                ' pass the picture box width. At width 700 the X positions are 10,
                                ' 230 and 450, and the next one, 670, wraps because 670 + 200 >
                                ' 700, giving three per row.
                                X = X + (Bildgröße + 20)
                                If X + Bildgröße > .PictureBoxAnzeige.Width Then
                                    X = 10
                                    Y = Y + (Bildgröße + 30)
                                End If

                            Else 'Ausgeblendet 
                                ' X2 and Y2 of -1 make the hit tests fail for any point with x at
                                ' 0 or more, so a hidden entry that is not drawn cannot be clicked
                                ' or dropped on.
                                bildinfo.X = 0
                                bildinfo.Y = 0
                                bildinfo.X2 = -1
                                bildinfo.Y2 = -1
                            End If


                        Catch ex As Exception
                        End Try

                    Next
                    schrift.Dispose()
                End With

            Catch ex As Exception
                sf.Fehler(ex.Message, "Paint")

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Redraws the current folder. Because the path equals Verzeichnis, this takes the no-reload
    ''' branch of the overload below.
    ''' </summary>
    Sub PaintInit()
        PaintInit(Verzeichnis)

    End Sub

    ''' <summary>
    ''' Works out the page count, the first list index of the current page and the height of the
    ''' picture box. A path that differs from Verzeichnis also switches the folder and starts the
    ''' background load. An empty path does nothing.
    ''' </summary>
    Sub PaintInit(ByVal pfad As String)
        If pfad <> "" Then
            Dim ladtoDo As Boolean
            Try
                FormMain.Cursor = Cursors.WaitCursor
                FormMain.ToolStripStatusLabel1.Text = "Lade Bilder"
                ' Set to -1 before anything else, so a paint that happens during the DoEvents wait
                ' below draws nothing until the new first index is known.
                ErstesBild = -1
                ' On a new folder, a running load is cancelled and waited for by pumping messages.
                ' Only then are the page, Verzeichnis and the list path switched, so the worker
                ' never runs against a half-switched state.
                If pfad <> Verzeichnis Then
                    If FormMain.BackgroundWorkerLaden.IsBusy Then
                        FormMain.BackgroundWorkerLaden.CancelAsync()
                    End If
                    Do While FormMain.BackgroundWorkerLaden.IsBusy
                        Application.DoEvents()
                    Loop
                    SeiteIndex = 1

                    Verzeichnis = pfad
                    db.SetPath(pfad)
                    ' The selection of the folder left is gone with its list.
                    Selektiert = False
                    ladtoDo = True
                Else
                    ' Same folder: only the selection is dropped. The list is not reloaded and the
                    ' page stays as it is.
                    DeselektiereAlleBilder()
                End If
                Dim Y As Integer
                Dim r As Integer
                Dim cnt1, cnt2, cntb As Integer


                ' cntb counts the entries that can be shown, which are all entries if the
                ' hidden-pictures menu item is checked and otherwise only the visible ones.
                For cnt1 = 0 To db.Bilderliste.Count - 1
                    If db.Bilderliste.Item(cnt1).Ausgeblendet = False Or FormMain.AusgeblendeteBilderToolStripMenuItem.Checked Then cntb = cntb + 1


                Next

                ' Example with MaxBilder 240: 100 visible pictures give 99 \ 240 + 1 = 1 page, 480
                ' give 2 and 500 give 499 \ 240 + 1 = 3 pages.
                SeiteLast = (cntb - 1) \ MaxBilder + 1
                ' Enables forward and back paging. With 500 shown pictures, SeiteLast is 3, so
                ' page 3 disables forward and page 1 disables back.
                If SeiteLast > SeiteIndex Then
                    FormMain.ToolStripButtonWeiter.Enabled = True
                Else
                    FormMain.ToolStripButtonWeiter.Enabled = False
                End If

                If SeiteIndex > 1 Then
                    FormMain.ToolStripButtonZurück.Enabled = True
                Else
                    FormMain.ToolStripButtonZurück.Enabled = False
                End If

                cnt2 = 0
                Y = -1
                ' The page start counts shown pictures, (SeiteIndex - 1) * MaxBilder of them are
                ' skipped; page 2 starts at the 241st shown picture. r counts down the ones to skip.
                ' Y is reused to hold the first shown index from there, and stays -1 if none is shown.
                r = SeiteIndex * MaxBilder - MaxBilder
                For cnt1 = 0 To db.Bilderliste.Count - 1

                    If db.Bilderliste.Item(cnt1).Ausgeblendet = False Or FormMain.AusgeblendeteBilderToolStripMenuItem.Checked Then
                        If r > 0 Then
                            r = r - 1
                        Else
                            cnt2 = cnt2 + 1
                            If Y = -1 Then
                                Y = cnt1
                            End If
                        End If
                    End If
                    If cnt2 = MaxBilder Then Exit For

                Next

                ErstesBild = Y

                AbbruchBildersuche = False
                ' Columns that fit the panel, at least 1. A 700 pixel panel gives (700 - 20) \ 220
                ' = 3.
                BildAnzahl = Math.Max(1, (FormMain.PanelAnzeige.Width - 20) \ (Bildgröße + 20))
                ' One row of Bildgröße + 30 for each full row, plus 2. The next line adds one more
                ' row for a remainder. With 10 pictures in 3 columns that is 3 * 230 + 2 = 692,
                ' then 922 because 10 / 3 leaves a part row.
                FormMain.PictureBoxAnzeige.Height = (Math.Min(cnt2, MaxBilder) \ BildAnzahl) * (Bildgröße + 30) + 2
                If (Math.Min(cnt2, MaxBilder) / BildAnzahl) - (Math.Min(cnt2, MaxBilder) \ BildAnzahl) > 0 Then
                    FormMain.PictureBoxAnzeige.Height = FormMain.PictureBoxAnzeige.Height + (Bildgröße + 30)
                End If
                FormMain.PictureBoxAnzeige.Refresh()

                FormMain.Cursor = Cursors.Default
                ' The background load starts only after the first refresh, and only when a new
                ' folder was opened.
                If ladtoDo = True Then FormMain.BackgroundWorkerLaden.RunWorkerAsync()

            Catch ex As Exception
                sf.Fehler(ex.Message, "PaintInit")
            End Try

            ' Runs after the Catch as well, so the status line shows the list count even when
            ' loading failed.
            FormMain.ToolStripStatusLabel1.Text = db.Bilderliste.Count & " Bilder"

        End If
    End Sub
    ''' <summary>
    ''' Loads the file and scales it so its longer side becomes Bildgröße, keeping the aspect ratio.
    ''' It records the original width and height and the last write time. If the file is missing or
    ''' any step fails, it returns an entry with a blank 200 x 200 bitmap and no size or date.
    ''' </summary>
    Function CreateThumbBild200(ByVal file As String) As Classbild

        Dim result As New Classbild
        Try


            ' Both save flags are set as soon as the file exists, before it is loaded, so they
            ' stay set even if the load then fails.
            If System.IO.File.Exists(file) = True Then

                SpeichernToDo = True
                SpeichernBilderToDo = True

                Dim rawImage As System.Drawing.Image
                Dim Thumbimage As System.Drawing.Image

                rawImage = System.Drawing.Image.FromFile(file)

                result.Breite = CShort(rawImage.Width)
                result.Höhe = CShort(rawImage.Height)
                ' Stores the file's last write time.
                result.DatumGeändert = IO.File.GetLastWriteTime(file)

                ' A 4000 x 3000 picture gives a 200 x 150 bitmap (200 * 0.75), and a 3000 x 4000
                ' one gives 150 x 200. A square picture takes the second branch and becomes 200 x
                ' 200.
                If rawImage.Width > rawImage.Height Then
                    Thumbimage = New System.Drawing.Bitmap(Bildgröße, Bildgröße * (rawImage.Height / rawImage.Width), System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Dim tgr As Graphics
                    tgr = Graphics.FromImage(Thumbimage)
                    tgr.DrawImage(rawImage, 0, 0, Thumbimage.Width, Thumbimage.Height)
                    tgr.Dispose()
                Else
                    Thumbimage = New System.Drawing.Bitmap(Bildgröße * (rawImage.Width / rawImage.Height), Bildgröße, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Dim tgr As Graphics
                    tgr = Graphics.FromImage(Thumbimage)
                    tgr.DrawImage(rawImage, 0, 0, Thumbimage.Width, Thumbimage.Height)
                    tgr.Dispose()
                End If

                rawImage.Dispose()

                result.Bild = Thumbimage

                Return result
            Else
                result.Bild = New System.Drawing.Bitmap(200, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                Return result
            End If
        Catch ex As Exception
            result.Bild = New System.Drawing.Bitmap(200, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Return result
        End Try

    End Function


    ''' <summary>
    ''' Builds a 20 x 20 thumbnail with GetThumbnailImage and then scales it up to Bildgröße in a
    ''' 24-bit bitmap. Breite and Höhe record the 20 x 20 size, not the file's size. A missing file
    ''' or any failure gives a blank 200 x 200 bitmap.
    ''' </summary>
    Function CreateThumbBild_20(ByVal file As String) As Classbild

        Dim result As New Classbild
        Try


            If System.IO.File.Exists(file) = True Then

                Dim rawImage As System.Drawing.Image
                Dim Thumbimage As System.Drawing.Image

                Dim quelle As System.Drawing.Image = System.Drawing.Image.FromFile(file)
                ' GetThumbnailImage returns exactly the requested 20 x 20, so the branch below
                ' scales by a ratio of 20 / 20.
                Thumbimage = quelle.GetThumbnailImage(20, 20, Nothing, IntPtr.Zero)
                quelle.Dispose()
                result.Breite = CShort(Thumbimage.Width)
                result.Höhe = CShort(Thumbimage.Height)
                If Thumbimage.Width > Thumbimage.Height Then
                    rawImage = New System.Drawing.Bitmap(Bildgröße, Bildgröße * (Thumbimage.Height / Thumbimage.Width), System.Drawing.Imaging.PixelFormat.Format24bppRgb)

                    Dim tgr As Graphics
                    tgr = Graphics.FromImage(rawImage)
                    tgr.DrawImage(Thumbimage, 0, 0, rawImage.Width, rawImage.Height)
                    tgr.Dispose()
                Else
                    rawImage = New System.Drawing.Bitmap(Bildgröße * (Thumbimage.Width / Thumbimage.Height), Bildgröße, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

                    Dim tgr As Graphics
                    tgr = Graphics.FromImage(rawImage)
                    tgr.DrawImage(Thumbimage, 0, 0, rawImage.Width, rawImage.Height)
                    tgr.Dispose()
                End If

                result.Bild = rawImage
                Return result
            Else
                result.Bild = New System.Drawing.Bitmap(200, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                Return result
            End If
        Catch ex As Exception
            result.Bild = New System.Drawing.Bitmap(200, 200, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Return result
        End Try


    End Function

    ''' <summary>
    ''' Handles a click at x, y in picture-box coordinates against the bounds paint stored. Only the
    ''' first entry whose cell contains the point counts. A click outside every cell changes nothing
    ''' and does not refresh.
    ''' </summary>
    Public Sub Klick(ByVal x As Integer, ByVal y As Integer)
        Dim firstIndex As Integer = -1
        Dim cnt As Integer

        For Each bildinfo As Classbild In db.Bilderliste
            ' firstIndex is the first selected entry up to and including the clicked one. It is
            ' used as the start of a Shift range, so the range runs from there to the click.
            If bildinfo.Selektiert = True And firstIndex = -1 Then firstIndex = cnt
            If x >= bildinfo.X And x <= bildinfo.X2 Then
                If y >= bildinfo.Y And y <= bildinfo.Y2 Then
                    ' Shift with an earlier selection marks every entry from firstIndex to the
                    ' clicked index, hidden ones included. SelectBild and the form state are left
                    ' unchanged.
                    If foto.Shift = True And firstIndex >= 0 Then
                        For cntx As Integer = firstIndex To cnt
                            db.Bilderliste.Item(cntx).Selektiert = True
                        Next

                    Else
                        ' Clicking a selected picture: with Strg it is unselected and the first
                        ' remaining selected entry becomes SelectBild, or the form is cleared if
                        ' none is left. Without Strg every selection is cleared.
                        If bildinfo.Selektiert = True Then
                            If Strg = True Then
                                bildinfo.Selektiert = False
                                Dim found As Boolean = False
                                For Each find As Classbild In db.Bilderliste
                                    If find.Selektiert = True Then
                                        found = True
                                        SelectBild = find
                                        Exit For
                                    End If
                                Next
                                If found = False Then
                                    Selektiert = False
                                Else
                                    Selektiert = True
                                End If

                            Else
                                DeselektiereAlleBilder()
                            End If

                        Else
                            ' An unselected picture is selected only while the mouse button is
                            ' down. Without Strg, the others are unselected first.
                            If Mausdown = True Then
                                If Strg = False Then DeselektiereAlleBilder()
                                bildinfo.Selektiert = True
                                ' SelectBild must be set before Selektiert = True, because that
                                ' setter fills the detail fields from SelectBild.
                                SelectBild = bildinfo
                                Selektiert = True
                                FormMain.ToolStripStatusLabel1.Text = bildinfo.Dateiname

                            End If
                        End If
                    End If
                    FormMain.PictureBoxAnzeige.Refresh()
                    Exit For

                End If
            End If
            cnt += 1
        Next
    End Sub

    ''' <summary>
    ''' Deletes the files of all selected entries and then removes those entries. A delete that
    ''' fails unselects its entry, so the second pass keeps it in the list. Errors from the second
    ''' pass go to sf.Fehler, and the cursor is restored either way.
    ''' </summary>
    Sub LöscheSelektierteBilder()
        FormMain.Cursor = Cursors.WaitCursor
        foto.SpeichernToDo = True
        Try
            For Each bildinfo As Classbild In db.Bilderliste
                If bildinfo.Selektiert = True Then
                    Try
                        ' With OnlyErrorDialogs the shell shows its own error dialogs. A failure,
                        ' or a cancel in such a dialog, throws and lands in the catch below.
                        My.Computer.FileSystem.DeleteFile(bildinfo.Dateiname, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

                    Catch ex As Exception
                        bildinfo.Selektiert = False
                    End Try

                End If

            Next
            ' Removes selected entries in place. cnt advances only past kept entries, because a
            ' removal shifts the next entry into position cnt. For [A*, B*, C] it removes A, then
            ' B at index 0 again, then stops after C.
            Dim cnt As Integer = 0
            Do
                If db.Bilderliste.Item(cnt).Selektiert = True Then
                    ' When the list path is "suchen", the removed file's folder is also removed
                    ' from db.CheckPath. Errors there are ignored.
                    If db.Pfad = "suchen" Then


                        Try
                            Dim MyFileinfo As New System.IO.FileInfo(db.Bilderliste.Item(cnt).Dateiname)
                            db.CheckPath.Remove(MyFileinfo.DirectoryName)
                        Catch ex As Exception

                        End Try

                    End If


                    db.Bilderliste.Remove(db.Bilderliste.Item(cnt))
                Else
                    cnt = cnt + 1
                End If
                If cnt > db.Bilderliste.Count - 1 Then Exit Do
            Loop
            Selektiert = False


        Catch ex As Exception
            sf.Fehler(ex.Message, "Fehlermeldung-Löschen")
        End Try
        FormMain.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Same two passes as LöscheSelektierteBilder, but matching by file name; every entry with that
    ''' name is removed, unless its file could not be deleted.
    ''' </summary>
    Sub LöscheBild(ByVal filename As String)
        FormMain.Cursor = Cursors.WaitCursor
        foto.SpeichernToDo = True
        Try
            For Each bildinfo As Classbild In db.Bilderliste
                If bildinfo.Dateiname = filename Then
                    Try
                        My.Computer.FileSystem.DeleteFile(bildinfo.Dateiname, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                    Catch ex As Exception
                        bildinfo.Selektiert = False
                        ' The removal pass below matches by name, so a file that could not be deleted
                        ' skips it: the error goes to the handler below.
                        Throw
                    End Try
                End If
            Next
            Dim cnt As Integer = 0
            Do
                If db.Bilderliste.Item(cnt).Dateiname = filename Then
                    If db.Pfad = "suchen" Then
                        Try
                            Dim MyFileinfo As New System.IO.FileInfo(db.Bilderliste.Item(cnt).Dateiname)
                            db.CheckPath.Remove(MyFileinfo.DirectoryName)
                        Catch ex As Exception

                        End Try
                    End If
                    db.Bilderliste.Remove(db.Bilderliste.Item(cnt))
                Else
                    cnt = cnt + 1
                End If
                If cnt > db.Bilderliste.Count - 1 Then Exit Do
            Loop
            Selektiert = False


        Catch ex As Exception
            sf.Fehler(ex.Message, "Fehlermeldung-Löschen")
        End Try
        FormMain.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Linear search of cache slots 1 to MaxPuffer for the given file name. Returns the first
    ''' matching slot, or -1 if none matches.
    ''' </summary>
    Function GetPufferIndex(ByVal pfad As String) As Integer

        For c As Integer = 1 To MaxPuffer
            If FilenamePuffer(c) = pfad Then
                Return c
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Empties cache slots 1 to MaxPuffer by clearing each name and disposing the bitmap stored
    ''' there.
    ''' </summary>
    Sub LöschePuffer()
        For c As Integer = 1 To MaxPuffer
            FilenamePuffer(c) = ""
            Me.BilderPuffer(c).Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Unselects every entry and then sets Selektiert to False, which disables the picture actions
    ''' and clears the detail fields.
    ''' </summary>
    Sub DeselektiereAlleBilder()
        Dim result As Classbild
        For Each result In db.Bilderliste
            result.Selektiert = False
        Next
        Selektiert = False

    End Sub

    ''' <summary>
    ''' Flips the hidden flag of each selected entry, so in a mixed selection hidden entries become
    ''' visible and visible ones hidden. The selection is then cleared.
    ''' </summary>
    Sub Ausblenden()
        For Each result As Classbild In db.Bilderliste
            If result.Selektiert = True Then result.Ausgeblendet = Not result.Ausgeblendet
        Next

        DeselektiereAlleBilder()
        FormMain.PictureBoxAnzeige.Refresh()
        foto.SpeichernToDo = True
    End Sub

    ''' <summary>
    ''' Moves the selection into the folder of the second top node (index 1) of TreeViewUngeordnet.
    ''' </summary>
    Sub MoveAblage()
        MoveAlbum(FormMain.TreeViewUngeordnet.Nodes.Item(1), False)
        foto.SpeichernToDo = True
    End Sub

    ''' <summary>
    ''' Moves the selection into the folder of the node selected in TreeViewAlbum. With no selected
    ''' node, reading node.Name throws inside MoveAlbum and the error goes to its handler.
    ''' </summary>
    Sub MoveAlbum()
        MoveAlbum(FormMain.TreeViewAlbum.SelectedNode, False)
        foto.SpeichernToDo = True
    End Sub

    ''' <summary>
    ''' The folder a tree node stands for: the one MoveAlbum moves into and the tree shows.
    ''' </summary>
    Function NodePfad(ByVal node As TreeNode) As String
        ' Compares the node key (Name), not Text. Nodes added by CreateNodesAlbum have only
        ' Text set.
        If node.Name = "Eigene Bilder" Then
            If My.Settings.VerzeichnisEinlesenStandard = True Then Return My.Computer.FileSystem.SpecialDirectories.MyPictures
            Return My.Settings.VerzeichnisEinlesen
        End If
        ' FullPath joins the node and its parents with the tree's PathSeparator, "\" by default. A
        ' node Tiere under Urlaub gives Datenverzeichnis\Urlaub\Tiere.
        Return Datenverzeichnis & "\" & node.FullPath
    End Function

    ''' <summary>
    ''' Moves the selected pictures into the node's folder, or copies them when kopieren is True. A
    ''' separate list is built for that folder and saved there, and moved entries are then removed
    ''' from the current list. The separate list is emptied at the end so the next call starts
    ''' clean.
    ''' </summary>
    Sub MoveAlbum(ByVal node As TreeNode, ByVal kopieren As Boolean)
        FormMain.Cursor = Cursors.WaitCursor
        Try
            ' db2 is pointed at the target folder before the loop, so that moved entries can be
            ' added to its list.
            db2.SetPath(NodePfad(node))


            For Each bildinfo As Classbild In db.Bilderliste
                If bildinfo.Selektiert = True Then
                    Dim MyFileinfo As New System.IO.FileInfo(bildinfo.Dateiname)
                    Dim neuname As String
                    ' The "Eigene Bilder" node targets the configured import folder or the
                    ' Pictures folder, as NodePfad does. Every other node targets a folder under
                    ' Datenverzeichnis.
                    If node.Name = "Eigene Bilder" Then
                        If My.Settings.VerzeichnisEinlesenStandard = True Then
                            neuname = My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & MyFileinfo.Name
                        Else
                            neuname = My.Settings.VerzeichnisEinlesen & "\" & MyFileinfo.Name
                        End If
                    Else
                        neuname = Datenverzeichnis & "\" & node.FullPath & "\" & MyFileinfo.Name
                    End If
                    ' neuname is joined with "\", Dateiname holds the platform's separator.
                    If bildinfo.Dateiname <> Replace(neuname, "\", IO.Path.DirectorySeparatorChar) Then


                        ' Finds a free name by adding -001, -002 and so on. Basisname keeps the base
                        ' name so suffixes do not pile up; if bild.jpg exists the file becomes
                        ' bild-001.jpg.
                        Dim Counter As Integer = 0
                        Dim Basisname As String
                        Basisname = neuname
                        Do While System.IO.File.Exists(neuname)
                            Counter = Counter + 1
                            neuname = Left(Basisname, Len(Basisname) - Len(MyFileinfo.Extension)) & "-" & Counter.ToString("000") & MyFileinfo.Extension
                        Loop
                        If System.IO.File.Exists(neuname) = False Then ' sobald ein gleicher Dateiname vorhanden ist nichts machen
                            ' Files already in the target folder are skipped here. Those entries
                            ' stay selected, so with kopieren False the removal pass below still
                            ' drops them from the list.
                            If Datenverzeichnis & "\" & node.FullPath <> MyFileinfo.DirectoryName Then
                                Dim tmpBn As Classbild = bildinfo.Clone()
                                Dim Fertig As Boolean = False
                                Dim Fehleranzahl As Integer = 0
                                ' A read-only file is copied instead of moved even when kopieren
                                ' is False. Its entry still leaves this list in the removal pass.
                                If kopieren = True Or (System.IO.File.GetAttributes(bildinfo.Dateiname) And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                                    ' Up to three attempts, with sf.pause(1) between failures.
                                    ' Fertig stays False if all three fail.
                                    Do While Not Fertig And Fehleranzahl < 3
                                        Try
                                            My.Computer.FileSystem.CopyFile(bildinfo.Dateiname, neuname)
                                            Fertig = True
                                        Catch ex As Exception
                                            Fehleranzahl = Fehleranzahl + 1
                                            sf.pause(1)
                                        End Try
                                    Loop
                                Else
                                    Do While Not Fertig And Fehleranzahl < 3
                                        Try
                                            My.Computer.FileSystem.MoveFile(bildinfo.Dateiname, neuname)
                                            Fertig = True
                                        Catch ex As Exception
                                            Fehleranzahl = Fehleranzahl + 1
                                            sf.pause(1)
                                        End Try
                                    Loop
                                End If
                                ' The clone, with the new name and a key from SetKey, goes into
                                ' the target list, while the original entry stays in this list
                                ' until the removal pass.
                                If Fertig Then
                                    tmpBn.Dateiname = neuname
                                    tmpBn.SetKey()
                                    db2.Bilderliste.Add(tmpBn)

                                    foto.SpeichernToDo = True
                                Else
                                    ' A picture that could not be moved is unselected, so the
                                    ' removal pass below keeps it.
                                    bildinfo.Selektiert = False
                                End If
                            End If
                        End If
                    Else
                        ' The picture is already at the target name, so it is unselected and the
                        ' removal pass keeps it.
                        bildinfo.Selektiert = False

                    End If
                End If

            Next
            ' Only a move removes entries from this list. The index-advancing rule is the same as
            ' in LöscheSelektierteBilder.
            If kopieren = False Then
                Dim cnt As Integer = 0
                Do
                    If db.Bilderliste.Item(cnt).Selektiert = True Then
                        If db.Pfad = "suchen" Then

                            Try
                                Dim MyFileinfo As New System.IO.FileInfo(db.Bilderliste.Item(cnt).Dateiname)
                                db.CheckPath.Remove(MyFileinfo.DirectoryName)
                            Catch ex As Exception
                            End Try

                        End If
                        db.Bilderliste.Remove(db.Bilderliste.Item(cnt))
                    Else
                        cnt = cnt + 1
                    End If

                    If cnt > db.Bilderliste.Count - 1 Then Exit Do

                Loop
                Selektiert = False

            End If

            ' The target list is saved with the current save flags. It must be saved before its
            ' path and lists are cleared below.
            db2.Clone()
            db2.PfadSpeichernXML = db2.Pfad
            db2.speichern(foto.SpeichernToDo, foto.SpeichernBilderToDo)
            If db2.SpeichernFehler <> "" Then sf.Fehler(db2.SpeichernFehler, "Speichern")
            db2.Pfad = ""
            db2.PfadSpeichernXML = ""
            db2.Bilderliste.Clear()
            db2.BilderlisteSpeichern.Clear()
            foto.SpeichernToDo = True

            FormMain.PictureBoxAnzeige.Refresh()
        Catch ex As Exception
            sf.Fehler(ex.Message, "Fehlermeldung-MoveAblage")
        End Try
        foto.SpeichernToDo = True
        FormMain.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Rebuilds the thumbnail, size and date of every entry with this file name from the file on
    ''' disk, and stores the new bitmap's bytes from db.ImageToBytes in BildJpgByte, so the bitmap
    ''' and bytes agree.
    ''' </summary>
    Sub RefreshBild(ByVal dateiname As String)
        Try
            For Each result As Classbild In db.Bilderliste
                If result.Dateiname = dateiname Then
                    ' CreateThumbBild200 also sets both save flags. The new bitmap is cloned onto
                    ' the entry and the temporary one is disposed, so the entry owns its own copy.
                    Dim newbild As Classbild = CreateThumbBild200(dateiname)
                    If Not IsNothing(result.Bild) Then result.Bild.Dispose()
                    result.Bild = CType(newbild.Bild.Clone, Image)
                    newbild.Bild.Dispose()


                    result.BildJpgByte = db.ImageToBytes(result.Bild)
                    result.Breite = newbild.Breite
                    result.Höhe = newbild.Höhe
                    result.DatumGeändert = newbild.DatumGeändert
                End If
            Next
            foto.SpeichernToDo = True
            Exit Sub

        Catch ex As Exception
            sf.Fehler(ex.Message, "RefreshBild")

        End Try
    End Sub

    ''' <summary>
    ''' Copies each entry's selection into Bearbeiten. MovePosition uses Bearbeiten as a to-do mark
    ''' that it clears one entry at a time.
    ''' </summary>
    Sub SetBearbeiten()
        For Each bildinfo As Classbild In db.Bilderliste
            If bildinfo.Selektiert = True Then
                bildinfo.Bearbeiten = True

            Else
                bildinfo.Bearbeiten = False
            End If


        Next
    End Sub

    ''' <summary>
    ''' Reorders the selected entries. Delta 0 sends them to the front and 999 to the back, any
    ''' other value shifts each by Delta places. Entries are handled one at a time through
    ''' db.MovePosition, and the view is refreshed afterwards.
    ''' </summary>
    Sub MovePosition(ByVal Delta As Integer)
        Dim fei As Integer
        Dim vonIndex, nachIndex As Integer
        ' Each pass scans from the end, handles the first marked entry it meets, clears its mark
        ' and starts a new scan. The Do loop ends only when a scan reaches index 0 with no marked
        ' entry left.
        If Delta = 0 Then 'nachfront
            SetBearbeiten()

            Do
                For vonIndex = db.Bilderliste.Count - 1 To 0 Step -1
                    If db.Bilderliste.Item(vonIndex).Bearbeiten = True Then

                        db.Bilderliste.Item(vonIndex).Bearbeiten = False
                        nachIndex = 0
                        If nachIndex >= 0 And nachIndex < db.Bilderliste.Count - 1 Then db.MovePosition(vonIndex, nachIndex)
                        Exit For

                    End If
                    If vonIndex = 0 Then Exit Do

                Next
            Loop
        Else
            ' Same one-per-pass scheme, scanning from the start towards the last index, which is
            ' the target for each marked entry.
            If Delta = 999 Then 'ganz nach hinten
                SetBearbeiten()

                Do
                    For fei = 0 To db.Bilderliste.Count - 1

                        If db.Bilderliste.Item(fei).Bearbeiten = True Then

                            db.Bilderliste.Item(fei).Bearbeiten = False
                            nachIndex = db.Bilderliste.Count - 1
                            db.MovePosition(fei, nachIndex)

                            Exit For

                        End If
                        If fei = db.Bilderliste.Count - 1 Then Exit Do
                    Next
                Loop


            Else
                ' For a positive Delta the scan runs from the end, and for a negative one from the
                ' start. Either way an entry moved in the direction of the scan is not met again
                ' in the same loop.
                If Delta > 0 Then 'nach oben 

                    For vonIndex = db.Bilderliste.Count - 1 To 0 Step -1
                        If db.Bilderliste.Item(vonIndex).Selektiert = True Then
                            nachIndex = vonIndex + Delta
                            ' A selected neighbour is not passed, so a block at the edge keeps its order.
                            If nachIndex >= 0 And nachIndex <= db.Bilderliste.Count - 1 AndAlso Not db.Bilderliste.Item(nachIndex).Selektiert Then db.MovePosition(vonIndex, nachIndex)
                        End If
                    Next


                Else
                    For vonIndex = 0 To db.Bilderliste.Count - 1
                        If db.Bilderliste.Item(vonIndex).Selektiert = True Then
                            nachIndex = vonIndex + Delta
                            If nachIndex >= 0 And nachIndex < db.Bilderliste.Count - 1 AndAlso Not db.Bilderliste.Item(nachIndex).Selektiert Then db.MovePosition(vonIndex, nachIndex)
                        End If
                    Next
                End If
            End If

        End If
        foto.SpeichernToDo = True
        FormMain.PictureBoxAnzeige.Refresh()

    End Sub


    ''' <summary>
    ''' Handles a drop at screen coordinates. The drop point is converted to panel coordinates, the
    ''' entry under it is found from the stored bounds, and all selected entries are moved to that
    ''' entry's position.
    ''' </summary>
    Sub MovePosition(ByVal x As Integer, ByVal y As Integer)
        Dim cnt, cnt2, fei As Integer
        x = FormMain.PanelAnzeige.PointToClient(New Point(x, y)).X
        ' AutoScrollPosition.Y is zero or negative, so subtracting it adds the scroll offset. At a
        ' scroll of 300 it is -300 and y grows by 300 to match the bounds paint stored.
        y = FormMain.PanelAnzeige.PointToClient(New Point(x, y)).Y - FormMain.PanelAnzeige.AutoScrollPosition.Y
        SetBearbeiten()

        For cnt = 0 To db.Bilderliste.Count - 1
            Dim bildinfo As Classbild = db.Bilderliste.Item(cnt)

            If x >= bildinfo.X And x <= bildinfo.X2 Then

                If y >= bildinfo.Y And y <= bildinfo.Y2 Then
                    ' cnt2 is the target index. The marked entries are moved there one per pass,
                    ' scanning from the end each time, until a scan reaches index 0 with none
                    ' left.
                    cnt2 = cnt

                    Do

                        For fei = db.Bilderliste.Count - 1 To 0 Step -1


                            If db.Bilderliste.Item(fei).Bearbeiten = True Then

                                db.Bilderliste.Item(fei).Bearbeiten = False
                                db.MovePosition(fei, cnt2)
                                ' When the moved entry lay before the target, the target index is
                                ' lowered by one, so it keeps pointing at the drop position after
                                ' the earlier entry has left.
                                If cnt2 > fei Then cnt2 = cnt2 - 1

                                Exit For

                            End If
                            If fei = 0 Then Exit Do

                        Next

                    Loop
                    FormMain.PictureBoxAnzeige.Refresh()
                    Exit For

                End If

            End If

        Next
        foto.SpeichernToDo = True
    End Sub

    ''' <summary>
    ''' Rotates the files of the selected, existing pictures by 90 or 270 degrees. The file is
    ''' replaced, its creation time is kept and its thumbnail is rebuilt. Any other grad value
    ''' rewrites the file without rotating it.
    ''' </summary>
    Sub Drehe(ByVal grad As Integer)


        Try
            For Each result As Classbild In db.Bilderliste
                If result.Selektiert = True Then
                    If System.IO.File.Exists(result.Dateiname) = True Then
                        ' The creation time is read before the delete, because the saved file is
                        ' new and would otherwise get the current time.
                        Dim datumerstellt As DateTime = IO.File.GetCreationTime(result.Dateiname)
                        Dim MyImage As Image
                        ' Read from memory, so the file is not held open while it is replaced.
                        MyImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(result.Dateiname)))

                        ' Rotate90FlipNone turns clockwise, so 90 turns right and 270 turns left.
                        If grad = 270 Then
                            MyImage.RotateFlip(RotateFlipType.Rotate270FlipNone)
                        ElseIf grad = 90 Then
                            MyImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
                        End If
                        ' The old file goes to the recycle bin before the rotated image is saved
                        ' under the same name.
                        My.Computer.FileSystem.DeleteFile(result.Dateiname, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)

                        ' Saved in its own format. Mono's TIFF encoder aborts the program on a read
                        ' TIFF, so a TIFF is still written as JPEG data.
                        If MyImage.RawFormat.Equals(Imaging.ImageFormat.Tiff) Then
                            MyImage.Save(result.Dateiname, Imaging.ImageFormat.Jpeg)
                        Else
                            MyImage.Save(result.Dateiname, MyImage.RawFormat)
                        End If
                        IO.File.SetCreationTime(result.Dateiname, datumerstellt)
                        MyImage.Dispose()

                        ' Rebuilds the thumbnail from the saved file, so the view shows the
                        ' rotated picture.
                        foto.RefreshBild(result.Dateiname)

                    End If
                End If
            Next

        Catch ex As Exception
            sf.Fehler(ex.Message, "Foto-Bilddrehen")

        End Try
        ' Runs after the Catch as well, so the selection is cleared even if rotating one file
        ' failed and the rest were skipped.
        foto.DeselektiereAlleBilder()

        FormMain.PictureBoxAnzeige.Refresh()

    End Sub

    ''' <summary>
    ''' Selects only entries that the last paint drew, those with X2 &gt; 0. Not-drawn entries have
    ''' 0 and hidden ones -1, so other pages and hidden pictures stay unselected. The first selected
    ''' entry becomes SelectBild.
    ''' </summary>
    Sub SelektiereAlleBilder()
        foto.Selektiert = False
        If db.Bilderliste.Count > 0 Then


            For Each result As Classbild In db.Bilderliste
                If result.X2 > 0 Then
                    result.Selektiert = True
                End If

            Next

            For Each result As Classbild In db.Bilderliste
                If result.Selektiert = True Then
                    SelectBild = result
                    Selektiert = True
                    Exit For
                End If

            Next
        End If
        FormMain.PictureBoxAnzeige.Refresh()

    End Sub

    ''' <summary>
    ''' Forces a reload of the current list path. It is first removed from db.CheckPath, and
    ''' Verzeichnis is cleared so that PaintInit sees a new path, switches to it and starts the
    ''' background load.
    ''' </summary>
    Sub RefreshAll()
        Verzeichnis = ""
        db.CheckPath.Remove(db.Pfad)
        foto.PaintInit(db.Pfad)

    End Sub


End Class
