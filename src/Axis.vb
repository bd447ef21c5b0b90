' Holds the settings for one chart axis as plain properties over private fields, with no drawing
' or calculation of its own. Each property reads or writes its field directly, so values are kept
' exactly as given: no setter checks range, order or Nothing. The class is marked Serializable, so
' every field, fonts and size included, belongs to a serialized instance.
Namespace Interaction
<Serializable()> _
Public Class Axis

  ''' <summary>
  ''' Nothing until assigned, like ScaleFont and Text.
  ''' </summary>
  Private font_ As System.Drawing.Font
  ''' <summary>
  ''' Double lets fractional ranges such as 0 to 1 in steps of 0.25 be stored without rounding;
  ''' nothing requires ScaleMin below ScaleMax or a nonzero increment.
  ''' </summary>
  Private scaleMax_, scaleMin_, scaleIncrement_ As Double
  Private scaleNumberOfDecimals_ As Integer
  Private scaleFont_ As System.Drawing.Font
  ''' <summary>
  ''' Unlike the scale bounds, these two are whole numbers.
  ''' </summary>
  Private scaleMinLoc_, scaleMaxLoc_ As Integer
  Private text_ As String
  Private size_ As System.Drawing.SizeF
  ''' <summary>
  ''' Starts False, the Boolean default, so a new Axis reports Visible as False until set.
  ''' </summary>
  Private visibile_ As Boolean

  Public Property Font() As System.Drawing.Font
    Get
      Return font_
    End Get
    Set(ByVal Value As System.Drawing.Font)
      font_ = Value
    End Set
  End Property

  Public Property ScaleMax() As Double
    Get
      Return scaleMax_
    End Get
    Set(ByVal Value As Double)
      scaleMax_ = Value
    End Set
  End Property

  Public Property ScaleMin() As Double
    Get
      Return scaleMin_
    End Get
    Set(ByVal Value As Double)
      scaleMin_ = Value
    End Set
  End Property

  Public Property ScaleIncrement() As Double
    Get
      Return scaleIncrement_
    End Get
    Set(ByVal Value As Double)
      scaleIncrement_ = Value
    End Set
  End Property

  Public Property ScaleNumberOfDecimals() As Integer
    Get
      Return scaleNumberOfDecimals_
    End Get
    Set(ByVal Value As Integer)
      scaleNumberOfDecimals_ = Value
    End Set
  End Property

  Public Property ScaleFont() As System.Drawing.Font
    Get
      Return scaleFont_
    End Get
    Set(ByVal Value As System.Drawing.Font)
      scaleFont_ = Value
    End Set
  End Property

  Public Property ScaleMinLoc() As Integer
    Get
      Return scaleMinLoc_
    End Get
    Set(ByVal Value As Integer)
      scaleMinLoc_ = Value
    End Set
  End Property

  Public Property ScaleMaxLoc() As Integer
    Get
      Return scaleMaxLoc_
    End Get
    Set(ByVal Value As Integer)
      scaleMaxLoc_ = Value
    End Set
  End Property

  Public Property Text() As String
    Get
      Return text_
    End Get
    Set(ByVal Value As String)
      text_ = Value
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

  Public Property Visible() As Boolean
    Get
      Return visibile_
    End Get
    Set(ByVal Value As Boolean)
      visibile_ = Value
    End Set
  End Property

End Class
End Namespace
