Imports System.IO
Partial Module FileTempV10_Filebrasavik
    Function CreaFile_brasavik(ByVal RutaArchivo As String) As Boolean
        Try
            ' Create truncates an existing file, so no trailing bytes remain after the new content.
            Dim oFile As New System.IO.FileStream(RutaArchivo, _
                                                  System.IO.FileMode.Create)
            Dim oWriter As New _
                System.IO.BinaryWriter(oFile)
            oWriter.Seek(0, SeekOrigin.Begin)
            oWriter.Write(Filebrasavik)

            oWriter.Close()
            oFile.Close()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Bytes de una base de datos vacía: los mismos que da EvvaRia.
    ''' </summary>
    Function Filebrasavik() As Byte()
        Return New Global.EvvaRia.AccessEBS().Filebrasavik()
    End Function
End Module
