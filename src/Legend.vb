' Holds a legend's title text and font, its item font, its item texts, its size, its visibility
' and its integer X and Y position. The item texts sit in one array that SetItemTextArraySize
' allocates, copying the array's length into ItemCount. The default indexed property then reads or
' writes one entry of that array. All the other properties just store and return their fields.
Namespace Interaction
<Serializable()> _
Public Class Legend

#Region " Declarations "

#Region " Members "

    Private itemFont_ As Font
    Private titleText_ As String
    Private titleFont_ As Font

#Region " Item members "

    ''' <summary>
    ''' This array stays Nothing until SetItemTextArraySize runs, so reading or writing an item
    ''' before then throws.
    ''' </summary>
    Private itemText_() As String
    Private itemCount_ As Integer

#End Region

    Private size_ As SizeF
    Private visible_ As Boolean
    Private x_, y_ As Integer

#End Region

#Region " Properties "

#Region " Item properties "

    Property [ItemFont]() As Font
        Get
            Return itemFont_
        End Get
        Set(ByVal Value As Font)
            itemFont_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Because this is the default property, legend(0) gets or sets the text of the first item.
    ''' </summary>
    Default Property [ItemText](ByVal Index As Integer) As String
        Get
            Return itemText_(Index)
        End Get
        Set(ByVal Value As String)
            itemText_(Index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting ItemCount directly leaves the text array's length as it is.
    ''' </summary>
    Property [ItemCount]() As Integer
        Get
            Return itemCount_
        End Get
        Set(ByVal Value As Integer)
            itemCount_ = Value
        End Set
    End Property

#End Region

#Region " Legend properties "

    Property [Size]() As SizeF
        Get
            Return size_
        End Get
        Set(ByVal Value As SizeF)
            size_ = Value
        End Set
    End Property

    Property [TitleFont]() As Font
        Get
            Return titleFont_
        End Get
        Set(ByVal Value As Font)
            titleFont_ = Value
        End Set
    End Property

    Property [TitleText]() As String
        Get
            Return titleText_
        End Get
        Set(ByVal Value As String)
            titleText_ = Value
        End Set
    End Property

    Property [Visible]() As Boolean
        Get
            Return visible_
        End Get
        Set(ByVal Value As Boolean)
            visible_ = Value
        End Set
    End Property

    Property [X]() As Integer
        Get
            Return x_
        End Get
        Set(ByVal Value As Integer)
            x_ = Value
        End Set
    End Property

    Property [Y]() As Integer
        Get
            Return y_
        End Get
        Set(ByVal Value As Integer)
            y_ = Value
        End Set
    End Property

#End Region

#End Region

#End Region

#Region " Methods "

#Region " Item methods "

    ''' <summary>
    ''' Sets the item text array size to define the number of legend items.
    ''' </summary>
    ''' <param name="NewSize">The new size of the item text array</param>
    Public Sub SetItemTextArraySize(ByVal NewSize As Integer)

        ' Without Preserve, the old texts are dropped and every entry becomes Nothing. NewSize 4
        ' gives indices 0 to 3.
        ReDim itemText_(NewSize - 1)

        ' This matches ItemCount to the new array length, through the property setter.
        ItemCount = NewSize

    End Sub

#End Region

#End Region

End Class
End Namespace
