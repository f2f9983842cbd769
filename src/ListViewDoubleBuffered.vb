''' <summary>
''' ListView that enables double buffering as it is constructed, which reduces flicker when the
''' control redraws.
''' </summary>
Public Class ListViewDoubleBuffered
    Inherits ListView

    Public Sub New()
        MyBase.New()
        DoubleBuffered = True
    End Sub
End Class
