<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.TreeViewAlbum = New System.Windows.Forms.TreeView()
        Me.ContextMenuStripAlbum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContexNeuesAlbumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextNeuesUnterverzeichnisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBoxAlbum = New System.Windows.Forms.PictureBox()
        Me.LinkLabelNeuAlbum = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelNeuUnterverzeichnis = New System.Windows.Forms.LinkLabel()
        Me.TreeViewUngeordnet = New System.Windows.Forms.TreeView()
        Me.PictureBoxUngeordnet = New System.Windows.Forms.PictureBox()
        Me.PanelBilddaten = New System.Windows.Forms.Panel()
        Me.TextBoxBildDateiname = New System.Windows.Forms.TextBox()
        Me.TextBoxBildKeys = New System.Windows.Forms.TextBox()
        Me.TextBoxBildTitel = New System.Windows.Forms.TextBox()
        Me.LabelBildDateiname = New System.Windows.Forms.Label()
        Me.LabelBildKey = New System.Windows.Forms.Label()
        Me.LabelBildTitel = New System.Windows.Forms.Label()
        Me.PanelWerbung = New System.Windows.Forms.Panel()
        Me.LabelWerbungTitel = New System.Windows.Forms.Label()
        Me.PictureBoxWerbung = New System.Windows.Forms.PictureBox()
        Me.LabelWerbungText = New System.Windows.Forms.Label()
        Me.PanelAnzeige = New System.Windows.Forms.Panel()
        Me.PictureBoxAnzeige = New System.Windows.Forms.PictureBox()
        Me.PanelSteuerung = New System.Windows.Forms.Panel()
        Me.ButtonBildAlbum = New System.Windows.Forms.Button()
        Me.ButtonBildLöschen = New System.Windows.Forms.Button()
        Me.ButtonBildAblage = New System.Windows.Forms.Button()
        Me.ButtonBildBehalten = New System.Windows.Forms.Button()
        Me.PanelHilfstexte = New System.Windows.Forms.Panel()
        Me.CheckBoxAnzeigeHilfe = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelHilfe5 = New System.Windows.Forms.Label()
        Me.LabelHilfe4 = New System.Windows.Forms.Label()
        Me.LabelHilfe3 = New System.Windows.Forms.Label()
        Me.LabelHilfe2 = New System.Windows.Forms.Label()
        Me.LabelHilfe1 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonÖffnen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSpeichern = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonZurück = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonWeiter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrucken = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonAnzeigen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonBearbeiten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrehenLinks = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDrehenRechts = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonwSchiebenOben = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSchiebenUnten = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSuchen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonDiashow = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BearbeitenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildLinksDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildRechtsDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PositionVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildAnDenAnfangVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildAnDasEndeVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildUmEinPositionNachObenVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BildUmEinePostionNachUntenVerschiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusgeblendeteBilderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TooltipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnsichtAktualisierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleBilderMarkierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlbumverzeichnisAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortiereAlleBilderNachDatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeAnzeigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VideoAnsehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.SFHomepgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdatesSuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FehlerVerbesserungMeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BestellinformationPreiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OfflineBestellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VollversionBestellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FreischaltenLizenzcodesEingebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernunterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeitenansichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RückgängigToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WiederholenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AusschneidenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KopierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinfügenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlleauswählenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnpassenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InhaltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuchenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerWerbung = New System.Windows.Forms.Timer(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.BackgroundWorkerSpeichern = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerLaden = New System.ComponentModel.BackgroundWorker()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ContextMenuStripAlbum.SuspendLayout()
        CType(Me.PictureBoxAlbum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBoxUngeordnet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBilddaten.SuspendLayout()
        Me.PanelWerbung.SuspendLayout()
        CType(Me.PictureBoxWerbung, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelAnzeige.SuspendLayout()
        CType(Me.PictureBoxAnzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelSteuerung.SuspendLayout()
        Me.PanelHilfstexte.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.ToolStripContainer1.ContentPanel, "ToolStripContainer1.ContentPanel")
        resources.ApplyResources(Me.ToolStripContainer1, "ToolStripContainer1")
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Spring = True
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.AllowDrop = True
        Me.SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelAnzeige)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelSteuerung)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelHilfstexte)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip1)
        '
        'SplitContainer2
        '
        Me.SplitContainer2.AllowDrop = True
        Me.SplitContainer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(250, Byte), Integer))
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AllowDrop = True
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer2.Panel1.Controls.Add(Me.TreeViewAlbum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBoxAlbum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LinkLabelNeuAlbum)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LinkLabelNeuUnterverzeichnis)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.SplitContainer2.Panel2.Controls.Add(Me.TreeViewUngeordnet)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBoxUngeordnet)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PanelBilddaten)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PanelWerbung)
        '
        'TreeViewAlbum
        '
        Me.TreeViewAlbum.AllowDrop = True
        Me.TreeViewAlbum.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeViewAlbum.ContextMenuStrip = Me.ContextMenuStripAlbum
        resources.ApplyResources(Me.TreeViewAlbum, "TreeViewAlbum")
        Me.TreeViewAlbum.HotTracking = True
        Me.TreeViewAlbum.ImageList = Me.ImageList1
        Me.TreeViewAlbum.LabelEdit = True
        Me.TreeViewAlbum.Name = "TreeViewAlbum"
        Me.TreeViewAlbum.StateImageList = Me.ImageList1
        '
        'ContextMenuStripAlbum
        '
        Me.ContextMenuStripAlbum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContexNeuesAlbumToolStripMenuItem, Me.ContextNeuesUnterverzeichnisToolStripMenuItem, Me.ContextLöschenToolStripMenuItem})
        Me.ContextMenuStripAlbum.Name = "ContextMenuStripAlbum"
        resources.ApplyResources(Me.ContextMenuStripAlbum, "ContextMenuStripAlbum")
        '
        'ContexNeuesAlbumToolStripMenuItem
        '
        resources.ApplyResources(Me.ContexNeuesAlbumToolStripMenuItem, "ContexNeuesAlbumToolStripMenuItem")
        Me.ContexNeuesAlbumToolStripMenuItem.Name = "ContexNeuesAlbumToolStripMenuItem"
        '
        'ContextNeuesUnterverzeichnisToolStripMenuItem
        '
        resources.ApplyResources(Me.ContextNeuesUnterverzeichnisToolStripMenuItem, "ContextNeuesUnterverzeichnisToolStripMenuItem")
        Me.ContextNeuesUnterverzeichnisToolStripMenuItem.Name = "ContextNeuesUnterverzeichnisToolStripMenuItem"
        '
        'ContextLöschenToolStripMenuItem
        '
        resources.ApplyResources(Me.ContextLöschenToolStripMenuItem, "ContextLöschenToolStripMenuItem")
        Me.ContextLöschenToolStripMenuItem.Name = "ContextLöschenToolStripMenuItem"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Magenta
        Me.ImageList1.Images.SetKeyName(0, "book_active_directory.bmp")
        Me.ImageList1.Images.SetKeyName(1, "Help.bmp")
        Me.ImageList1.Images.SetKeyName(2, "Critical.bmp")
        Me.ImageList1.Images.SetKeyName(3, "NoAction.bmp")
        Me.ImageList1.Images.SetKeyName(4, "clipboard.bmp")
        Me.ImageList1.Images.SetKeyName(5, "Input.bmp")
        Me.ImageList1.Images.SetKeyName(6, "MoveToFolder.bmp")
        Me.ImageList1.Images.SetKeyName(7, "VSFolder_closed.bmp")
        Me.ImageList1.Images.SetKeyName(8, "OpenFolder.bmp")
        '
        'PictureBoxAlbum
        '
        Me.PictureBoxAlbum.BackColor = System.Drawing.Color.Gold
        Me.PictureBoxAlbum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBoxAlbum, "PictureBoxAlbum")
        Me.PictureBoxAlbum.Name = "PictureBoxAlbum"
        Me.PictureBoxAlbum.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxAlbum, resources.GetString("PictureBoxAlbum.ToolTip"))
        '
        'LinkLabelNeuAlbum
        '
        resources.ApplyResources(Me.LinkLabelNeuAlbum, "LinkLabelNeuAlbum")
        Me.LinkLabelNeuAlbum.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelNeuAlbum.Name = "LinkLabelNeuAlbum"
        Me.LinkLabelNeuAlbum.TabStop = True
        Me.ToolTip1.SetToolTip(Me.LinkLabelNeuAlbum, resources.GetString("LinkLabelNeuAlbum.ToolTip"))
        '
        'LinkLabelNeuUnterverzeichnis
        '
        resources.ApplyResources(Me.LinkLabelNeuUnterverzeichnis, "LinkLabelNeuUnterverzeichnis")
        Me.LinkLabelNeuUnterverzeichnis.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelNeuUnterverzeichnis.Name = "LinkLabelNeuUnterverzeichnis"
        Me.LinkLabelNeuUnterverzeichnis.TabStop = True
        Me.ToolTip1.SetToolTip(Me.LinkLabelNeuUnterverzeichnis, resources.GetString("LinkLabelNeuUnterverzeichnis.ToolTip"))
        '
        'TreeViewUngeordnet
        '
        Me.TreeViewUngeordnet.AllowDrop = True
        Me.TreeViewUngeordnet.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TreeViewUngeordnet, "TreeViewUngeordnet")
        Me.TreeViewUngeordnet.HotTracking = True
        Me.TreeViewUngeordnet.ImageList = Me.ImageList1
        Me.TreeViewUngeordnet.Name = "TreeViewUngeordnet"
        Me.TreeViewUngeordnet.Nodes.AddRange(New System.Windows.Forms.TreeNode() {CType(resources.GetObject("TreeViewUngeordnet.Nodes"), System.Windows.Forms.TreeNode), CType(resources.GetObject("TreeViewUngeordnet.Nodes1"), System.Windows.Forms.TreeNode), CType(resources.GetObject("TreeViewUngeordnet.Nodes2"), System.Windows.Forms.TreeNode)})
        '
        'PictureBoxUngeordnet
        '
        Me.PictureBoxUngeordnet.BackColor = System.Drawing.Color.Gold
        Me.PictureBoxUngeordnet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.PictureBoxUngeordnet, "PictureBoxUngeordnet")
        Me.PictureBoxUngeordnet.Name = "PictureBoxUngeordnet"
        Me.PictureBoxUngeordnet.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBoxUngeordnet, resources.GetString("PictureBoxUngeordnet.ToolTip"))
        '
        'PanelBilddaten
        '
        Me.PanelBilddaten.BackColor = System.Drawing.Color.Orange
        Me.PanelBilddaten.Controls.Add(Me.TextBoxBildDateiname)
        Me.PanelBilddaten.Controls.Add(Me.TextBoxBildKeys)
        Me.PanelBilddaten.Controls.Add(Me.TextBoxBildTitel)
        Me.PanelBilddaten.Controls.Add(Me.LabelBildDateiname)
        Me.PanelBilddaten.Controls.Add(Me.LabelBildKey)
        Me.PanelBilddaten.Controls.Add(Me.LabelBildTitel)
        resources.ApplyResources(Me.PanelBilddaten, "PanelBilddaten")
        Me.PanelBilddaten.Name = "PanelBilddaten"
        '
        'TextBoxBildDateiname
        '
        resources.ApplyResources(Me.TextBoxBildDateiname, "TextBoxBildDateiname")
        Me.TextBoxBildDateiname.Name = "TextBoxBildDateiname"
        Me.ToolTip1.SetToolTip(Me.TextBoxBildDateiname, resources.GetString("TextBoxBildDateiname.ToolTip"))
        '
        'TextBoxBildKeys
        '
        resources.ApplyResources(Me.TextBoxBildKeys, "TextBoxBildKeys")
        Me.TextBoxBildKeys.Name = "TextBoxBildKeys"
        Me.ToolTip1.SetToolTip(Me.TextBoxBildKeys, resources.GetString("TextBoxBildKeys.ToolTip"))
        '
        'TextBoxBildTitel
        '
        resources.ApplyResources(Me.TextBoxBildTitel, "TextBoxBildTitel")
        Me.TextBoxBildTitel.Name = "TextBoxBildTitel"
        Me.ToolTip1.SetToolTip(Me.TextBoxBildTitel, resources.GetString("TextBoxBildTitel.ToolTip"))
        '
        'LabelBildDateiname
        '
        resources.ApplyResources(Me.LabelBildDateiname, "LabelBildDateiname")
        Me.LabelBildDateiname.Name = "LabelBildDateiname"
        '
        'LabelBildKey
        '
        resources.ApplyResources(Me.LabelBildKey, "LabelBildKey")
        Me.LabelBildKey.Name = "LabelBildKey"
        '
        'LabelBildTitel
        '
        resources.ApplyResources(Me.LabelBildTitel, "LabelBildTitel")
        Me.LabelBildTitel.Name = "LabelBildTitel"
        '
        'PanelWerbung
        '
        Me.PanelWerbung.Controls.Add(Me.LabelWerbungTitel)
        Me.PanelWerbung.Controls.Add(Me.PictureBoxWerbung)
        Me.PanelWerbung.Controls.Add(Me.LabelWerbungText)
        Me.PanelWerbung.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.PanelWerbung, "PanelWerbung")
        Me.PanelWerbung.Name = "PanelWerbung"
        Me.ToolTip1.SetToolTip(Me.PanelWerbung, resources.GetString("PanelWerbung.ToolTip"))
        '
        'LabelWerbungTitel
        '
        resources.ApplyResources(Me.LabelWerbungTitel, "LabelWerbungTitel")
        Me.LabelWerbungTitel.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelWerbungTitel.Name = "LabelWerbungTitel"
        '
        'PictureBoxWerbung
        '
        resources.ApplyResources(Me.PictureBoxWerbung, "PictureBoxWerbung")
        Me.PictureBoxWerbung.Name = "PictureBoxWerbung"
        Me.PictureBoxWerbung.TabStop = False
        '
        'LabelWerbungText
        '
        resources.ApplyResources(Me.LabelWerbungText, "LabelWerbungText")
        Me.LabelWerbungText.ForeColor = System.Drawing.Color.Black
        Me.LabelWerbungText.Name = "LabelWerbungText"
        '
        'PanelAnzeige
        '
        Me.PanelAnzeige.AllowDrop = True
        resources.ApplyResources(Me.PanelAnzeige, "PanelAnzeige")
        Me.PanelAnzeige.BackColor = System.Drawing.Color.White
        Me.PanelAnzeige.Controls.Add(Me.PictureBoxAnzeige)
        Me.PanelAnzeige.Name = "PanelAnzeige"
        '
        'PictureBoxAnzeige
        '
        Me.PictureBoxAnzeige.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBoxAnzeige, "PictureBoxAnzeige")
        Me.PictureBoxAnzeige.Name = "PictureBoxAnzeige"
        Me.PictureBoxAnzeige.TabStop = False
        '
        'PanelSteuerung
        '
        Me.PanelSteuerung.AllowDrop = True
        Me.PanelSteuerung.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelSteuerung.Controls.Add(Me.ButtonBildAlbum)
        Me.PanelSteuerung.Controls.Add(Me.ButtonBildLöschen)
        Me.PanelSteuerung.Controls.Add(Me.ButtonBildAblage)
        Me.PanelSteuerung.Controls.Add(Me.ButtonBildBehalten)
        resources.ApplyResources(Me.PanelSteuerung, "PanelSteuerung")
        Me.PanelSteuerung.Name = "PanelSteuerung"
        '
        'ButtonBildAlbum
        '
        Me.ButtonBildAlbum.AllowDrop = True
        resources.ApplyResources(Me.ButtonBildAlbum, "ButtonBildAlbum")
        Me.ButtonBildAlbum.ImageList = Me.ImageList1
        Me.ButtonBildAlbum.Name = "ButtonBildAlbum"
        Me.ToolTip1.SetToolTip(Me.ButtonBildAlbum, resources.GetString("ButtonBildAlbum.ToolTip"))
        Me.ButtonBildAlbum.UseVisualStyleBackColor = True
        '
        'ButtonBildLöschen
        '
        Me.ButtonBildLöschen.AllowDrop = True
        resources.ApplyResources(Me.ButtonBildLöschen, "ButtonBildLöschen")
        Me.ButtonBildLöschen.ImageList = Me.ImageList1
        Me.ButtonBildLöschen.Name = "ButtonBildLöschen"
        Me.ToolTip1.SetToolTip(Me.ButtonBildLöschen, resources.GetString("ButtonBildLöschen.ToolTip"))
        Me.ButtonBildLöschen.UseVisualStyleBackColor = True
        '
        'ButtonBildAblage
        '
        Me.ButtonBildAblage.AllowDrop = True
        resources.ApplyResources(Me.ButtonBildAblage, "ButtonBildAblage")
        Me.ButtonBildAblage.ImageList = Me.ImageList1
        Me.ButtonBildAblage.Name = "ButtonBildAblage"
        Me.ToolTip1.SetToolTip(Me.ButtonBildAblage, resources.GetString("ButtonBildAblage.ToolTip"))
        Me.ButtonBildAblage.UseVisualStyleBackColor = True
        '
        'ButtonBildBehalten
        '
        Me.ButtonBildBehalten.AllowDrop = True
        resources.ApplyResources(Me.ButtonBildBehalten, "ButtonBildBehalten")
        Me.ButtonBildBehalten.ImageList = Me.ImageList1
        Me.ButtonBildBehalten.Name = "ButtonBildBehalten"
        Me.ToolTip1.SetToolTip(Me.ButtonBildBehalten, resources.GetString("ButtonBildBehalten.ToolTip"))
        Me.ButtonBildBehalten.UseVisualStyleBackColor = True
        '
        'PanelHilfstexte
        '
        Me.PanelHilfstexte.BackColor = System.Drawing.Color.Orange
        Me.PanelHilfstexte.Controls.Add(Me.CheckBoxAnzeigeHilfe)
        Me.PanelHilfstexte.Controls.Add(Me.Label1)
        Me.PanelHilfstexte.Controls.Add(Me.LabelHilfe5)
        Me.PanelHilfstexte.Controls.Add(Me.LabelHilfe4)
        Me.PanelHilfstexte.Controls.Add(Me.LabelHilfe3)
        Me.PanelHilfstexte.Controls.Add(Me.LabelHilfe2)
        Me.PanelHilfstexte.Controls.Add(Me.LabelHilfe1)
        resources.ApplyResources(Me.PanelHilfstexte, "PanelHilfstexte")
        Me.PanelHilfstexte.Name = "PanelHilfstexte"
        '
        'CheckBoxAnzeigeHilfe
        '
        resources.ApplyResources(Me.CheckBoxAnzeigeHilfe, "CheckBoxAnzeigeHilfe")
        Me.CheckBoxAnzeigeHilfe.Name = "CheckBoxAnzeigeHilfe"
        Me.CheckBoxAnzeigeHilfe.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.MinimumSize = New System.Drawing.Size(0, 20)
        Me.Label1.Name = "Label1"
        '
        'LabelHilfe5
        '
        resources.ApplyResources(Me.LabelHilfe5, "LabelHilfe5")
        Me.LabelHilfe5.MinimumSize = New System.Drawing.Size(0, 20)
        Me.LabelHilfe5.Name = "LabelHilfe5"
        '
        'LabelHilfe4
        '
        resources.ApplyResources(Me.LabelHilfe4, "LabelHilfe4")
        Me.LabelHilfe4.MinimumSize = New System.Drawing.Size(0, 20)
        Me.LabelHilfe4.Name = "LabelHilfe4"
        '
        'LabelHilfe3
        '
        resources.ApplyResources(Me.LabelHilfe3, "LabelHilfe3")
        Me.LabelHilfe3.MinimumSize = New System.Drawing.Size(0, 20)
        Me.LabelHilfe3.Name = "LabelHilfe3"
        '
        'LabelHilfe2
        '
        resources.ApplyResources(Me.LabelHilfe2, "LabelHilfe2")
        Me.LabelHilfe2.MinimumSize = New System.Drawing.Size(0, 20)
        Me.LabelHilfe2.Name = "LabelHilfe2"
        '
        'LabelHilfe1
        '
        resources.ApplyResources(Me.LabelHilfe1, "LabelHilfe1")
        Me.LabelHilfe1.MinimumSize = New System.Drawing.Size(0, 20)
        Me.LabelHilfe1.Name = "LabelHilfe1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonÖffnen, Me.ToolStripButtonSpeichern, Me.ToolStripButtonZurück, Me.ToolStripButtonWeiter, Me.ToolStripButtonDrucken, Me.ToolStripButtonAnzeigen, Me.ToolStripButtonBearbeiten, Me.ToolStripButtonDrehenLinks, Me.ToolStripButtonDrehenRechts, Me.ToolStripButtonwSchiebenOben, Me.ToolStripButtonSchiebenUnten, Me.ToolStripButtonSuchen, Me.ToolStripButtonDiashow})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButtonÖffnen
        '
        resources.ApplyResources(Me.ToolStripButtonÖffnen, "ToolStripButtonÖffnen")
        Me.ToolStripButtonÖffnen.Name = "ToolStripButtonÖffnen"
        '
        'ToolStripButtonSpeichern
        '
        Me.ToolStripButtonSpeichern.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonSpeichern, "ToolStripButtonSpeichern")
        Me.ToolStripButtonSpeichern.Name = "ToolStripButtonSpeichern"
        '
        'ToolStripButtonZurück
        '
        resources.ApplyResources(Me.ToolStripButtonZurück, "ToolStripButtonZurück")
        Me.ToolStripButtonZurück.Name = "ToolStripButtonZurück"
        '
        'ToolStripButtonWeiter
        '
        resources.ApplyResources(Me.ToolStripButtonWeiter, "ToolStripButtonWeiter")
        Me.ToolStripButtonWeiter.Name = "ToolStripButtonWeiter"
        '
        'ToolStripButtonDrucken
        '
        resources.ApplyResources(Me.ToolStripButtonDrucken, "ToolStripButtonDrucken")
        Me.ToolStripButtonDrucken.Name = "ToolStripButtonDrucken"
        '
        'ToolStripButtonAnzeigen
        '
        resources.ApplyResources(Me.ToolStripButtonAnzeigen, "ToolStripButtonAnzeigen")
        Me.ToolStripButtonAnzeigen.Name = "ToolStripButtonAnzeigen"
        '
        'ToolStripButtonBearbeiten
        '
        resources.ApplyResources(Me.ToolStripButtonBearbeiten, "ToolStripButtonBearbeiten")
        Me.ToolStripButtonBearbeiten.Name = "ToolStripButtonBearbeiten"
        '
        'ToolStripButtonDrehenLinks
        '
        resources.ApplyResources(Me.ToolStripButtonDrehenLinks, "ToolStripButtonDrehenLinks")
        Me.ToolStripButtonDrehenLinks.Name = "ToolStripButtonDrehenLinks"
        '
        'ToolStripButtonDrehenRechts
        '
        resources.ApplyResources(Me.ToolStripButtonDrehenRechts, "ToolStripButtonDrehenRechts")
        Me.ToolStripButtonDrehenRechts.Name = "ToolStripButtonDrehenRechts"
        '
        'ToolStripButtonwSchiebenOben
        '
        Me.ToolStripButtonwSchiebenOben.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButtonwSchiebenOben, "ToolStripButtonwSchiebenOben")
        Me.ToolStripButtonwSchiebenOben.Name = "ToolStripButtonwSchiebenOben"
        '
        'ToolStripButtonSchiebenUnten
        '
        resources.ApplyResources(Me.ToolStripButtonSchiebenUnten, "ToolStripButtonSchiebenUnten")
        Me.ToolStripButtonSchiebenUnten.Name = "ToolStripButtonSchiebenUnten"
        '
        'ToolStripButtonSuchen
        '
        resources.ApplyResources(Me.ToolStripButtonSuchen, "ToolStripButtonSuchen")
        Me.ToolStripButtonSuchen.Name = "ToolStripButtonSuchen"
        '
        'ToolStripButtonDiashow
        '
        resources.ApplyResources(Me.ToolStripButtonDiashow, "ToolStripButtonDiashow")
        Me.ToolStripButtonDiashow.Name = "ToolStripButtonDiashow"
        '
        'MenuStrip1
        '
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BearbeitenToolStripMenuItem1, Me.AnsichtToolStripMenuItem, Me.HilfeToolStripMenuItem1})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'BearbeitenToolStripMenuItem1
        '
        Me.BearbeitenToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BildDruckenToolStripMenuItem, Me.BildAnzeigenToolStripMenuItem, Me.BildBearbeitenToolStripMenuItem, Me.BildLinksDrehenToolStripMenuItem, Me.BildRechtsDrehenToolStripMenuItem, Me.BildSpeichernToolStripMenuItem, Me.PositionVerschiebenToolStripMenuItem})
        resources.ApplyResources(Me.BearbeitenToolStripMenuItem1, "BearbeitenToolStripMenuItem1")
        Me.BearbeitenToolStripMenuItem1.Name = "BearbeitenToolStripMenuItem1"
        '
        'BildDruckenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildDruckenToolStripMenuItem, "BildDruckenToolStripMenuItem")
        Me.BildDruckenToolStripMenuItem.Name = "BildDruckenToolStripMenuItem"
        '
        'BildAnzeigenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildAnzeigenToolStripMenuItem, "BildAnzeigenToolStripMenuItem")
        Me.BildAnzeigenToolStripMenuItem.Name = "BildAnzeigenToolStripMenuItem"
        '
        'BildBearbeitenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildBearbeitenToolStripMenuItem, "BildBearbeitenToolStripMenuItem")
        Me.BildBearbeitenToolStripMenuItem.Name = "BildBearbeitenToolStripMenuItem"
        '
        'BildLinksDrehenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildLinksDrehenToolStripMenuItem, "BildLinksDrehenToolStripMenuItem")
        Me.BildLinksDrehenToolStripMenuItem.Name = "BildLinksDrehenToolStripMenuItem"
        '
        'BildRechtsDrehenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildRechtsDrehenToolStripMenuItem, "BildRechtsDrehenToolStripMenuItem")
        Me.BildRechtsDrehenToolStripMenuItem.Name = "BildRechtsDrehenToolStripMenuItem"
        '
        'BildSpeichernToolStripMenuItem
        '
        resources.ApplyResources(Me.BildSpeichernToolStripMenuItem, "BildSpeichernToolStripMenuItem")
        Me.BildSpeichernToolStripMenuItem.Name = "BildSpeichernToolStripMenuItem"
        '
        'PositionVerschiebenToolStripMenuItem
        '
        Me.PositionVerschiebenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BildAnDenAnfangVerschiebenToolStripMenuItem, Me.BildAnDasEndeVerschiebenToolStripMenuItem, Me.BildUmEinPositionNachObenVerschiebenToolStripMenuItem, Me.BildUmEinePostionNachUntenVerschiebenToolStripMenuItem})
        resources.ApplyResources(Me.PositionVerschiebenToolStripMenuItem, "PositionVerschiebenToolStripMenuItem")
        Me.PositionVerschiebenToolStripMenuItem.Name = "PositionVerschiebenToolStripMenuItem"
        '
        'BildAnDenAnfangVerschiebenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildAnDenAnfangVerschiebenToolStripMenuItem, "BildAnDenAnfangVerschiebenToolStripMenuItem")
        Me.BildAnDenAnfangVerschiebenToolStripMenuItem.Name = "BildAnDenAnfangVerschiebenToolStripMenuItem"
        '
        'BildAnDasEndeVerschiebenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildAnDasEndeVerschiebenToolStripMenuItem, "BildAnDasEndeVerschiebenToolStripMenuItem")
        Me.BildAnDasEndeVerschiebenToolStripMenuItem.Name = "BildAnDasEndeVerschiebenToolStripMenuItem"
        '
        'BildUmEinPositionNachObenVerschiebenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildUmEinPositionNachObenVerschiebenToolStripMenuItem, "BildUmEinPositionNachObenVerschiebenToolStripMenuItem")
        Me.BildUmEinPositionNachObenVerschiebenToolStripMenuItem.Name = "BildUmEinPositionNachObenVerschiebenToolStripMenuItem"
        '
        'BildUmEinePostionNachUntenVerschiebenToolStripMenuItem
        '
        resources.ApplyResources(Me.BildUmEinePostionNachUntenVerschiebenToolStripMenuItem, "BildUmEinePostionNachUntenVerschiebenToolStripMenuItem")
        Me.BildUmEinePostionNachUntenVerschiebenToolStripMenuItem.Name = "BildUmEinePostionNachUntenVerschiebenToolStripMenuItem"
        '
        'AnsichtToolStripMenuItem
        '
        Me.AnsichtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusgeblendeteBilderToolStripMenuItem, Me.TooltipsToolStripMenuItem, Me.OptionenToolStripMenuItem1, Me.ToolStripSeparator9, Me.AnsichtAktualisierenToolStripMenuItem, Me.AlleBilderMarkierenToolStripMenuItem, Me.AlbumverzeichnisAnzeigenToolStripMenuItem, Me.SortiereAlleBilderNachDatumToolStripMenuItem})
        Me.AnsichtToolStripMenuItem.Name = "AnsichtToolStripMenuItem"
        resources.ApplyResources(Me.AnsichtToolStripMenuItem, "AnsichtToolStripMenuItem")
        '
        'AusgeblendeteBilderToolStripMenuItem
        '
        resources.ApplyResources(Me.AusgeblendeteBilderToolStripMenuItem, "AusgeblendeteBilderToolStripMenuItem")
        Me.AusgeblendeteBilderToolStripMenuItem.Name = "AusgeblendeteBilderToolStripMenuItem"
        '
        'TooltipsToolStripMenuItem
        '
        resources.ApplyResources(Me.TooltipsToolStripMenuItem, "TooltipsToolStripMenuItem")
        Me.TooltipsToolStripMenuItem.Name = "TooltipsToolStripMenuItem"
        '
        'OptionenToolStripMenuItem1
        '
        resources.ApplyResources(Me.OptionenToolStripMenuItem1, "OptionenToolStripMenuItem1")
        Me.OptionenToolStripMenuItem1.Name = "OptionenToolStripMenuItem1"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'AnsichtAktualisierenToolStripMenuItem
        '
        resources.ApplyResources(Me.AnsichtAktualisierenToolStripMenuItem, "AnsichtAktualisierenToolStripMenuItem")
        Me.AnsichtAktualisierenToolStripMenuItem.Name = "AnsichtAktualisierenToolStripMenuItem"
        '
        'AlleBilderMarkierenToolStripMenuItem
        '
        resources.ApplyResources(Me.AlleBilderMarkierenToolStripMenuItem, "AlleBilderMarkierenToolStripMenuItem")
        Me.AlleBilderMarkierenToolStripMenuItem.Name = "AlleBilderMarkierenToolStripMenuItem"
        '
        'AlbumverzeichnisAnzeigenToolStripMenuItem
        '
        resources.ApplyResources(Me.AlbumverzeichnisAnzeigenToolStripMenuItem, "AlbumverzeichnisAnzeigenToolStripMenuItem")
        Me.AlbumverzeichnisAnzeigenToolStripMenuItem.Name = "AlbumverzeichnisAnzeigenToolStripMenuItem"
        '
        'SortiereAlleBilderNachDatumToolStripMenuItem
        '
        resources.ApplyResources(Me.SortiereAlleBilderNachDatumToolStripMenuItem, "SortiereAlleBilderNachDatumToolStripMenuItem")
        Me.SortiereAlleBilderNachDatumToolStripMenuItem.Name = "SortiereAlleBilderNachDatumToolStripMenuItem"
        '
        'HilfeToolStripMenuItem1
        '
        Me.HilfeToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HilfeAnzeigenToolStripMenuItem, Me.VideoAnsehenToolStripMenuItem, Me.ToolStripSeparator6, Me.SFHomepgeToolStripMenuItem, Me.UpdatesSuchenToolStripMenuItem, Me.FehlerVerbesserungMeldenToolStripMenuItem, Me.ToolStripSeparator7, Me.BestellinformationPreiseToolStripMenuItem, Me.OfflineBestellenToolStripMenuItem, Me.VollversionBestellenToolStripMenuItem, Me.FreischaltenLizenzcodesEingebenToolStripMenuItem, Me.ToolStripSeparator8, Me.InfoToolStripMenuItem1})
        Me.HilfeToolStripMenuItem1.Name = "HilfeToolStripMenuItem1"
        resources.ApplyResources(Me.HilfeToolStripMenuItem1, "HilfeToolStripMenuItem1")
        '
        'HilfeAnzeigenToolStripMenuItem
        '
        resources.ApplyResources(Me.HilfeAnzeigenToolStripMenuItem, "HilfeAnzeigenToolStripMenuItem")
        Me.HilfeAnzeigenToolStripMenuItem.Name = "HilfeAnzeigenToolStripMenuItem"
        '
        'VideoAnsehenToolStripMenuItem
        '
        resources.ApplyResources(Me.VideoAnsehenToolStripMenuItem, "VideoAnsehenToolStripMenuItem")
        Me.VideoAnsehenToolStripMenuItem.Name = "VideoAnsehenToolStripMenuItem"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'SFHomepgeToolStripMenuItem
        '
        resources.ApplyResources(Me.SFHomepgeToolStripMenuItem, "SFHomepgeToolStripMenuItem")
        Me.SFHomepgeToolStripMenuItem.Name = "SFHomepgeToolStripMenuItem"
        '
        'UpdatesSuchenToolStripMenuItem
        '
        resources.ApplyResources(Me.UpdatesSuchenToolStripMenuItem, "UpdatesSuchenToolStripMenuItem")
        Me.UpdatesSuchenToolStripMenuItem.Name = "UpdatesSuchenToolStripMenuItem"
        '
        'FehlerVerbesserungMeldenToolStripMenuItem
        '
        resources.ApplyResources(Me.FehlerVerbesserungMeldenToolStripMenuItem, "FehlerVerbesserungMeldenToolStripMenuItem")
        Me.FehlerVerbesserungMeldenToolStripMenuItem.Name = "FehlerVerbesserungMeldenToolStripMenuItem"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'BestellinformationPreiseToolStripMenuItem
        '
        resources.ApplyResources(Me.BestellinformationPreiseToolStripMenuItem, "BestellinformationPreiseToolStripMenuItem")
        Me.BestellinformationPreiseToolStripMenuItem.Name = "BestellinformationPreiseToolStripMenuItem"
        '
        'OfflineBestellenToolStripMenuItem
        '
        resources.ApplyResources(Me.OfflineBestellenToolStripMenuItem, "OfflineBestellenToolStripMenuItem")
        Me.OfflineBestellenToolStripMenuItem.Name = "OfflineBestellenToolStripMenuItem"
        '
        'VollversionBestellenToolStripMenuItem
        '
        resources.ApplyResources(Me.VollversionBestellenToolStripMenuItem, "VollversionBestellenToolStripMenuItem")
        Me.VollversionBestellenToolStripMenuItem.Name = "VollversionBestellenToolStripMenuItem"
        '
        'FreischaltenLizenzcodesEingebenToolStripMenuItem
        '
        resources.ApplyResources(Me.FreischaltenLizenzcodesEingebenToolStripMenuItem, "FreischaltenLizenzcodesEingebenToolStripMenuItem")
        Me.FreischaltenLizenzcodesEingebenToolStripMenuItem.Name = "FreischaltenLizenzcodesEingebenToolStripMenuItem"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'InfoToolStripMenuItem1
        '
        resources.ApplyResources(Me.InfoToolStripMenuItem1, "InfoToolStripMenuItem1")
        Me.InfoToolStripMenuItem1.Name = "InfoToolStripMenuItem1"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        resources.ApplyResources(Me.toolStripSeparator1, "toolStripSeparator1")
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.toolStripSeparator, Me.SpeichernToolStripMenuItem, Me.SpeichernunterToolStripMenuItem, Me.toolStripSeparator1, Me.DruckenToolStripMenuItem, Me.SeitenansichtToolStripMenuItem, Me.toolStripSeparator2, Me.BeendenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        resources.ApplyResources(Me.DateiToolStripMenuItem, "DateiToolStripMenuItem")
        '
        'NeuToolStripMenuItem
        '
        resources.ApplyResources(Me.NeuToolStripMenuItem, "NeuToolStripMenuItem")
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        '
        'ÖffnenToolStripMenuItem
        '
        resources.ApplyResources(Me.ÖffnenToolStripMenuItem, "ÖffnenToolStripMenuItem")
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'SpeichernToolStripMenuItem
        '
        resources.ApplyResources(Me.SpeichernToolStripMenuItem, "SpeichernToolStripMenuItem")
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        '
        'SpeichernunterToolStripMenuItem
        '
        Me.SpeichernunterToolStripMenuItem.Name = "SpeichernunterToolStripMenuItem"
        resources.ApplyResources(Me.SpeichernunterToolStripMenuItem, "SpeichernunterToolStripMenuItem")
        '
        'DruckenToolStripMenuItem
        '
        resources.ApplyResources(Me.DruckenToolStripMenuItem, "DruckenToolStripMenuItem")
        Me.DruckenToolStripMenuItem.Name = "DruckenToolStripMenuItem"
        '
        'SeitenansichtToolStripMenuItem
        '
        resources.ApplyResources(Me.SeitenansichtToolStripMenuItem, "SeitenansichtToolStripMenuItem")
        Me.SeitenansichtToolStripMenuItem.Name = "SeitenansichtToolStripMenuItem"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        resources.ApplyResources(Me.BeendenToolStripMenuItem, "BeendenToolStripMenuItem")
        '
        'BearbeitenToolStripMenuItem
        '
        Me.BearbeitenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RückgängigToolStripMenuItem, Me.WiederholenToolStripMenuItem, Me.toolStripSeparator3, Me.AusschneidenToolStripMenuItem, Me.KopierenToolStripMenuItem, Me.EinfügenToolStripMenuItem, Me.toolStripSeparator4, Me.AlleauswählenToolStripMenuItem})
        Me.BearbeitenToolStripMenuItem.Name = "BearbeitenToolStripMenuItem"
        resources.ApplyResources(Me.BearbeitenToolStripMenuItem, "BearbeitenToolStripMenuItem")
        '
        'RückgängigToolStripMenuItem
        '
        Me.RückgängigToolStripMenuItem.Name = "RückgängigToolStripMenuItem"
        resources.ApplyResources(Me.RückgängigToolStripMenuItem, "RückgängigToolStripMenuItem")
        '
        'WiederholenToolStripMenuItem
        '
        Me.WiederholenToolStripMenuItem.Name = "WiederholenToolStripMenuItem"
        resources.ApplyResources(Me.WiederholenToolStripMenuItem, "WiederholenToolStripMenuItem")
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        resources.ApplyResources(Me.toolStripSeparator3, "toolStripSeparator3")
        '
        'AusschneidenToolStripMenuItem
        '
        resources.ApplyResources(Me.AusschneidenToolStripMenuItem, "AusschneidenToolStripMenuItem")
        Me.AusschneidenToolStripMenuItem.Name = "AusschneidenToolStripMenuItem"
        '
        'KopierenToolStripMenuItem
        '
        resources.ApplyResources(Me.KopierenToolStripMenuItem, "KopierenToolStripMenuItem")
        Me.KopierenToolStripMenuItem.Name = "KopierenToolStripMenuItem"
        '
        'EinfügenToolStripMenuItem
        '
        resources.ApplyResources(Me.EinfügenToolStripMenuItem, "EinfügenToolStripMenuItem")
        Me.EinfügenToolStripMenuItem.Name = "EinfügenToolStripMenuItem"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        resources.ApplyResources(Me.toolStripSeparator4, "toolStripSeparator4")
        '
        'AlleauswählenToolStripMenuItem
        '
        Me.AlleauswählenToolStripMenuItem.Name = "AlleauswählenToolStripMenuItem"
        resources.ApplyResources(Me.AlleauswählenToolStripMenuItem, "AlleauswählenToolStripMenuItem")
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnpassenToolStripMenuItem, Me.OptionenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        resources.ApplyResources(Me.ExtrasToolStripMenuItem, "ExtrasToolStripMenuItem")
        '
        'AnpassenToolStripMenuItem
        '
        Me.AnpassenToolStripMenuItem.Name = "AnpassenToolStripMenuItem"
        resources.ApplyResources(Me.AnpassenToolStripMenuItem, "AnpassenToolStripMenuItem")
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        resources.ApplyResources(Me.OptionenToolStripMenuItem, "OptionenToolStripMenuItem")
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InhaltToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SuchenToolStripMenuItem, Me.toolStripSeparator5, Me.InfoToolStripMenuItem})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        resources.ApplyResources(Me.HilfeToolStripMenuItem, "HilfeToolStripMenuItem")
        '
        'InhaltToolStripMenuItem
        '
        Me.InhaltToolStripMenuItem.Name = "InhaltToolStripMenuItem"
        resources.ApplyResources(Me.InhaltToolStripMenuItem, "InhaltToolStripMenuItem")
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        resources.ApplyResources(Me.IndexToolStripMenuItem, "IndexToolStripMenuItem")
        '
        'SuchenToolStripMenuItem
        '
        Me.SuchenToolStripMenuItem.Name = "SuchenToolStripMenuItem"
        resources.ApplyResources(Me.SuchenToolStripMenuItem, "SuchenToolStripMenuItem")
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        resources.ApplyResources(Me.toolStripSeparator5, "toolStripSeparator5")
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        resources.ApplyResources(Me.InfoToolStripMenuItem, "InfoToolStripMenuItem")
        '
        'TimerWerbung
        '
        Me.TimerWerbung.Interval = 30000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'BackgroundWorkerLaden
        '
        Me.BackgroundWorkerLaden.WorkerReportsProgress = True
        Me.BackgroundWorkerLaden.WorkerSupportsCancellation = True
        '
        'HelpProvider1
        '
        resources.ApplyResources(Me.HelpProvider1, "HelpProvider1")
        '
        'FormMain
        '
        Me.AllowDrop = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FormMainLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.KeyPreview = True
        Me.Location = My.MySettings.Default.FormMainLocation
        Me.Name = "FormMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ContextMenuStripAlbum.ResumeLayout(False)
        CType(Me.PictureBoxAlbum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBoxUngeordnet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBilddaten.ResumeLayout(False)
        Me.PanelBilddaten.PerformLayout()
        Me.PanelWerbung.ResumeLayout(False)
        Me.PanelWerbung.PerformLayout()
        CType(Me.PictureBoxWerbung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelAnzeige.ResumeLayout(False)
        CType(Me.PictureBoxAnzeige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSteuerung.ResumeLayout(False)
        Me.PanelHilfstexte.ResumeLayout(False)
        Me.PanelHilfstexte.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeViewAlbum As System.Windows.Forms.TreeView
    Friend WithEvents ContextMenuStripAlbum As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContexNeuesAlbumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextNeuesUnterverzeichnisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextLöschenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents PictureBoxAlbum As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabelNeuAlbum As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabelNeuUnterverzeichnis As System.Windows.Forms.LinkLabel
    Friend WithEvents TreeViewUngeordnet As System.Windows.Forms.TreeView
    Friend WithEvents PictureBoxUngeordnet As System.Windows.Forms.PictureBox
    Friend WithEvents PanelBilddaten As System.Windows.Forms.Panel
    Friend WithEvents LabelBildDateiname As System.Windows.Forms.Label
    Friend WithEvents LabelBildKey As System.Windows.Forms.Label
    Friend WithEvents LabelBildTitel As System.Windows.Forms.Label
    Friend WithEvents PanelWerbung As System.Windows.Forms.Panel
    Friend WithEvents LabelWerbungTitel As System.Windows.Forms.Label
    Friend WithEvents PictureBoxWerbung As System.Windows.Forms.PictureBox
    Friend WithEvents LabelWerbungText As System.Windows.Forms.Label
    Friend WithEvents PanelSteuerung As System.Windows.Forms.Panel
    Friend WithEvents ButtonBildAlbum As System.Windows.Forms.Button
    Friend WithEvents ButtonBildLöschen As System.Windows.Forms.Button
    Friend WithEvents ButtonBildAblage As System.Windows.Forms.Button
    Friend WithEvents ButtonBildBehalten As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAnzeigeHilfe As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelHilfe5 As System.Windows.Forms.Label
    Friend WithEvents LabelHilfe4 As System.Windows.Forms.Label
    Friend WithEvents LabelHilfe3 As System.Windows.Forms.Label
    Friend WithEvents LabelHilfe2 As System.Windows.Forms.Label
    Friend WithEvents LabelHilfe1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButtonÖffnen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSpeichern As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonZurück As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonWeiter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDrucken As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonAnzeigen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonBearbeiten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDrehenLinks As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDrehenRechts As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonwSchiebenOben As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSchiebenUnten As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonSuchen As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonDiashow As System.Windows.Forms.ToolStripButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents BearbeitenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildDruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildBearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildLinksDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildRechtsDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PositionVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildAnDenAnfangVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildAnDasEndeVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildUmEinPositionNachObenVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BildUmEinePostionNachUntenVerschiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnsichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnsichtAktualisierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleBilderMarkierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlbumverzeichnisAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SortiereAlleBilderNachDatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeAnzeigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VideoAnsehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SFHomepgeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpdatesSuchenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FehlerVerbesserungMeldenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BestellinformationPreiseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OfflineBestellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VollversionBestellenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FreischaltenLizenzcodesEingebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DateiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernunterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DruckenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeitenansichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BearbeitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RückgängigToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WiederholenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AusschneidenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KopierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinfügenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AlleauswählenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnpassenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InhaltToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SuchenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerWerbung As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BackgroundWorkerSpeichern As System.ComponentModel.BackgroundWorker
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
End Class
