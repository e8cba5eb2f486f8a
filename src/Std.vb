''' <summary>
''' The host's side of the add-in's Std: the stop flag that the add-in's Std.StopFlag hands on.
''' </summary>
Public Class Std
    Public Shared e___StopFlag As Boolean
End Class
