''' <summary>
''' Text, binary and folder helpers for local paths. AbrirFileTxt reads a text file into one string,
''' and RecortaTXT trims its trailing line break and outer spaces; CreaArchivo builds on
''' AbrirFileTxt to overwrite a file or append to it. DirectorioHost and CarpetaHost split a path on
''' "/" when it starts with ftp or http, and on "\" otherwise. CopiarCarpeta combines CarpetaHost,
''' ListCarpetas and ListArchivos to copy a folder one subfolder level deep. Many failures are
''' caught and turned into an empty string, Nothing, False or the input itself; the file-name
''' helpers also show a message box.
''' </summary>
Friend Class FormaPagoArchivosControl
    ''' <summary>
    ''' Lines are collected first and joined with vbCrLf after the reader closes, so CR, LF and CRLF
    ''' endings in the file all come back as CRLF. A missing or unreadable file yields an empty
    ''' string, which CreaArchivo treats as having no earlier content.
    ''' </summary>
    Public Function AbrirFileTxt(ByVal Ruta As String) As String
        Dim StreamReaderArchivoASI As IO.StreamReader
        Dim Cont As String = ""
        Dim Linea As String = ""
        Dim List As ArrayList = New ArrayList
        Try
            StreamReaderArchivoASI = New IO.StreamReader(Ruta, System.Text.Encoding.Default)
            Do
                Linea = StreamReaderArchivoASI.ReadLine
                If Not (Linea Is Nothing) Then List.Add(Linea)
            Loop Until Linea Is Nothing
            StreamReaderArchivoASI.Close()
            For Each Linea In List
                Cont = Cont + Linea + vbCrLf
            Next
            ' Example: lines "a" and "b " are joined as "a" CRLF "b " CRLF. RecortaTXT then drops
            ' the final CRLF and the trailing space, giving "a" CRLF "b".
            Cont = RecortaTXT(Cont, True, True)
        Catch ex As Exception
            Return ""
        End Try
        Return Cont
    End Function

    ''' <summary>
    ''' The file is always rewritten from the start. With AñadirLinea, the old content, a CRLF and
    ''' Contenido are written; without it, only Contenido is written. Example: old "x", new "y" and
    ''' AñadirLinea True write "x" CRLF "y". Exceptions from opening or writing reach the caller.
    ''' </summary>
    Public Function CreaArchivo(ByVal RutaArchivo As String, ByVal Contenido As String, ByVal AñadirLinea As Boolean) As Boolean
        Dim Escritor As IO.StreamWriter
        Dim ContenidoOriginal As String
        ' The old text must be read before the StreamWriter below opens the file, because opening
        ' it with append set to False empties it.
        ContenidoOriginal = AbrirFileTxt(RutaArchivo)
        ContenidoOriginal = RecortaTXT(ContenidoOriginal, True, True)
        ' Written in the encoding AbrirFileTxt reads with, so appended text stays readable.
        Escritor = New IO.StreamWriter(RutaArchivo, False, System.Text.Encoding.Default)
        If ContenidoOriginal <> "" Then
            ContenidoOriginal = ContenidoOriginal + vbCrLf + Contenido
        Else
            ContenidoOriginal = Contenido
        End If
        ' This Trim affects only the appended case; the plain-write branch writes Contenido
        ' untrimmed.
        ContenidoOriginal = Trim(ContenidoOriginal)
        If AñadirLinea Then
            Escritor.Write(ContenidoOriginal)
        Else
            Escritor.Write(Contenido)
        End If
        Escritor.Close()
        Return True
    End Function

    ''' <returns>
    ''' Es un array de bytes, retornado como una variable de tipo Array
    ''' </returns>
    Public Function TEXT_to_Byte(ByVal Texto As String) As Array
        ' Each character becomes one byte through Asc, its code in the system ANSI code page. For
        ' an empty string the upper bound is -1, which gives a zero-length array.
        Dim ArrByte(Len(Texto) - 1) As Byte
        For n = 0 To Len(Texto) - 1
            ArrByte(n) = CByte(Asc(Mid(Texto, n + 1, 1)))
        Next
        Return ArrByte
    End Function
    ''' <summary>
    ''' The three Path wrappers show the exception message and return an empty string when the Path
    ''' call throws.
    ''' </summary>
    Public Function FileNameExt(ByVal RutaFile As String) As String
        Try
            Return IO.Path.GetFileName(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    Public Function FileName(ByVal RutaFile As String) As String
        Try
            Return IO.Path.GetFileNameWithoutExtension(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    Public Function FileExt(ByVal RutaFile As String) As String
        Try
            Return IO.Path.GetExtension(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Returns the path without its last segment. Example: "C:\a\b\f.txt" splits into four parts;
    ''' the first three are rejoined with "\" as "C:\a\b\", and the trailing separator is cut,
    ''' giving "C:\a\b".
    ''' </summary>
    Public Function DirectorioHost(ByVal RutaFile As String) As String
        Try
            Dim Separador As String = "\"
            Dim Result As String = ""
            Dim Dirs As String()
            ' Only the prefix is tested, and the test is case-sensitive; any "https" path already
            ' matches the "http" check.
            If Mid(RutaFile, 1, 3) = "ftp" Or Mid(RutaFile, 1, 4) = "http" Or Mid(RutaFile, 1, 5) = "https" Then
                Separador = "/"
            Else
                Separador = "\"
            End If
            Dirs = Split(RutaFile, Separador)
            For x = 0 To Dirs.Count - 2
                Result = Result + Dirs(x) + Separador
            Next
            ' With no separator in the path, Result stays empty, Mid gets a length of -1 and
            ' throws, and the catch returns the path unchanged.
            Result = Mid(Result, 1, Len(Result) - 1)
            Return Result
        Catch ex As Exception
            Return RutaFile
        End Try
    End Function
    ''' <summary>
    ''' Returns the trimmed last segment, so "C:\a\b" gives "b". A path that ends in a separator
    ''' gives an empty string.
    ''' </summary>
    Public Function CarpetaHost(ByVal Directorio As String) As String
        Try
            Dim Dirs As String()
            Dim Separador As String
            If Mid(Directorio, 1, 3) = "ftp" Or Mid(Directorio, 1, 4) = "http" Or Mid(Directorio, 1, 5) = "https" Then
                Separador = "/"
            Else
                Separador = "\"
            End If
            Dirs = Split(Directorio, Separador)
            Return Trim(Dirs(Dirs.Count - 1))
        Catch ex As Exception
            Return Directorio
        End Try
    End Function
    Public Function Count(ByVal Lista() As String) As Integer
        Return Lista.Count()
    End Function
    Public Function CopiarCarpeta(ByVal Directorio As String, ByVal DirectorioDestino As String, ByVal SoloContenido As Boolean, ByVal ReemplazarTodo As Boolean) As Boolean
        Dim DirectoriosV1 As String()
        Dim ArchivosV1 As String()
        Try
            ' The source folder is recreated under the destination with its last segment as its
            ' name, or its contents go straight into the destination when SoloContenido. Its files
            ' and one level of subfolders are copied; a file already there is kept unless
            ' ReemplazarTodo. Any exception returns False, and files already copied stay in place.
            Dim Destino As String = DirectorioDestino + "\" + CarpetaHost(Directorio)
            If SoloContenido Then Destino = DirectorioDestino
            If IO.Directory.Exists(Destino) = False Then MkDir(Destino)
            DirectoriosV1 = ListCarpetas(Directorio)
            For x1 = 0 To DirectoriosV1.Count - 1
                If IO.Directory.Exists(Destino + "\" + CarpetaHost(DirectoriosV1(x1))) = False Then MkDir(Destino + "\" + CarpetaHost(DirectoriosV1(x1)))
                ' ListArchivos returns Nothing on failure; the Count call on it then throws, which
                ' the catch below turns into False.
                ArchivosV1 = ListArchivos(DirectoriosV1(x1))
                For x2 = 0 To ArchivosV1.Count - 1
                    If ReemplazarTodo OrElse Not IO.File.Exists(Destino + "\" + CarpetaHost(DirectoriosV1(x1)) + "\" + FileNameExt(ArchivosV1(x2))) Then FileCopy(ArchivosV1(x2), Destino + "\" + CarpetaHost(DirectoriosV1(x1)) + "\" + FileNameExt(ArchivosV1(x2)))
                Next
            Next
            ArchivosV1 = ListArchivos(Directorio)
            For x3 = 0 To ArchivosV1.Count - 1
                If ReemplazarTodo OrElse Not IO.File.Exists(Destino + "\" + FileNameExt(ArchivosV1(x3))) Then FileCopy(ArchivosV1(x3), Destino + "\" + FileNameExt(ArchivosV1(x3)))
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub Condicion(ByVal Var1 As VariantType, ByVal condicion As String, ByVal Var2 As VariantType)
        Select Case condicion
            Case "="
                If Var1 = Var2 Then
                    MsgBox("¿" + CStr(Var1) + "=" + CStr(Var2) + "?")
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The loop keeps overwriting on each "=", so the split uses the last one: "a=b=c" gives Campo
    ''' "a=b" and Valor "c". A line with no "=" leaves both fields empty and Pos at 0.
    ''' </summary>
    Private Sub Asignar(ByVal Linea As String)
        Dim Pos As Integer = 0
        Dim Campo As String = ""
        Dim Valor As String = ""
        For x = 1 To Len(Linea)
            If Mid(Linea, x, 1) = "=" Then
                Pos = x
                Campo = Trim(Mid(Linea, 1, Pos - 1))
                Valor = Trim(Mid(Linea, Pos + 1, Len(Linea) - Pos))
            End If
        Next
        MsgBox(Campo)
        MsgBox(Pos)
        MsgBox(Valor)
    End Sub
    Public Function ListUnidades()
        Dim DeUnidades As String()
        DeUnidades = IO.Directory.GetLogicalDrives
        Return DeUnidades
    End Function
    ''' <summary>
    ''' There is no catch here, so an exception reaches the caller; CopiarCarpeta relies on its own
    ''' catch.
    ''' </summary>
    Public Function ListCarpetas(ByVal Unidad_o_Carpeta As String)
        Dim DeCarpetas As String()
        DeCarpetas = IO.Directory.GetDirectories(Unidad_o_Carpeta)
        Return DeCarpetas
    End Function
    Public Function ListArchivos(ByVal Carpeta As String)
        Dim DeArchivos As String()
        Try
            DeArchivos = IO.Directory.GetFiles(Carpeta)
            Return DeArchivos
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Removes at most one trailing line break (CRLF, a lone CR or a lone LF), then VB Trim strips
    ''' leading and trailing spaces only. Example: "ab" CRLF CRLF loses only the last CRLF. For a
    ''' one-character text, Mid with start 0 throws and the empty catch leaves that character as is.
    ''' </summary>
    Public Function RecortaTXT(ByVal Texto As String, ByVal Espacios As Boolean, ByVal SaltoLinea As Boolean) As String
        If Texto = "" Then Return ""
        If SaltoLinea Then
            Try
                If Mid(Texto, Len(Texto) - 1, 2) = vbCrLf Then
                    Texto = Mid(Texto, 1, Len(Texto) - 2)
                ElseIf Mid(Texto, Len(Texto), 1) = vbCr Then
                    Texto = Mid(Texto, 1, Len(Texto) - 1)
                ElseIf Mid(Texto, Len(Texto), 1) = vbLf Then
                    Texto = Mid(Texto, 1, Len(Texto) - 1)
                End If
            Catch ex As Exception

            End Try
        End If
        If Espacios Then
            Texto = Trim(Texto)
        End If
        Return Texto
    End Function
    ''' <summary>
    ''' FileMode.Create creates the file or empties an existing one. BinaryWriter.Write of a byte
    ''' array writes the raw bytes with no length prefix. The function returns True whenever it
    ''' finishes; exceptions reach the caller.
    ''' </summary>
    Public Function CreaArchivoBinario(ByVal RutaArchivo As String, ByVal ContenidoBytes As Byte())
        Dim DBinario As IO.FileStream = New IO.FileStream(RutaArchivo, IO.FileMode.Create)
        Dim WDBinary As IO.BinaryWriter = New IO.BinaryWriter(DBinario)
        WDBinary.Seek(0, IO.SeekOrigin.Begin)
        WDBinary.Write(ContenidoBytes)
        WDBinary.Close()
        DBinario.Close()
        Return True
    End Function
    ''' <summary>
    ''' The array is sized to the file length, so an empty file gives a zero-length array. Any
    ''' failure is rethrown as a new Exception that keeps the message and wraps the original.
    ''' </summary>
    Public Function LeerArchivoBinario(ByVal PathFile As String)
        Try
            Dim LeerBinario As IO.FileStream = New IO.FileStream(PathFile, IO.FileMode.Open, IO.FileAccess.Read)
            Dim ArrayLeido As Byte()
            LeerBinario.Position = 0
            ReDim ArrayLeido(LeerBinario.Length - 1)
            LeerBinario.Read(ArrayLeido, 0, LeerBinario.Length)
            LeerBinario.Close()
            Return ArrayLeido
        Catch ex As Exception
            Throw New Exception(ex.Message, ex)
        End Try
    End Function
End Class
