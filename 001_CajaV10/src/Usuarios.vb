''' <summary>
''' Declares the public Usuarios class; this declaration adds no members.
''' </summary>
Public Class Usuarios

End Class
