' Stores one data column per Variable: each case is kept as a number with a parallel z-score slot,
' and separately as a string. Summary statistics such as mean, standard deviation, min, max and
' sum are stored by callers through plain properties and are not computed here. The case count and
' variable count are shared by every instance. StatisticalOutput and Title are serializable
' holders for output text and for a caption's font, text, size and visibility. Name lookup
' searches Var, or VarTemp while Var is Nothing.
Imports System
Imports System.Math
Imports System.Array
Imports Microsoft.VisualBasic.ControlChars

Namespace Interaction
    ''' <summary>
    ''' Marked Serializable so an instance can pass through .NET serialization; its only state is
    ''' one string.
    ''' </summary>
    <Serializable()> Public Class StatisticalOutput
        Private text_ As String
        Public Property Text() As String
            Get
                Return text_
            End Get
            Set(ByVal Value As String)
                text_ = Value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The fields are set independently through the properties below, with no checks and no
    ''' defaults beyond the type defaults.
    ''' </summary>
    <Serializable()> Public Class Title
        Private font_ As Font
        Private text_ As String
        Private size_ As SizeF
        Private visibile_ As Boolean

        Public Property Font() As Font
            Get
                Return font_
            End Get
            Set(ByVal Value As Font)
                font_ = Value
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

        Public Property Size() As SizeF
            Get
                Return size_
            End Get
            Set(ByVal Value As SizeF)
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

    Public Class Variable
        ''' <summary>
        ''' Measure stores a Byte, so these members are converted when assigned: Dichotomous is 0,
        ''' Scale is 1 and Continuous is 2.
        ''' </summary>
        Enum Measures
            Dichotomous
            Scale
            Continuous
        End Enum

        ''' <summary>
        ''' Each member's value is its signed count of standard deviations from the mean. For
        ''' example, PlusTwoStandardDeviations is 2, so with Mean 10 and StandardDeviation 3 it
        ''' corresponds to 10 + 2 * 3 = 16.
        ''' </summary>
        Enum Levels
            PlusThreeStandardDeviations = +3
            PlusTwoStandardDeviations = +2
            PlusOneStandardDeviation = +1
            Mean = 0
            MinusOneStandardDeviation = -1
            MinusTwoStandardDeviations = -2
            MinusThreeStandardDeviations = -3
        End Enum

        ''' <summary>
        ''' Type stores a Byte, so Numeric maps to 0 and Text to 1.
        ''' </summary>
        Enum Types
            Numeric
            Text
        End Enum

        Private name_ As String
        Private type_ As Byte
        Private measure_ As Byte
        Private comparisonCategory_ As Double
        ''' <summary>
        ''' The property hands out and accepts this array reference itself, so a caller changing an
        ''' element changes this variable's data.
        ''' </summary>
        Private uniqueValues_() As Double
        Private regressionLevelValues_() As Double
        ''' <summary>
        ''' caseNumeric_ and caseZ_ are always resized together in SetCaseNumericArraySize, so a
        ''' case index valid for one is valid for the other.
        ''' </summary>
        Private caseNumeric_() As Double
        Private caseZ_() As Double
        Private caseString_() As String
        Private mean_ As Double
        Private standardDeviation_ As Double
        Private min_ As Double
        Private max_ As Double
        Private sum_ As Double
        ''' <summary>
        ''' Shared fields hold one value for the whole program, not per variable, so setting them
        ''' through any path affects every Variable.
        ''' </summary>
        Private Shared numberOfCases_ As Integer
        Private Shared numberOfVariables_ As Integer

        ''' <summary>
        ''' Sizes all three case arrays before any indexed property can be used. A size of 0
        ''' produces an empty array (bounds 0 To -1), and a negative size throws.
        ''' </summary>
        Public Sub New(ByVal NameIn As String, ByVal TypeIn As Byte, ByVal CaseNumericArraySize As Integer, ByVal CaseStringArraySize As Integer)
            Name = NameIn
            Type = TypeIn
            SetCaseNumericArraySize(CaseNumericArraySize)
            SetCaseStringArraySize(CaseStringArraySize)
        End Sub

        Property Name() As String
            Get
                Return name_
            End Get
            Set(ByVal Value As String)
                name_ = Value
            End Set
        End Property

        Property Type() As Byte
            Get
                Return type_
            End Get
            Set(ByVal Value As Byte)
                type_ = Value
            End Set
        End Property

        Property Measure() As Byte
            Get
                Return measure_
            End Get
            Set(ByVal Value As Byte)
                measure_ = Value
            End Set
        End Property

        Property ComparisonCategory() As Double
            Get
                Return comparisonCategory_
            End Get
            Set(ByVal Value As Double)
                comparisonCategory_ = Value
            End Set
        End Property

        Public Property UniqueValues() As Double()
            Get
                Return uniqueValues_
            End Get
            Set(ByVal Value() As Double)
                uniqueValues_ = Value
            End Set
        End Property

        Public Property RegressionLevelValues() As Double()
            Get
                Return regressionLevelValues_
            End Get
            Set(ByVal Value() As Double)
                regressionLevelValues_ = Value
            End Set
        End Property

        ''' <summary>
        ''' As the Default property, v(i) reads or writes caseNumeric_(i); an index outside 0 to
        ''' size-1 raises IndexOutOfRangeException.
        ''' </summary>
        Default Property CaseNumeric(ByVal Index As Integer) As Double
            Get
                Return caseNumeric_(Index)
            End Get
            Set(ByVal Value As Double)
                caseNumeric_(Index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes the z-score slot for the same case index as CaseNumeric; this class
        ''' stores the value but never derives it.
        ''' </summary>
        Property CaseZ(ByVal Index As Integer) As Double
            Get
                Return caseZ_(Index)
            End Get
            Set(ByVal Value As Double)
                caseZ_(Index) = Value
            End Set
        End Property

        Property CaseString(ByVal Index As Integer) As String
            Get
                Return caseString_(Index)
            End Get
            Set(ByVal Value As String)
                caseString_(Index) = Value
            End Set
        End Property

        ''' <summary>
        ''' These statistics are plain stored values, so they go stale if case values change and are
        ''' not recomputed.
        ''' </summary>
        Public Property Mean() As Double
            Get
                Return mean_
            End Get
            Set(ByVal value As Double)
                mean_ = value
            End Set
        End Property

        Public Property StandardDeviation() As Double
            Get
                Return standardDeviation_
            End Get
            Set(ByVal value As Double)
                standardDeviation_ = value
            End Set
        End Property

        Public Property Min() As Double
            Get
                Return min_
            End Get
            Set(ByVal value As Double)
                min_ = value
            End Set
        End Property

        Public Property Max() As Double
            Get
                Return max_
            End Get
            Set(ByVal value As Double)
                max_ = value
            End Set
        End Property

        Public Property Sum() As Double
            Get
                Return sum_
            End Get
            Set(ByVal value As Double)
                sum_ = value
            End Set
        End Property


        Public Shared Property NumberOfCases() As Integer
            Get
                Return numberOfCases_
            End Get
            Set(ByVal Value As Integer)
                numberOfCases_ = Value
            End Set
        End Property

        Public Shared Property NumberOfVariables() As Integer
            Get
                Return numberOfVariables_
            End Get
            Set(ByVal Value As Integer)
                numberOfVariables_ = Value
            End Set
        End Property


        ''' <summary>
        ''' Linear search that returns the first index whose Name equals NameIn under VB string
        ''' equality, or -1 when no name matches. Because the first match wins, a duplicate name
        ''' later in the array is never found.
        ''' </summary>
        Public Shared Function GetVariableIndexFromName(ByVal NameIn As String) As Integer
            Dim index As Integer

            ' The array searched depends only on whether Var is Nothing at call time.
            If Var Is Nothing Then ' in a Filter or Compute string, Var has not been defined yet
                For index = 0 To VarTemp.Length - 1
                    If VarTemp(index).Name = NameIn Then
                        Return index
                    End If
                Next index
            Else
                For index = 0 To Var.Length - 1
                    If Var(index).Name = NameIn Then
                        Return index
                    End If
                Next index
            End If

            Return -1
        End Function

        ''' <summary>
        ''' ReDim without Preserve discards all existing values, so a resize leaves every numeric
        ''' and z entry at 0. For example, NewSize 5 gives indices 0 to 4.
        ''' </summary>
        Public Sub SetCaseNumericArraySize(ByVal NewSize As Integer)
            ReDim caseNumeric_(0 To NewSize - 1)
            ReDim caseZ_(0 To NewSize - 1)
        End Sub

        ''' <summary>
        ''' Sized independently of the numeric arrays, so its length can differ from theirs; a
        ''' resize resets every entry to Nothing.
        ''' </summary>
        Public Sub SetCaseStringArraySize(ByVal NewSize As Integer)
            ReDim caseString_(0 To NewSize - 1)
        End Sub
    End Class
End Namespace
