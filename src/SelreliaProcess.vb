''' <summary>
''' Holds the game's Process that launch_pop started.
''' </summary>
Public Class SelreliaProcess
    Private ReadOnly GameProcess As Process

    Public Sub New(ByVal GameProcess As Process)
        Me.GameProcess = GameProcess
    End Sub
End Class
