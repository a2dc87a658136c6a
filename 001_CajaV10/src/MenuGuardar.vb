''' <summary>
''' Declares the MenuGuardar form class; this body adds no members or behavior.
''' </summary>
Public Class MenuGuardar

End Class
