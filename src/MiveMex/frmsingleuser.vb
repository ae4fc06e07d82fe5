''' <summary>
''' Gives the form class frmsingleuser no members; its body is empty.
''' </summary>
Public Class frmsingleuser

End Class
