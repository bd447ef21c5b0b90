' Holds a chart area's background colour, border flag, size and X and Y position as serializable
' properties that read and write private fields directly, with no checks or drawing logic.
Namespace Interaction
<Serializable()> _
Public Class ChartArea

  ''' <summary>
  ''' Color.Empty until assigned.
  ''' </summary>
  Private backColor_ As System.Drawing.Color
  Private border_ As Boolean
  Private size_ As System.Drawing.SizeF
  ''' <summary>
  ''' Size has Single parts, while X and Y are whole numbers.
  ''' </summary>
  Private x_, y_ As Integer

  Public Property BackColor() As System.Drawing.Color
    Get
      Return backColor_
    End Get
    Set(ByVal Value As System.Drawing.Color)
      backColor_ = Value
    End Set
  End Property

  Public Property Border() As Boolean
    Get
      Return border_
    End Get
    Set(ByVal Value As Boolean)
      border_ = Value
    End Set
  End Property

  Public Property Size() As System.Drawing.SizeF
    Get
      Return size_
    End Get
    Set(ByVal Value As System.Drawing.SizeF)
      size_ = Value
    End Set
  End Property

  Public Property X() As Integer
    Get
      Return x_
    End Get
    Set(ByVal Value As Integer)
      x_ = Value
    End Set
  End Property

  Public Property Y() As Integer
    Get
      Return y_
    End Get
    Set(ByVal Value As Integer)
      y_ = Value
    End Set
  End Property

End Class
End Namespace
