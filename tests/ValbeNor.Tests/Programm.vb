Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test on one STA thread, the thread of the program's default forms, starts the
''' program there once as it starts (FormMain's Load on a temporary picture folder), and answers
''' the modal windows that the code opens. A window that no test expects fails the test.
''' </summary>
Friend Module Programm
    Private ReadOnly Aufträge As New BlockingCollection(Of Action)
    Private ReadOnly Antworten As New Queue(Of Action(Of Form))
    Private ReadOnly Beantwortet As New List(Of Form)
    Private Unerwartet As String = ""
    Public Bilderordner As String
    Public StartWerbung As String
    Public StartOrdner As String

    ReadOnly Property Haupt() As FormMain
        Get
            Return Global.ValbeNor.My.MyProject.Forms.FormMain
        End Get
    End Property

    ReadOnly Property Einstellungen() As Global.ValbeNor.My.MySettings
        Get
            Return Global.ValbeNor.My.MySettings.Default
        End Get
    End Property

    Sub Ausführen(ByVal aktion As Action)
        SyncLock Aufträge
            If Bilderordner Is Nothing Then
                Bilderordner = Path.Combine(Path.GetTempPath(), "valbenor-" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(Bilderordner)
                Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", Bilderordner)
                ' The settings that a test saves go into this run's own user.config.
                Environment.SetEnvironmentVariable("XDG_DATA_HOME", Bilderordner & "-daten")
                Dim faden As New Thread(Sub()
                                            For Each auftrag As Action In Aufträge.GetConsumingEnumerable()
                                                auftrag()
                                            Next
                                        End Sub)
                faden.SetApartmentState(ApartmentState.STA)
                faden.IsBackground = True
                faden.Start()
                Ausführen(AddressOf Starten)
            End If
        End SyncLock
        Dim fehler As ExceptionDispatchInfo = Nothing
        Using fertig As New ManualResetEventSlim()
            Aufträge.Add(Sub()
                             Try
                                 aktion()
                                 Warten()
                                 Assert.True(Unerwartet = "", "Unerwartetes Fenster: " & Unerwartet)
                                 Assert.True(Antworten.Count = 0, "Ein erwartetes Fenster ging nicht auf.")
                             Catch ex As Exception
                                 fehler = ExceptionDispatchInfo.Capture(ex)
                             End Try
                             Unerwartet = ""
                             Antworten.Clear()
                             fertig.Set()
                         End Sub)
            fertig.Wait()
        End Using
        If fehler IsNot Nothing Then fehler.Throw()
    End Sub

    Private Sub Starten()
        Dim uhr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler uhr.Tick, AddressOf Beantworten
        uhr.Start()
        Einstellungen.WartezeitStartfenster = 1
        ' The start window closes itself.
        Antworte(Sub(f) Assert.IsType(Of FormStart)(f))
        Haupt.Show()
        StartWerbung = Haupt.LabelWerbungTitel.Text
        StartOrdner = db.Pfad
    End Sub

    ''' <summary>The next modal window that opens is handed to antwort.</summary>
    Sub Antworte(ByVal antwort As Action(Of Form))
        Antworten.Enqueue(antwort)
    End Sub

    Private Sub Beantworten(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal And f.Visible And Not Beantwortet.Contains(f) Then
                Beantwortet.Add(f)
                If Antworten.Count > 0 Then
                    Antworten.Dequeue()(f)
                Else
                    Unerwartet &= f.GetType().Name & " " & Texte(f) & vbCrLf
                    f.Close()
                End If
                Exit For
            End If
        Next
    End Sub

    Private Function Texte(ByVal c As Control) As String
        Texte = c.Text
        For Each kind As Control In c.Controls
            Texte &= " | " & Texte(kind)
        Next
    End Function

    ''' <summary>Lets the program's background loading and saving finish.</summary>
    Sub Warten()
        Do While Haupt.BackgroundWorkerLaden.IsBusy Or Haupt.BackgroundWorkerSpeichern.IsBusy
            Application.DoEvents()
        Loop
        Application.DoEvents()
    End Sub

    ''' <summary>Raises an event of a control as the user's action would, through OnEreignis.</summary>
    Sub Auslösen(ByVal ziel As Object, ByVal ereignis As String, ByVal e As EventArgs)
        ziel.GetType().GetMethod("On" & ereignis, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {e.GetType()}, Nothing).Invoke(ziel, {e})
    End Sub

    Function NeuerOrdner(ByVal name As String) As String
        NeuerOrdner = Path.Combine(Bilderordner, name)
        Directory.CreateDirectory(NeuerOrdner)
    End Function

    ''' <summary>Writes a JPEG of the given size and returns its path.</summary>
    Function NeuesBild(ByVal ordner As String, ByVal name As String, Optional ByVal breite As Integer = 30, Optional ByVal höhe As Integer = 20) As String
        NeuesBild = Path.Combine(ordner, name)
        Using bmp As New Bitmap(breite, höhe)
            Graphics.FromImage(bmp).Clear(Color.SteelBlue)
            bmp.Save(NeuesBild, Imaging.ImageFormat.Jpeg)
        End Using
    End Function
End Module
