' A RadioButton subclass that holds two ContentAlignment values and a checked/unchecked image
' pair, and turns on double buffering and auto-size when it is created. The four properties only
' store and return their backing fields; none of the code here reads them back to draw anything.
Imports System.ComponentModel
Public Class RadioButtonWithImage
    Inherits RadioButton


#Region "Properties"
    Private _StyleImageAligns As ContentAlignment = ContentAlignment.MiddleLeft

    ''' <summary>
    ''' DefaultValue tells the designer that MiddleLeft needs no serialization and is the reset
    ''' value, so it must stay equal to the field initializer above or reset and saved values will
    ''' disagree.
    ''' </summary>
    <DefaultValue(ContentAlignment.MiddleLeft)> _
    Public Property StyleImageAligns() As ContentAlignment
        Get
            Return _StyleImageAligns
        End Get
        Set(ByVal value As ContentAlignment)
            _StyleImageAligns = value
        End Set
    End Property

    Private _StyleImageHoverAligns As ContentAlignment = ContentAlignment.MiddleLeft

    ''' <summary>
    ''' Same pairing as StyleImageAligns: the attribute and the initializer on
    ''' _StyleImageHoverAligns must both stay MiddleLeft.
    ''' </summary>
    <DefaultValue(ContentAlignment.MiddleLeft)> _
    Public Property StyleImageHoverAligns() As ContentAlignment
        Get
            Return _StyleImageHoverAligns
        End Get
        Set(ByVal value As ContentAlignment)
            _StyleImageHoverAligns = value
        End Set
    End Property


    Private _StyleCheckImage As Image
    Public Property StyleCheckImage() As Image
        Get
            Return _StyleCheckImage
        End Get
        Set(ByVal value As Image)
            _StyleCheckImage = value
        End Set
    End Property


    Private _StyleUnCheckImage As Image
    Public Property StyleUnCheckImage() As Image
        Get
            Return _StyleUnCheckImage
        End Get
        Set(ByVal value As Image)
            _StyleUnCheckImage = value
        End Set
    End Property

#End Region

#Region "Events"
   
#End Region

#Region "Functions"

    ''' <summary>
    ''' DoubleBuffered paints off-screen first to reduce flicker, and AutoSize lets the control size
    ''' itself to its content.
    ''' </summary>
    Public Sub New()
        Me.DoubleBuffered = True
        Me.AutoSize = True
    End Sub

  
#End Region

End Class
