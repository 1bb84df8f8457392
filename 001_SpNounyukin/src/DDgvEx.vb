''' <summary>
''' A DgvEx grid with DoubleBuffered switched on in its constructor.
''' </summary>
Public Class DDgvEx
    Inherits DgvEx

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

End Class
