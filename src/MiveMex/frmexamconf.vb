''' <summary>
''' Gives the form class frmexamconf no members; its body is empty.
''' </summary>
Public Class frmexamconf

End Class
