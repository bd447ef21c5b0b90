' Holds a graph's background colour, border flag and floating-point size. Each property reads or
' writes its backing field directly, with no checks or side effects. The class is marked
' serializable, so the standard .NET serializers can save and restore these three values.
Namespace Interaction
<Serializable()> _
Public Class InteractionGraph

#Region " Declarations "

#Region " Members "

    Private backColor_ As Color
    Private border_ As Boolean
    ''' <summary>
    ''' SizeF stores width and height as Single values.
    ''' </summary>
    Private size_ As SizeF

#End Region

#Region " Properties "

    Public Property [BackColor]() As Color
        Get
            Return backColor_
        End Get
        Set(ByVal Value As Color)
            backColor_ = Value
        End Set
    End Property

    Public Property [Border]() As Boolean
        Get
            Return border_
        End Get
        Set(ByVal Value As Boolean)
            border_ = Value
        End Set
    End Property

    Public Property [Size]() As SizeF
        Get
            Return size_
        End Get
        Set(ByVal Value As SizeF)
            size_ = Value
        End Set
    End Property

#End Region

#End Region

End Class
End Namespace
