''' <summary>
''' Gives the form class frminfo no members; its body is empty.
''' </summary>
Public Class frminfo

End Class
