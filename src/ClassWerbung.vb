Public Class ClassWerbung
#Region "Feld"
    Private s1 As String
    Private s2 As String
    Private s3 As String
    Private s4 As String
    Private img1 As Image
#End Region

#Region "Property"
    Public Property Text() As String
        Get
            Return s1
        End Get
        Set(ByVal Value As String)
            s1 = Value
        End Set
    End Property

    Public Property Link() As String
        Get
            Return s2
        End Get
        Set(ByVal Value As String)
            s2 = Value
        End Set
    End Property

    Public Property Titel() As String
        Get
            Return s3
        End Get
        Set(ByVal Value As String)
            s3 = Value
        End Set
    End Property

    Public Property Bilddatei() As String
        Get
            Return s4
        End Get
        Set(ByVal Value As String)
            s4 = Value
        End Set
    End Property

    Public Property Bild() As Image
        Get
            Return img1
        End Get
        Set(ByVal Value As Image)
            img1 = Value
        End Set
    End Property

#End Region

End Class
