''' <summary>
''' Declares the ELLEZA_PARAMETROS class; this declaration adds no members.
''' </summary>
Class ELLEZA_PARAMETROS
End Class
