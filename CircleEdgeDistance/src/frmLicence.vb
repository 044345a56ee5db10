''' <summary>
''' Adds no members or behaviour of its own; the class body is empty.
''' </summary>
Public Class frmLicence

End Class
