''' <summary>
''' Holds one advertisement entry as plain get/set properties: a title, a body text, a link text, an
''' image file name and an Image. ClassSF's constructor creates six of these, each with an empty
''' file name and a resource image, and adds them to its ListWerbung list; no property checks or
''' changes its value.
''' </summary>
Public Class ClassWerbung
#Region "Feld"
    Private m_Text As String
    Private m_Link As String
    Private m_Titel As String
    Private m_Bilddatei As String
    Private m_Bild As Image
#End Region

#Region "Property"
    Public Property Text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
        End Set
    End Property

    Public Property Link() As String
        Get
            Return m_Link
        End Get
        Set(ByVal Value As String)
            m_Link = Value
        End Set
    End Property

    Public Property Titel() As String
        Get
            Return m_Titel
        End Get
        Set(ByVal Value As String)
            m_Titel = Value
        End Set
    End Property

    Public Property Bilddatei() As String
        Get
            Return m_Bilddatei
        End Get
        Set(ByVal Value As String)
            m_Bilddatei = Value
        End Set
    End Property

    Public Property Bild() As Image
        Get
            Return m_Bild
        End Get
        Set(ByVal Value As Image)
            m_Bild = Value
        End Set
    End Property

#End Region

End Class
