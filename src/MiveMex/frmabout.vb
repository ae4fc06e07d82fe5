''' <summary>
''' Gives the form class frmabout no members; its body is empty.
''' </summary>
Public Class frmabout

End Class
