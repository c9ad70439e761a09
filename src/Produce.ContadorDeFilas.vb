Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row counter of the component grid, shared by the production loops.
    ''' </summary>
    Dim io As Integer

End Class
