''' <summary>
''' Gives the form class frmsettings no members; its body is empty.
''' </summary>
Public Class frmsettings

End Class
