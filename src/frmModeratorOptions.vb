Namespace Interaction
Public Class frmModeratorOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub
#End Region

    Private Sub frmModeratorOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As String

        ' ModeratorIndex must point at a valid Var entry before this form loads.
        str = "The moderator '" & Var(ModeratorIndex).Name & "' appears to be a categorical variable containing " & Var(ModeratorIndex).UniqueValues.Length & " unique values." & vbCrLf & vbCrLf & "If you would like to use some or all of these values to draw your interaction graph, click 'Categorical' below." & vbCrLf & vbCrLf & "If you would rather treat '" & Var(ModeratorIndex).Name & "' as a continuous variable, click 'Continuous'."
        lblMsg.Text = str
    End Sub

    ''' <summary>
    ''' The form has no control box, so these two buttons are the only way to close it. UseCategories is
    ''' True for Categorical and False for Continuous.
    ''' </summary>
    Private Sub btnCategorical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCategorical.Click
        UseCategories = True
        Me.Close()
    End Sub

    Private Sub btnContinuous_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinuous.Click
        UseCategories = False
        Me.Close()
    End Sub
End Class
End Namespace
