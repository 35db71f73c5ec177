' Holds one search result: title, description, link, thumbnail URL and image, and publication
' date. Every text property except Link is trimmed when set and again when read. Link keeps
' exactly what it was given.
Imports System.Drawing

Public Class SearchInfo

    Private _title As String = ""
    Private _desc As String = ""
    Private _link As String = ""
    Private _image As System.Drawing.Image = Nothing
    Private _imageurl As String = ""
    Private _pubdate As String = ""

    Public Property Title() As String
        Get
            Return _title.Trim
        End Get
        Set(ByVal value As String)
            ' Trim is called on the incoming value, so assigning Nothing to Title, Desc, ImageUrl
            ' or PubDate throws NullReferenceException.
            _title = value.Trim
        End Set
    End Property

    Public Property Desc() As String
        Get
            Return _desc.Trim
        End Get
        Set(ByVal value As String)
            _desc = value.Trim
        End Set
    End Property


    Public Property Link() As String
        Get
            Return _link
        End Get
        Set(ByVal value As String)
            _link = value
        End Set
    End Property

    Public Property ImageUrl() As String
        Get
            Return _imageurl.Trim
        End Get
        Set(ByVal value As String)
            _imageurl = value.Trim
        End Set
    End Property
    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal newValue As Image)
            _image = newValue
        End Set
    End Property
    Public Property PubDate() As String
        Get
            Return _pubdate.Trim
        End Get
        Set(ByVal value As String)
            _pubdate = value.Trim
        End Set
    End Property

End Class
