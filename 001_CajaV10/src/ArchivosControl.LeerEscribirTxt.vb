Imports System.IO

''' <summary>
''' Conjunto de funciones que manipulan archivos en unidad de disco duro del equipo cliente o en red local o en internet para lectura o escritura de datos
''' </summary>
Partial Module ArchivosControl

    ''' <summary>
    ''' Función para abrir archivo de texto colocado en el directorio local del equipo para lectura de datos
    ''' </summary>
    ''' <param name="Ruta">Dirección interna del archivo dentro del equipo ej ("C:\boot.ini")</param>
    ''' <returns>Devuelve la información que se encuentra en el archivo abierto</returns>
    Function AbrirFileTxt(ByVal Ruta As String, Optional ByVal esproyecto As Boolean = True) As String

        ' When esproyecto is True, which is the default, Ruta is taken as relative to the
        ' executable's folder; pass False to use Ruta as given.
        Dim srRuta As String = String.Empty
        If esproyecto = True Then
            srRuta = System.Windows.Forms.Application.StartupPath & "\" & Ruta
        Else
            srRuta = Ruta
        End If

        Return leerArchivo(srRuta)
    End Function

    Private Function leerArchivo(ByVal Ruta As String) As String
        Dim leer As String
        leer = ""
        ' A missing file gives an empty string and no exception.
        If File.Exists(Ruta) Then
            Try
                ' The True argument lets the reader pick the encoding from a byte order mark when
                ' the file has one.
                Dim Lector As New IO.StreamReader(Ruta, True)
                leer = Lector.ReadToEnd()
                ' Lines ended by LF alone become CRLF-ended, and CRLF stays CRLF, so callers that
                ' split on vbCrLf get one entry per line.
                leer = leer.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                ' Trim removes leading and trailing whitespace, including blank lines at either
                ' end.
                leer = leer.Trim()
                Lector.Close()
            Catch ex As Exception
                leer = ex.Message
            End Try
        End If
        Return leer
    End Function

    ''' <summary>
    ''' Any exception is caught and reported as False. With Append False, an existing file is
    ''' overwritten.
    ''' </summary>
    Function guardarArchivo(ByVal Ruta As String, ByVal Datos As String, Optional ByVal Append As Boolean = False) As Boolean

        Dim g As Boolean = False
        Try
            Dim w As StreamWriter = New StreamWriter(Ruta, Append, System.Text.Encoding.UTF8)
            w.Write(Datos)
            w.Flush()
            w.Close()
            g = True
        Catch ex As Exception
            g = False
        End Try
        Return g

    End Function
    ''' <summary>
    ''' Abre archivo de texto y lee su contenido y lo devuelve dentro de cadena de caracteres
    ''' </summary>
    ''' <param name="Ruta">Dirección interna del archivo dentro del equipo ej ("C:\boot.ini")</param>
    ''' <param name="Datos">Información que se quiere escribir en el archivo</param>
    ''' <param name="Append">Indica que si el archivo ya existe y no se quiere borrar se coloca "true" , "False" por omisión indica que se quiere borrar el archivo antes de escribir datos nuevos</param>
    ''' <returns>Devuelve un 1 si hubo errores o un 0 si se ejecuto sin problemas</returns>
    Function EscribirArchivoTxt(ByVal Ruta As String, ByVal Datos As String, Optional ByVal Append As Boolean = False) As Int32
        ' Turns the Boolean into the code in the summary: 1 for failure, 0 for success.
        Return IIf(guardarArchivo(Ruta, Datos, Append) = False, 1, 0)
    End Function

End Module
