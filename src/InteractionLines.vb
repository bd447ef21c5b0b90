' Keeps a set of lines in parallel arrays, one slot per line, for the x and y bounds, slope,
' intercept, style, colour and width, along with one anti-alias flag shared by all lines.
' SetLineArraySize has to run before any indexed property is used. Until then the arrays are
' Nothing, and any indexed read or write throws. It gives every array the same length and records
' that length in LineCount, so one index picks out the same line in all arrays. Each indexed
' property reads or writes a single slot, and an index past the end throws.
Namespace Interaction
<Serializable()> _
Public Class InteractionLines

#Region " Declarations "

#Region " Members "

#Region " Line members "

    ''' <summary>
    ''' Slot i of each of these arrays describes the same line, so the arrays must keep equal
    ''' lengths.
    ''' </summary>
    Private xMin_(), xMax_(), yMin_(), yMax_(), slope_(), intercept_() As Double
    ''' <summary>
    ''' The parentheses bind only to the name they follow, so lineStyle_ is an Integer array but
    ''' lineCount_ is a single Integer.
    ''' </summary>
    Private lineStyle_(), lineCount_ As Integer
    Private lineColor_() As Color
    Private lineWidth_() As Single

#End Region

#Region " Antialias members "

    Private antiAlias_ As Boolean

#End Region

#End Region

#Region " Properties "

#Region " Line properties "

    Default Property XMin(ByVal Index As Integer) As Double
        Get
            Return xMin_(Index)
        End Get
        Set(ByVal Value As Double)
            xMin_(Index) = Value
        End Set
    End Property

    Property [XMax](ByVal Index As Integer) As Double
        Get
            Return xMax_(Index)
        End Get
        Set(ByVal Value As Double)
            xMax_(Index) = Value
        End Set
    End Property

    Property [YMin](ByVal Index As Integer) As Double
        Get
            Return yMin_(Index)
        End Get
        Set(ByVal Value As Double)
            yMin_(Index) = Value
        End Set
    End Property

    Property [YMax](ByVal Index As Integer) As Double
        Get
            Return yMax_(Index)
        End Get
        Set(ByVal Value As Double)
            yMax_(Index) = Value
        End Set
    End Property

    Property [Slope](ByVal Index As Integer) As Double
        Get
            Return slope_(Index)
        End Get
        Set(ByVal Value As Double)
            slope_(Index) = Value
        End Set
    End Property

    Property [Intercept](ByVal Index As Integer) As Double
        Get
            Return intercept_(Index)
        End Get
        Set(ByVal Value As Double)
            intercept_(Index) = Value
        End Set
    End Property

    Property [LineStyle](ByVal Index As Integer) As Integer
        Get
            Return lineStyle_(Index)
        End Get
        Set(ByVal Value As Integer)
            lineStyle_(Index) = Value
        End Set
    End Property

    Property [LineColor](ByVal Index As Integer) As Color
        Get
            Return lineColor_(Index)
        End Get
        Set(ByVal Value As Color)
            lineColor_(Index) = Value
        End Set
    End Property

    Property [LineWidth](ByVal Index As Integer) As Single
        Get
            Return lineWidth_(Index)
        End Get
        Set(ByVal Value As Single)
            lineWidth_(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Writing LineCount only changes the stored number and leaves the array lengths as they are.
    ''' Only SetLineArraySize resizes the arrays.
    ''' </summary>
    Property [LineCount]() As Integer
        Get
            Return lineCount_
        End Get
        Set(ByVal Value As Integer)
            lineCount_ = Value
        End Set
    End Property

#End Region

#Region " Antialias properties "

    Property [AntiAlias]() As Boolean
        Get
            Return antiAlias_
        End Get
        Set(ByVal Value As Boolean)
            antiAlias_ = Value
        End Set
    End Property

#End Region

#End Region

#End Region

#Region " Methods "

#Region " Line methods "

    ''' <summary>
    ''' Sets the Line array sizes to handle the arrays of Lines.
    ''' </summary>
    ''' <param name="NewSize">The new size of the Line array</param>
    ''' <remarks>This only needs to be called if you want
    ''' to reset all the Line settings.
    ''' </remarks>
    Public Sub SetLineArraySize(ByVal NewSize As Integer)

        ' ReDim without Preserve creates new arrays and drops every earlier value, so numbers
        ' reset to 0 and colours to the default Color. Resizing therefore also clears all lines.
        ' An upper bound of NewSize - 1 gives NewSize slots: NewSize 3 yields indices 0 to 2, and
        ' NewSize 0 gives empty arrays.
        ReDim xMin_(NewSize - 1)
        ReDim xMax_(NewSize - 1)
        ReDim yMin_(NewSize - 1)
        ReDim yMax_(NewSize - 1)
        ReDim slope_(NewSize - 1)
        ReDim intercept_(NewSize - 1)
        ReDim lineStyle_(NewSize - 1)
        ReDim lineColor_(NewSize - 1)
        ReDim lineWidth_(NewSize - 1)

        ' This is set after all nine arrays are reallocated, so LineCount matches their shared
        ' length once the method returns.
        LineCount = NewSize

    End Sub

#End Region

#End Region

End Class
End Namespace
