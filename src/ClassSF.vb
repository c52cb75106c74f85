Imports System.Security.Cryptography
Imports System.Text
Imports System.Data
Imports system.Data.OleDb
Imports system.IO
Imports system.Drawing.Printing
Imports Microsoft.Win32

''' <summary>
''' Collects program-wide settings as plain properties (paths, program data, license fields,
''' language and trial flags) together with helper routines for dialogs, registry, logging,
''' licensing, geometry, colours and images. The constructor fills the path properties, the language
''' flags and ListWerbung, and all other properties keep their defaults until assigned.
''' </summary>
Public Class ClassSF
    'Klassenbewegung für Diverses

#Region "Daten"
    'Umwandeln
    Private m_ProgrammWort As Integer
    ''' <summary>
    ''' Backing field of TrialTage; nothing else in this class uses it.
    ''' </summary>
    Private i2 As Integer
    Private m_Preis As Single
    Private m_WartezeitStartfenster As Integer
    Private m_ProgrammName As String
    Private m_ProgrammVersion As String
    Private m_ProgrammExtension As String
    Private m_PfadProgramm As String
    Private m_PfadEigeneDateien As String
    Private m_PfadEigeneBilder As String
    Private m_PfadTemp As String
    Private m_PfadCurrent As String
    Private m_PfadDaten As String
    Private m_PfadDatenBackup As String
    Private m_ProgrammRegKey As String
    Private m_FileSelect As String
    Private m_FileStandard As String
    ''' <summary>
    ''' s14, s15 and s16 back LizenzRechnungsnummer, LizenzKey and LizenzCode; Lizenz takes its
    ''' values as arguments rather than from these fields.
    ''' </summary>
    Private s14 As String
    Private s15 As String
    Private s16 As String
    'Umwandeln
    Private bool1
    ''' <summary>
    ''' bool2 and the fields below it, like bool1, are declared without a type and therefore hold
    ''' Object; the Boolean properties convert on read, and a field that was never assigned reads as
    ''' False.
    ''' </summary>
    Private bool2
    Private bool3
    Private m_MeinungSendenNichtAnzeigen
    Private m_Deutsch
    Private m_Englisch
    Private m_Test
    Private m_FileImmerSpeichern
#End Region

#Region "Property"
    Public Property ProgrammWort() As Integer
        Get
            Return m_ProgrammWort
        End Get
        Set(ByVal Value As Integer)
            m_ProgrammWort = Value
        End Set
    End Property

    Public Property TrialTage() As Integer
        Get
            Return i2
        End Get
        Set(ByVal Value As Integer)
            i2 = Value
        End Set
    End Property

    Public Property preis() As Single
        Get
            Return m_Preis
        End Get
        Set(ByVal Value As Single)
            m_Preis = Value
        End Set
    End Property

    Public Property WartezeitStartfenster() As Integer
        Get
            Return m_WartezeitStartfenster
        End Get
        Set(ByVal Value As Integer)
            m_WartezeitStartfenster = Value
        End Set
    End Property

    Public Property ProgrammName() As String
        Get
            Return m_ProgrammName
        End Get
        Set(ByVal Value As String)
            m_ProgrammName = Value
        End Set
    End Property

    Public Property ProgrammVersion() As String
        Get
            Return m_ProgrammVersion
        End Get
        Set(ByVal Value As String)
            m_ProgrammVersion = Value
        End Set
    End Property

    Public Property ProgrammExtension() As String
        Get
            Return m_ProgrammExtension
        End Get
        Set(ByVal Value As String)
            m_ProgrammExtension = Value
        End Set
    End Property

    Public Property PfadProgramm() As String
        Get
            Return m_PfadProgramm
        End Get
        Set(ByVal Value As String)
            m_PfadProgramm = Value
        End Set
    End Property

    Public Property PfadEigeneDateien() As String
        Get
            Return m_PfadEigeneDateien
        End Get
        Set(ByVal Value As String)
            m_PfadEigeneDateien = Value
        End Set
    End Property

    Public Property PfadEigeneBilder() As String
        Get
            Return m_PfadEigeneBilder
        End Get
        Set(ByVal Value As String)
            m_PfadEigeneBilder = Value
        End Set
    End Property

    Public Property PfadTemp() As String
        Get
            Return m_PfadTemp
        End Get
        Set(ByVal Value As String)
            m_PfadTemp = Value
        End Set
    End Property

    Public Property PfadCurrent() As String
        Get
            Return m_PfadCurrent
        End Get
        Set(ByVal Value As String)
            m_PfadCurrent = Value
        End Set
    End Property

    Public Property PfadDaten() As String
        Get
            Return m_PfadDaten
        End Get
        Set(ByVal Value As String)
            m_PfadDaten = Value
            ' Setting the property creates the folder, including any missing parent folders, if it
            ' does not exist yet, so assigning a path touches the file system and can throw for an
            ' invalid path.
            If Directory.Exists(m_PfadDaten) = False Then
                Directory.CreateDirectory(m_PfadDaten)
            End If
        End Set
    End Property

    Public Property PfadDatenBackup() As String
        Get
            Return m_PfadDatenBackup
        End Get
        Set(ByVal Value As String)
            m_PfadDatenBackup = Value
            ' Same rule as PfadDaten: the backup folder is created on assignment if it is missing.
            If Directory.Exists(m_PfadDatenBackup) = False Then
                Directory.CreateDirectory(m_PfadDatenBackup)
            End If
        End Set
    End Property

    Public Property ProgrammRegKey() As String
        Get
            Return m_ProgrammRegKey
        End Get
        Set(ByVal Value As String)
            m_ProgrammRegKey = Value
            ' The value is handled as a folder path here too: a directory with this name is
            ' created if it does not exist.
            If Directory.Exists(m_ProgrammRegKey) = False Then
                Directory.CreateDirectory(m_ProgrammRegKey)
            End If
        End Set
    End Property

    Public Property FileSelect() As String
        Get
            Return m_FileSelect
        End Get
        Set(ByVal Value As String)
            m_FileSelect = Value
        End Set
    End Property

    Public Property FileStandard() As String
        Get
            Return m_FileStandard
        End Get
        Set(ByVal Value As String)
            m_FileStandard = Value
        End Set
    End Property

    Public Property LizenzRechnungsnummer() As String
        Get
            Return s14
        End Get
        Set(ByVal Value As String)
            s14 = Value
        End Set
    End Property

    Public Property LizenzKey() As String
        Get
            Return s15
        End Get
        Set(ByVal Value As String)
            s15 = Value
        End Set
    End Property

    Public Property LizenzCode() As String
        Get
            Return s16
        End Get
        Set(ByVal Value As String)
            s16 = Value
        End Set
    End Property


    Public Property trial() As Boolean
        Get
            Return bool1
        End Get
        Set(ByVal Value As Boolean)
            bool1 = Value
        End Set
    End Property

    Public Property trialVorbei() As Boolean
        Get
            Return bool2
        End Get
        Set(ByVal Value As Boolean)
            bool2 = Value
        End Set
    End Property

    Public Property vollversion() As Boolean
        Get
            Return bool3
        End Get
        Set(ByVal Value As Boolean)
            bool3 = Value
        End Set
    End Property

    Public Property MeinungSendenNichtAnzeigen() As Boolean
        Get
            Return m_MeinungSendenNichtAnzeigen
        End Get
        Set(ByVal Value As Boolean)
            m_MeinungSendenNichtAnzeigen = Value
        End Set
    End Property

    Public Property deutsch() As Boolean
        Get
            Return m_Deutsch
        End Get
        Set(ByVal Value As Boolean)
            m_Deutsch = Value
        End Set
    End Property

    Public Property englisch() As Boolean
        Get
            Return m_Englisch
        End Get
        Set(ByVal Value As Boolean)
            m_Englisch = Value
        End Set
    End Property

    Public Property test() As Boolean
        Get
            Return m_Test
        End Get
        Set(ByVal Value As Boolean)
            m_Test = Value
        End Set
    End Property

    Public Property FileImmerSpeichern() As Boolean
        Get
            Return m_FileImmerSpeichern
        End Get
        Set(ByVal Value As Boolean)
            m_FileImmerSpeichern = Value
        End Set
    End Property

#End Region

#Region "MeinungsBox, MesseageBox"

    ''' <summary>
    ''' Selects which buttons MSG makes visible and whether it shows the entry box; the two Abbruch
    ''' variants add the cancel button to Frage and Input.
    ''' </summary>
    Public Enum MyMessageBox
        Frage
        Input
        Ok
        FrageAbbruch
        InputAbbruch
    End Enum

    ''' <summary>
    ''' Configures FrmMsg by art, shows it modally and returns the entry box text as it stands when
    ''' the dialog closes, whichever button closed it; the five cases differ only in the visibility
    ''' of Ja, Nein, Ok, Abbruch and the entry box.
    ''' </summary>
    Public Function MSG(ByVal titel As String, ByVal frage As String, ByVal art As MyMessageBox) As String

        '->Messages.vb

        '*** Titel und Message ***
        Dim msg1 As New FrmMsg
        With msg1
            .TextTitel.Text = titel
            .TextBox1.Text = frage
            '*** Anzeigen ***
            Select Case art
                Case MyMessageBox.Frage
                    .ButtonJa.Visible = True
                    .ButtonNein.Visible = True
                    .ButtonOk.Visible = False
                    .ButtonAbbruch.Visible = False
                    .TextBoxEingabe.Visible = False
                Case MyMessageBox.Input
                    .TextBoxEingabe.Visible = True
                    .ButtonJa.Visible = False
                    .ButtonNein.Visible = False
                    .ButtonOk.Visible = True
                    .ButtonAbbruch.Visible = False
                    .TextBoxEingabe.Focus()
                Case MyMessageBox.Ok
                    .ButtonJa.Visible = False
                    .ButtonNein.Visible = False
                    .ButtonOk.Visible = True
                    .TextBoxEingabe.Visible = False
                    .ButtonAbbruch.Visible = False
                Case MyMessageBox.FrageAbbruch
                    .ButtonJa.Visible = True
                    .ButtonNein.Visible = True
                    .ButtonOk.Visible = False
                    .TextBoxEingabe.Visible = False
                    .ButtonAbbruch.Visible = True
                Case MyMessageBox.InputAbbruch
                    .TextBoxEingabe.Visible = True
                    .ButtonJa.Visible = False
                    .ButtonNein.Visible = False
                    .ButtonOk.Visible = True
                    .ButtonAbbruch.Visible = True
                    .TextBoxEingabe.Focus()
            End Select
        End With
        ' Blocks until the user closes the dialog.
        msg1.ShowDialog()

        '*** Rückgabewert ***
        MSG = msg1.TextBoxEingabe.Text
        ' Disposed only after the text has been read, because the return value comes from one of
        ' the form's controls.
        msg1.Dispose()
    End Function

#End Region

#Region "Klassen"
    'Funktionen, die häufig benutzt werden

    Public ListWerbung As New List(Of ClassWerbung)
    'Funktion glodale Variablen mit ClassRegistry in Modul Init.vb initialisieren

    Public Sub New()

        ' Paths come from the current working directory and the user's special folders; PfadTemp
        ' receives the Templates special folder.
        Me.PfadCurrent = CurDir()
        Me.PfadEigeneDateien = Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        Me.PfadTemp = Environment.GetFolderPath(System.Environment.SpecialFolder.Templates)
        Me.PfadEigeneBilder = Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures)

        'Spracheinstellung
        If Left(Threading.Thread.CurrentThread.CurrentUICulture.ToString, 2) = "de" Then
            ' The flags are only ever set to True here: a UI culture such as de-DE sets deutsch,
            ' en-US sets englisch, and any other, e.g. fr-FR, leaves both False.
            Me.deutsch = True
        End If

        If Left(Threading.Thread.CurrentThread.CurrentUICulture.ToString, 2) = "en" Then
            Me.englisch = True
        End If

        'Werbung laden
        Dim werbung As ClassWerbung

        'SYDENOR-Kalender
        werbung = New ClassWerbung
        ' Six ad entries follow in fixed order, each with an empty Bilddatei and a resource image
        ' Werbung1 to Werbung6; ListWerbung keeps this order.
        With werbung
            .Titel = "SYDENOR-Kalender"
            .Text = "Drucken Sie sich Ihren eigenen Kalender. Wählen Sie aus 50 verschiedenen Kalendertypen aus"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung1
        End With
        Me.ListWerbung.Add(werbung)

        'SYDENOR-Visitenkarte
        werbung = New ClassWerbung
        With werbung
            .Titel = "SYDENOR-Visitenkarte"
            .Text = "Ihre eigene Visitenkarte mit einfachen Handgriffen selber erstellt"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung2
        End With
        Me.ListWerbung.Add(werbung)

        'SYDENOR-Geburtstagstermine
        werbung = New ClassWerbung
        With werbung
            .Titel = "SYDENOR-Geburtstagstermine"
            .Text = "Nie mehr einen Termin vergessen"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung3
        End With
        Me.ListWerbung.Add(werbung)

        'SYDENOR-Ordnerlabel
        werbung = New ClassWerbung
        With werbung
            .Titel = "SYDENOR-Ordnerlabel"
            .Text = "Aktenordner individuell beschriften"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung4
        End With
        Me.ListWerbung.Add(werbung)

        'SYDENOR-Papierdruck
        werbung = New ClassWerbung
        With werbung
            .Titel = "SYDENOR-Papierdruck"
            .Text = "Lin. und kariertes Papier selber drucken"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung5
        End With
        Me.ListWerbung.Add(werbung)

        'SYDENOR-Dienstplan
        werbung = New ClassWerbung
        With werbung
            .Titel = "SYDENOR-Dienstplan"
            .Text = "Urlaubs- und Schichtenplanung"
            .Link = "Mehr..."
            .Bilddatei = ""
            .Bild = My.Resources.Werbung6
        End With
        Me.ListWerbung.Add(werbung)

    End Sub

    ''' <summary>
    ''' Widens each integer field of rec to Single; position and size carry over unchanged.
    ''' </summary>
    Public Function RecToRecF(ByVal rec As Rectangle) As RectangleF
        Dim RecF As New RectangleF
        RecF.X = rec.X
        RecF.Y = rec.Y
        RecF.Width = rec.Width
        RecF.Height = rec.Height
        Return RecF
    End Function

    ''' <summary>
    ''' Reads available physical memory from the Memory / Available MBytes performance counter,
    ''' which already reports megabytes; CInt rounds the returned Single to a whole number, and the
    ''' counter is disposed before returning.
    ''' </summary>
    Public Function GetSpeicherMB() As Integer
        Dim pc As New Diagnostics.PerformanceCounter

        'Zahl ist in MB, daher brauch die Zahl nicht verändert werden
        pc.CategoryName = "Memory"
        pc.CounterName = "Available MBytes"
        GetSpeicherMB = CInt(pc.NextValue)
        pc.Dispose()
    End Function

    Public Function ZollinMM(ByVal zoll As Single) As Single
        ' 25.4 millimetres per inch: 2 inches give 50.8 mm.
        ZollinMM = zoll * 25.4
    End Function

    Public Function MMinZoll(ByVal mm As Single) As Single
        ' Inverse of ZollinMM: 50.8 mm give 2 inches.
        MMinZoll = mm / 25.4
    End Function

    ''' <summary>
    ''' Shrinks size to fit inside rec while keeping its aspect ratio, then centres it in rec and
    ''' returns the resulting rectangle; a size that already fits is not enlarged, only centred.
    ''' </summary>
    Public Function recEinpassen(ByVal rec As RectangleF, ByVal size As Size) As RectangleF

        'Seitenverhältnis der Vorlage herausfinden
        Dim verhaeltnis As Single = size.Width / size.Height
        ' Width is clamped first and height second, so a size too large in both directions ends up
        ' within both limits, because the height step can only shrink the width further.
        If size.Width > rec.Width Then
            'Breite anpassen und Höhe berechnen
            size.Width = rec.Width
            ' size holds integers, so assigning rec.Width rounds, and CInt rounds the derived
            ' side; size is a ByVal structure, so the caller's value stays unchanged.
            size.Height = CInt(size.Width / verhaeltnis)
        End If

        If size.Height > rec.Height Then
            'Höhe anpassen und Breite berechnen
            size.Height = rec.Height
            size.Width = CInt(size.Height * verhaeltnis)
        End If

        ' Example: rec 0,0,200x100 and size 400x100 give ratio 4, width 200 and height 50, then X
        ' = 0 + (200 - 200) / 2 = 0 and Y = 0 + (100 - 50) / 2 = 25, so the result is 0,25,200x50.
        rec.X = rec.X + (rec.Width - size.Width) / 2 'in die Mitte setzen
        rec.Y = rec.Y + (rec.Height - size.Height) / 2 'in die Mitte setzen

        rec.Width = size.Width
        rec.Height = size.Height

        Return rec
    End Function

    ''' <summary>
    ''' Adds stärke to each of R, G and B and clamps every channel to 0..255, so a negative stärke
    ''' darkens; (250,10,100) with 20 gives (255,30,120). Alpha is not carried over, so the result
    ''' is always opaque.
    ''' </summary>
    Public Function FarbeHeller(ByVal farbe As Color, ByVal stärke As Integer) As Color
        Dim R As Integer = farbe.R + stärke
        If R > 255 Then R = 255
        If R < 0 Then R = 0
        Dim G As Integer = farbe.G + stärke
        If G > 255 Then G = 255
        If G < 0 Then G = 0
        Dim B As Integer = farbe.B + stärke
        If B > 255 Then B = 255
        If B < 0 Then B = 0
        Return Color.FromArgb(R, G, B)
    End Function

    ''' <summary>
    ''' Writes RegValue as a string value named RegKey under the subkey RegSub of HKEY_CURRENT_USER,
    ''' creating the subkey first when it is missing.
    ''' </summary>
    Public Function RegistrySet(ByVal RegSub As String, ByVal RegKey As String, ByVal RegValue As String) As Boolean
        '-> Registry.vb

        'Return True = Key OK
        'Return False = Key fehlerhaft

        'Schreiben von KeyValuar
        'RegSub z.B.  SOFTWARE\\Microsoft\\WireLesslan
        'RegKey z.B.  MeinApplicationName
        'RegValue z.B.  Berlin

        Dim RKey As RegistryKey
        RKey = Registry.CurrentUser

        'Program Settings anlage falls nicht vorhanden oder öffnen falls vorhanden
        RKey = RKey.OpenSubKey(RegSub, True)
        ' OpenSubKey with write access returns Nothing for a missing subkey; CreateSubKey then
        ' creates the whole path.
        If RKey Is Nothing Then
            RKey = Registry.CurrentUser.CreateSubKey(RegSub)
        End If

        'Keys speichern falls Regestry i.O. ist
        If Not RKey Is Nothing Then
            'Regkey anlagen und Wert speichern
            RKey.SetValue(RegKey, RegValue)
        Else
            ' Reached only when CreateSubKey returned Nothing as well; exceptions from the
            ' registry calls are not caught in this function.
            Return False
        End If

        'Reg schliessen
        RKey.Close()

        Return True

    End Function

    ''' <summary>
    ''' Removes the value named RegKey from the subkey RegSub of HKEY_CURRENT_USER; returns False
    ''' when the subkey does not exist or DeleteValue throws, for example because no value of that
    ''' name exists.
    ''' </summary>
    Public Function RegistryDelete(ByVal RegSub As String, ByVal RegKey As String, ByVal RegValue As String) As Boolean
        '-> Registry.vb

        'Löschen eines KeyValuar
        'RegSub z.B.  SOFTWARE\\Microsoft\\WireLesslan
        'RegKey z.B.  MeinApplicationName
        'RegValue z.B.  Berlin

        'Program Settings löschen

        Dim RKey As RegistryKey
        RKey = Registry.CurrentUser

        'Program Settings anlage falls nicht vorhanden oder öffnen falls vorhanden
        RKey = RKey.OpenSubKey(RegSub, True)
        If RKey Is Nothing Then
            Return False
        End If

        'Keys speichern falls Regestry i.O. ist
        If Not RKey Is Nothing Then
            'Regkey anlagen und Wert speichern
            Try
                RKey.DeleteValue(RegKey)
            Catch
                Return False
            Finally
                ' Runs on both paths, so the key is closed even when the Catch returns False.
                RKey.Close()
            End Try

        End If

        Return True

    End Function

    Public Sub MailSendenEasy(ByVal nach As String, ByVal Betreff As String, ByVal Text As String)
        'Standardmailprogramm starten, wenn korekter Eintrag vorhanden ist
        Try
            ' Hands a mailto URI to the shell, which opens the default mail program with address,
            ' subject and body filled in; the parts are concatenated without encoding, so
            ' characters such as & or ? in them change how the URI is split. A failure to start is
            ' ignored.
            System.Diagnostics.Process.Start("mailto:" & nach & "?subject=" & Betreff & "&body=" & Text)
        Catch
            ' Mail wurde nicht korrekt gesendet
        End Try
    End Sub

    ''' <summary>
    ''' Appends an entry to Fehler.log in the folder held by sf.PfadProgramm: a header of
    ''' Today.ToString and the current time of day, then the text on the next line.
    ''' </summary>
    Public Sub fehlerLog(ByVal text As String)
        'Meldung für Protokolldatei aufbereiten
        text = Today.ToString & " " & Now.TimeOfDay.ToString & vbCrLf & text

        ' Append mode creates the file if missing; WriteLine writes the whole entry as one quoted
        ' string followed by a line break.
        FileOpen(9, sf.PfadProgramm & "\Fehler.log", OpenMode.Append)
        WriteLine(9, text)
        FileClose(9)
    End Sub

    ''' <summary>
    ''' Checks a license key by computing a MACTripleDES over a text built from ReNr, Code, the
    ''' product name, the two-digit major version and a fixed suffix, keyed with bytes of ReNr
    ''' between a fixed prefix and suffix; True only when Key equals the MAC in hex.
    ''' </summary>
    Public Function Lizenz(ByVal ReNr As String, ByVal Key As String, ByVal Code As String) As Boolean

        Dim data As Byte() = Encoding.UTF8.GetBytes("SYDENOR" + ReNr + "Fehlermeldung: ")
        Dim version As String = My.Application.Info.Version.Major.ToString
        ' Pads the major version to two digits: 3 becomes 03 and 12 stays 12, so the hashed text
        ' changes with each major version.
        If Len(version) < 2 Then version = "0" + version
        Dim text As String = ReNr + Code + My.Application.Info.ProductName + version + "omkh"
        Dim Pass As Byte() = Encoding.UTF8.GetBytes(text)

        Dim oHMACMD5 As New MACTripleDES(data)
        Dim hash() As Byte = oHMACMD5.ComputeHash(Pass)

        ' The comparison is case-sensitive: BitConverter.ToString yields uppercase hex pairs
        ' separated by dashes, which are removed, so Key must be the uppercase 16-character form
        ' of the 8-byte MAC.
        If Key = BitConverter.ToString(hash).Replace("-", "") Then
            Return True
        End If

        Return False

    End Function

    Public Function nachkommaGleichNull(ByVal zahl As Single) As Boolean
        ' Int rounds down, so the remainder is zero only for whole numbers: 3.0 gives True, 3.25
        ' leaves 0.25 and gives False, and -2.5 leaves 0.5 and gives False.
        Dim rest As Single = zahl - Int(zahl)

        If rest = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns a new 24-bit RGB copy of image scaled to the largest size that fits in rec with the
    ''' same aspect ratio; a smaller image is scaled up too, and transparency is lost in the 24-bit
    ''' format. The input image stays with the caller.
    ''' </summary>
    Public Function bildVerkleinern(ByVal image As Bitmap, ByVal rec As RectangleF) As Bitmap
        '(Bitmap rec) scannedImage verkleinern
        Dim k24bit As Bitmap

        Dim verhaeltnis As Single = image.Width / image.Height

        'Frage: Passt die Breite?
        Dim Hoehe As Single = rec.Width / verhaeltnis

        ' Example: a 400x200 image has ratio 2; for rec 100x100 the height at full width is 50,
        ' which fits, so the result is 100x50; for rec 300x100 it would be 150, too high, so
        ' height 100 and width 200 are used.
        If Hoehe > rec.Height Then
            'nein
            k24bit = New Bitmap(CInt(rec.Height * verhaeltnis), CInt(rec.Height), Imaging.PixelFormat.Format24bppRgb)
            With Graphics.FromImage(k24bit)
                .DrawImage(image, 0, 0, k24bit.Width, k24bit.Height)
                .Dispose()
            End With
            Return k24bit
        End If

        'Passt die Höhe?
        'nein
        k24bit = New Bitmap(CInt(rec.Width), CInt(rec.Width / verhaeltnis), Imaging.PixelFormat.Format24bppRgb)
        With Graphics.FromImage(k24bit)
            .DrawImage(image, 0, 0, k24bit.Width, k24bit.Height)
            .Dispose()
        End With
        Return k24bit

    End Function

    ''' <summary>
    ''' Rounds up for positive values: CInt rounds to the nearest whole number, and if that lies
    ''' below zahl one is added, so 2.3 becomes 2 and then 3, while 2.7 becomes 3 directly.
    ''' </summary>
    Public Function rundeAuf(ByVal zahl As Single) As Integer
        Dim wert As Integer = CInt(zahl)
        If zahl > wert Then
            'Aufrunden
            wert = wert + 1
        End If
        Return wert
    End Function

    Public Function pixelInMillimeter(ByVal pixel As Single, ByVal dpi As Single) As Double
        ' Pixels divided by dots per inch give inches, and times 25.4 give millimetres: 300 pixels
        ' at 300 dpi are 25.4 mm.
        Return pixel / dpi * 25.4
    End Function

    ''' <summary>
    ''' Toggles a text between two forms: if it contains a double quote, every double quote becomes
    ''' Chr(250); otherwise every Chr(250) becomes a double quote. A text containing both keeps its
    ''' Chr(250) characters, and an empty text is returned unchanged.
    ''' </summary>
    Public Function stringSave(ByVal text As String) As String
        If text = "" Then Return text

        If InStr(text, Chr(34)) > 0 Then
            'Zeichen im Text suchen und ersetzen, Zeichen filtern
            text = Replace(text, Chr(34), Chr(250))
        Else
            If InStr(text, Chr(250)) > 0 Then
                'Zeichen im Text suchen und ersetzen, Zeichen filtern
                text = Replace(text, Chr(250), Chr(34))
            End If
        End If

        Return text
    End Function

    ''' <summary>
    ''' Shows FormFehler modally with a message naming the product, its full version, the routine
    ''' given in Ort and the error text in Meldung.
    ''' </summary>
    Public Sub Fehler(ByVal Meldung As String, ByVal Ort As String)

        Dim f1 As New FormFehler

        f1.TextBox1.Text = "In " + My.Application.Info.ProductName + " Version " & _
            My.Application.Info.Version.ToString + " trat ein Fehler auf:" + _
            vbCrLf + vbCrLf + "Routine: " + Ort + vbCrLf + vbCrLf + _
            "Fehlermeldung:" + vbCrLf + Meldung

        f1.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reads a column of a DataRow as a string: DBNull yields an empty string, and any exception,
    ''' such as an unknown column name, yields the text Lesefehler, which callers cannot tell apart
    ''' from a stored value of the same text.
    ''' </summary>
    Public Function GetRow(ByVal row As DataRow, ByVal item As String) As String
        'Lesefehler im Datarow abfangen

        Try
            If IsDBNull(row.Item(item)) Then
                'keine Daten
                Return ""
            Else
                'Lesen OK
                Return row.Item(item)
            End If

        Catch ex As Exception
            Return "Lesefehler"
        End Try

    End Function

    ''' <summary>
    ''' Shows FrmFreischalten modally with the product name and major version from the application
    ''' info in its label, and returns True only when the dialog ends with DialogResult.OK.
    ''' </summary>
    Public Function Freischalten(ByVal Programmname As String, ByVal Programmversion As String) As Boolean

        Dim FreischaltForm As New FrmFreischalten
        FreischaltForm.Label1.Text = My.Application.Info.ProductName + "  Version " + _
            My.Application.Info.Version.Major.ToString

        'Programm freischalten FrmFreischaltung
        Return FreischaltForm.ShowDialog() = DialogResult.OK

    End Function

    ''' <summary>
    ''' Stores Preis and Programmname in sf's properties, then shows FrmOrder1 modally.
    ''' </summary>
    Public Sub ShowPreisübersicht(ByVal Programmname As String, ByVal Preis As Single)

        sf.preis = Preis
        sf.ProgrammName = Programmname
        Dim Preisuebersicht As New FrmOrder1

        'Preisübersicht anzeigen
        Preisuebersicht.ShowDialog()

    End Sub

    ''' <summary>
    ''' Same order of steps as ShowPreisübersicht, with FrmOrder2.
    ''' </summary>
    Public Sub ShowBestellformular(ByVal Programmname As String, ByVal Preis As Single)

        sf.preis = Preis
        sf.ProgrammName = Programmname
        Dim Bestellformular As New FrmOrder2

        'Bestellformular anzeigen
        Bestellformular.ShowDialog()

    End Sub

    ''' <summary>
    ''' Shows FormStart modally and returns once it is closed.
    ''' </summary>
    Public Sub ShowStartfenster()
        Dim Startfenster As New FormStart
        Startfenster.ShowDialog()
    End Sub

    ''' <summary>
    ''' Waits Sekunden seconds while keeping the interface responsive: the loop calls DoEvents until
    ''' the deadline passes, so other event handlers, including ones that call pause again, run
    ''' during the wait. Sekunden has no declared type and is converted when passed to AddSeconds.
    ''' </summary>
    Public Sub pause(ByVal Sekunden)
        Dim warten As DateTime = Now.AddSeconds(Sekunden)
        Do Until warten <= Now()
            My.Application.DoEvents() 'solange darf das Programm etwas anders machen
        Loop
    End Sub

#End Region

End Class
