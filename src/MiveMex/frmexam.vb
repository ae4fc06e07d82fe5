''' <summary>
''' Gives the form class frmexam no members; its body is empty.
''' </summary>
Public Class frmexam

End Class
