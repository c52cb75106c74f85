Public Class Classbild
    Implements IComparable

    Public Property X() As Short
    Public Property Y() As Short
    Public Property X2() As Short
    Public Property Y2() As Short
    Public Property Breite() As Short
    Public Property Höhe() As Short

    Public Property Titel() As String
    Public Property Key() As String

    Private m_Dateiname As String

    ''' <summary>
    ''' Kept with the platform's separator: file names found on disk come with it, names joined by
    ''' the code with "\", so both compare equal and GDI+ can open them.
    ''' </summary>
    Public Property Dateiname() As String
        Get
            Return m_Dateiname
        End Get
        Set(ByVal value As String)
            m_Dateiname = Replace(value, "\", IO.Path.DirectorySeparatorChar)
        End Set
    End Property

    Public Property Bild() As Image
    Public Property BildJpgByte() As Byte()

    Public Property Datum() As Date

    Public Property DatumGeändert() As Date

    Public Property Checked() As Boolean
    Public Property Ausgeblendet() As Boolean
    Public Property Selektiert() As Boolean
    Public Property Bearbeiten() As Boolean

    Public Sub Clear()
        Me.Dateiname = ""
        Datum = Today()
        Checked = False
        ' Clones share this image object, so disposing it here also affects them.
        If Not IsNothing(Me.Bild) Then Me.Bild.Dispose()
        Me.Bild = Nothing
        Me.Ausgeblendet = False
        Me.Key = ""
        Me.Selektiert = False
        Me.Titel = ""
        Me.X = 0
        Me.X2 = 0
        Me.Y = 0
        Me.Y2 = 0
    End Sub

    Public Function Clone() As Classbild
        Dim neu As New Classbild
        neu.Ausgeblendet = Me.Ausgeblendet
        neu.Bearbeiten = Me.Bearbeiten
        ' Image and byte array are shared with the original, not copied; position, Checked and
        ' Selektiert start reset.
        neu.Bild = Me.Bild
        neu.BildJpgByte = Me.BildJpgByte
        neu.Breite = Me.Breite
        neu.Checked = False
        neu.Dateiname = Me.Dateiname
        neu.Datum = Me.Datum
        neu.DatumGeändert = Me.DatumGeändert
        neu.Höhe = Me.Höhe
        neu.Key = Me.Key
        neu.Selektiert = False
        neu.Titel = Me.Titel
        neu.X = 0
        neu.X2 = 0
        neu.Y = 0
        neu.Y2 = 0
        Return neu
    End Function

    Public Function GetName() As String
        ' Text after the last separator, e.g. "C:\a\b.jpg" gives "b.jpg"; without a separator the
        ' whole name.
        Dim Pos As Integer = InStrRev(Me.Dateiname, IO.Path.DirectorySeparatorChar)
        Return Microsoft.VisualBasic.Right(Me.Dateiname, Len(Me.Dateiname) - Pos)
    End Function

    Public Sub SetKey()
        ' Derived only if no keyword is set; paths in the collection or import folders are
        ' skipped.
        If Me.Key = "" Then
            If InStr(Me.Dateiname, "#SYDENOR-Fotosort#") > 0 Then
                If InStr(Me.Dateiname, "Sammelordner") = 0 And InStr(Me.Dateiname, "Eingelesene Bilder") = 0 Then
                    Dim vorPos As Integer = InStr(Me.Dateiname, "#SYDENOR-Fotosort#")
                    ' Skips the 18 characters of the marker and the separator after it.
                    Me.Key = Right(Me.Dateiname, Len(Me.Dateiname) - vorPos - 18) 'Key extrahieren
                    ' Drops the file name and its separator, then folder levels become
                    ' space-separated keywords, e.g. "Urlaub\Rom" gives "Urlaub Rom".
                    Me.Key = Left(Me.Key, Len(Me.Key) - Len(Me.GetName()) - 1)
                    Me.Key = Replace(Me.Key, IO.Path.DirectorySeparatorChar, " ")
                End If
            End If
        End If
    End Sub

    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        ' Sorts by Datum ascending; obj must be a Classbild.
        Dim anderes As Classbild = CType(obj, Classbild)
        Return Me.Datum.CompareTo(anderes.Datum)
    End Function
End Class
