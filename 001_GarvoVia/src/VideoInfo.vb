' A plain data holder for one video. Each property reads or writes one private field with no
' checks, so any value, Nothing included, is stored as given and read back unchanged. No property
' changes another, so setting VideoImageUrl does not fill VideoImage.
Imports System.Drawing
'视频信息类
''' <summary>
''' Holds one video's details. Every string field starts as "" rather than Nothing, and ExtName
''' starts as "flv", so readers get those values until a caller sets them.
''' </summary>
Public Class VideoInfo
    ''' <summary>
    ''' Backs VideoUrl. The field name differs from the property's, so search by the property when
    ''' tracing uses.
    ''' </summary>
    Private _Url As String = ""
    Private _Title As String = ""
    Private _ImageUrl As String = ""
    ''' <summary>
    ''' The only field that starts as Nothing. Callers must check VideoImage before using it.
    ''' </summary>
    Private _Image As Image = Nothing
    Private _FlvUrl As String = ""
    ''' <summary>
    ''' Free text. No fixed set of values is enforced here.
    ''' </summary>
    Private _Status As String = ""
    ''' <summary>
    ''' Backs ExtName. Only the capital letter differs from the property name.
    ''' </summary>
    Private _Extname As String = "flv"

    Public Property ExtName As String
        Get
            Return _Extname
        End Get
        Set(value As String)
            Try
                _Extname = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property Status As String
        Get
            Return _Status
        End Get
        Set(value As String)
            Try
                _Status = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property VideoUrl As String
        Get
            Return _Url
        End Get
        Set(value As String)
            Try
                _Url = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property VideoTitle As String
        Get
            Return _Title
        End Get
        Set(value As String)
            Try
                _Title = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property VideoFlvUrl As String
        Get
            Return _FlvUrl
        End Get
        Set(value As String)
            Try
                _FlvUrl = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property VideoImage As Image
        Get
            Return _Image
        End Get
        Set(value As Image)
            Try
                _Image = value
            Catch ex As Exception

            End Try
        End Set
    End Property
    Public Property VideoImageUrl As String
        Get
            Return _ImageUrl
        End Get
        Set(value As String)
            Try
                _ImageUrl = value
            Catch ex As Exception

            End Try
        End Set
    End Property
End Class
