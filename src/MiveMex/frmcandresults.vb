''' <summary>
''' Gives the form class frmcandresults no members; its body is empty.
''' </summary>
Public Class frmcandresults

End Class
