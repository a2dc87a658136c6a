Partial Module FileTempV10_Filebrasavik
    ''' <summary>
    ''' Bytes de una base de datos vacía: los mismos que da EvvaRia.
    ''' </summary>
    Function Filebrasavik() As Byte()
        Return New Global.EvvaRia.AccessEBS().Filebrasavik()
    End Function
End Module
