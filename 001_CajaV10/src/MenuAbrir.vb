''' <summary>
''' Declares the MenuAbrir form class; this body adds no members or behavior.
''' </summary>
Public Class MenuAbrir

End Class
