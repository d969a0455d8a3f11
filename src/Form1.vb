''' <summary>
''' Declares Form1, with no members of its own in this body.
''' </summary>
Friend Class Form1

End Class
