''' <summary>
''' Form whose constructor hands itself to ar before InitializeComponent creates its controls.
''' </summary>
Public Class AdvMarkingFrm

    Public Sub New()
        ar(Me)
        InitializeComponent()
    End Sub

End Class
