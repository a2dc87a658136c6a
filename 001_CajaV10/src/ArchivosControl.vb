' Helpers for text and binary files, path pieces and folder copying, with no shared state. Text
' passes through AbrirFileTxt and CreaArchivo, and both use RecortaTXT to drop one trailing line
' break and outer spaces. Path pieces come from System.IO.Path, or from splitting on "/" for ftp
' and http prefixes and on "\" otherwise. CopiarCarpeta builds its target names with CarpetaHost
' and FileNameExt from the lists given by ListCarpetas and ListArchivos. Many failures come back
' as "", the input, Nothing or False rather than as exceptions.
Imports System.IO

Partial Module ArchivosControl
    ''' <summary>
    ''' Reads each line with the default encoding and rejoins the lines with vbNewLine, so CR, LF
    ''' and CRLF endings all become CRLF. RecortaTXT then cuts the break added after the last line.
    ''' A missing or unreadable file returns "", as an empty file does.
    ''' </summary>
    Public Function AbrirFileTxt(ByVal Ruta As String) As String
        Dim Arc As StreamReader = Nothing
        Dim NuevoTexto As String = ""
        Dim Linea As String = ""
        Dim Conten As New ArrayList
        Try
            Arc = New StreamReader(Ruta, System.Text.Encoding.Default)
            Do
                Linea = Arc.ReadLine
                If Linea IsNot Nothing Then
                    Conten.Add(Linea)
                End If
            Loop Until Linea Is Nothing
            Arc.Close()
            For Each Li As Object In Conten
                Linea = Li
                NuevoTexto &= Linea & vbNewLine
            Next
            NuevoTexto = RecortaTXT(NuevoTexto, True, True)
        Catch Ex As Exception
            If Arc IsNot Nothing Then Arc.Close()
            Return ""
        End Try
        Return NuevoTexto
    End Function
    ''' <summary>
    ''' With AñadirLinea, writes the old text, a line break and Contenido, then trims outer spaces;
    ''' a file holding "a" with Contenido "b" becomes "a" CRLF "b". Without it, Contenido alone
    ''' replaces the file.
    ''' </summary>
    Public Function CreaArchivo(ByVal RutaArchivo As String, ByVal Contenido As String, Optional ByVal AñadirLinea As Boolean = False) As Boolean
        Dim Arc2 As StreamWriter
        Dim NuevoTexto As String = AbrirFileTxt(RutaArchivo)

        NuevoTexto = RecortaTXT(NuevoTexto, True, True)
        ' The old text must be read before this line, because opening with append False empties
        ' the file; an error opening it reaches the caller, since it comes before the Try.
        Arc2 = New StreamWriter(RutaArchivo, False, System.Text.Encoding.Default)
        Try
            If NuevoTexto <> "" Then
                NuevoTexto &= vbNewLine & Contenido
            Else
                NuevoTexto = Contenido
            End If
            NuevoTexto = Trim(NuevoTexto)
            If AñadirLinea Then
                Arc2.Write(NuevoTexto)
            Else
                Arc2.Write(Contenido)
            End If
        Finally
            Arc2.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Each character becomes one byte from its Asc code, so "AB" gives 65 and 66; for an empty
    ''' string the bound is -1, which gives an empty array.
    ''' </summary>
    Public Function TEXT_to_Byte(Texto As String) As Array
        Dim stl As Integer
        Dim ArrByte(Len(Texto) - 1) As Byte
        For stl = 0 To Len(Texto) - 1
            ArrByte(stl) = Asc(Mid(Texto, stl + 1, 1))
        Next
        Return ArrByte
    End Function
    ''' <summary>
    ''' Any exception from System.IO.Path is shown in a message box and "" is returned; FileName and
    ''' FileExt below do the same.
    ''' </summary>
    Public Function FileNameExt(ByVal RutaFile As String) As String
        Dim Name As String = ""
        Try
            Name = System.IO.Path.GetFileName(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Name = ""
        End Try

        Return Name
    End Function

    Public Function FileName(ByVal RutaFile As String) As String
        Dim Name As String = ""
        Try
            Name = System.IO.Path.GetFileNameWithoutExtension(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Name = ""
        End Try

        Return Name
    End Function

    Public Function FileExt(ByVal RutaFile As String) As String
        Dim Name As String = ""
        Try
            Name = System.IO.Path.GetExtension(RutaFile)
        Catch ex As Exception
            MsgBox(ex.Message)
            Name = ""
        End Try

        Return Name
    End Function

    ''' <summary>
    ''' Drops the last segment: "C:\a\b.txt" splits into C:, a and b.txt, the first two are rejoined
    ''' as "C:\a\" and the final separator is cut, giving "C:\a". With no separator Direc stays
    ''' empty, Mid gets a negative length and throws, and the input comes back unchanged.
    ''' </summary>
    Public Function DirectorioHost(ByVal RutaFile As String) As String
        Dim ArrDir() As String
        Dim Direc As String
        Dim slash As String
        Try
            slash = "\"
            Direc = ""
            If Mid(RutaFile, 1, 3) = "ftp" Or Mid(RutaFile, 1, 4) = "http" Or Mid(RutaFile, 1, 5) = "https" Then
                slash = "/"
            Else
                slash = "\"
            End If
            ArrDir = Split(RutaFile, slash)
            For i As Integer = 0 To ArrDir.Count - 2
                Direc &= ArrDir(i) & slash
            Next
            Direc = Mid(Direc, 1, Len(Direc) - 1)
        Catch ex As Exception
            Return RutaFile
        End Try

        Return Direc
    End Function

    ''' <summary>
    ''' Gives the trimmed last segment, so "C:\a\b" gives "b"; a path that ends in a separator gives
    ''' "", because the split leaves an empty last element.
    ''' </summary>
    Public Function CarpetaHost(ByVal Directorio As String) As String
        Dim ArrDir() As String
        Dim Direc As String

        Try
            Dim slash As String
            If Mid(Directorio, 1, 3) = "ftp" Or Mid(Directorio, 1, 4) = "http" Or Mid(Directorio, 1, 5) = "https" Then
                slash = "/"
            Else
                slash = "\"
            End If
            ArrDir = Split(Directorio, slash)
            Direc = Trim(ArrDir(ArrDir.Count - 1))
        Catch ex As Exception
            Return Directorio
        End Try

        Return Direc
    End Function

    Public Function Count(Lista() As String) As Integer
        Return Lista.Count
    End Function


    ''' <summary>
    ''' Copies into DirectorioDestino\&lt;folder name&gt;, or into DirectorioDestino itself when
    ''' SoloContenido, the files of the folder and of its direct subfolders only; a file already
    ''' there is kept unless ReemplazarTodo. Any failure returns False and leaves what was already copied.
    ''' </summary>
    Public Function CopiarCarpeta(ByVal Directorio As String, ByVal DirectorioDestino As String, ByVal SoloContenido As Boolean, ByVal ReemplazarTodo As Boolean) As Boolean
        Dim Carpeta() As String
        Dim Archivos() As String
        ' Unless SoloContenido is set, the folder's own name is added, so copying "C:\x" into
        ' "D:\y" targets "D:\y\x".
        Dim Destino As String = DirectorioDestino & "\" & CarpetaHost(Directorio)
        If SoloContenido Then Destino = DirectorioDestino
        Try
            If System.IO.Directory.Exists(Destino) = False Then
                MkDir(Destino)
            End If
            ' Only one level of subfolders is walked; ListCarpetas throws for a missing source,
            ' and the catch turns that into False.
            Carpeta = ListCarpetas(Directorio)

            For i = 0 To Carpeta.Count - 1
                If System.IO.Directory.Exists(Destino & "\" & CarpetaHost(Carpeta(i))) = False Then
                    MkDir(Destino & "\" & CarpetaHost(Carpeta(i)))
                End If
                ' ListArchivos returns Nothing for a folder it cannot read; the Count call then
                ' throws and the copy ends with False.
                Archivos = ListArchivos(Carpeta(i))
                For f = 0 To Archivos.Count - 1
                    If ReemplazarTodo OrElse Not System.IO.File.Exists(Destino & "\" & CarpetaHost(Carpeta(i)) & "\" & FileNameExt(Archivos(f))) Then FileCopy(Archivos(f), Destino & "\" & CarpetaHost(Carpeta(i)) & "\" & FileNameExt(Archivos(f)))
                Next
            Next
            Archivos = ListArchivos(Directorio)
            For f = 0 To Archivos.Count - 1
                If ReemplazarTodo OrElse Not System.IO.File.Exists(Destino & "\" & FileNameExt(Archivos(f))) Then FileCopy(Archivos(f), Destino & "\" & FileNameExt(Archivos(f)))
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only "=" is handled; any other operator, or unequal values, shows nothing.
    ''' </summary>
    Private Sub Condicion(ByVal Var1 As VariantType, ByVal condicion As String, ByVal Var2 As VariantType)
        Select Case condicion
            Case "="
                If Var1 = Var2 Then
                    MsgBox("¿" & Var1 & "=" & Var2 & "?")
                End If
        End Select
    End Sub
    Private Sub Asignar(ByVal Linea As String)
        Dim Pos As Integer = 0
        Dim Campo As String = ""
        Dim Valor As String = ""
        ' The loop keeps running, so the last "=" wins. For example, "a=b=c" gives Campo "a=b"
        ' and Valor "c".
        For i As Integer = 1 To Len(Linea)
            If Mid(Linea, i, 1) = "=" Then
                Pos = i
                Campo = Trim(Mid(Linea, 1, Pos - 1))
                Valor = Trim(Mid(Linea, Pos + 1, Len(Linea) - Pos))
            End If
        Next
        ' When Linea has no "=", these show "", 0 and "".
        MsgBox(Campo)
        MsgBox(Pos)
        MsgBox(Valor)
    End Sub
    Public Function ListUnidades()
        Dim Unidades As String() = IO.Directory.GetLogicalDrives()
        Return Unidades
    End Function
    ''' <summary>
    ''' Unlike ListArchivos, this does not catch, so a missing folder throws to the caller.
    ''' </summary>
    Public Function ListCarpetas(ByVal Unidad_o_Carpeta As String)
        Dim Carpetas As String() = IO.Directory.GetDirectories(Unidad_o_Carpeta)
        Return Carpetas
    End Function
    Public Function ListArchivos(ByVal Carpeta As String)
        Dim Archivos As String()
        Try
            Archivos = IO.Directory.GetFiles(Carpeta)
            Return Archivos
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Removes at most one trailing line break, CRLF first and then a lone CR or LF, so "ab" CRLF
    ''' CRLF becomes "ab" CRLF. Trim then strips spaces only, not tabs or breaks.
    ''' </summary>
    Public Function RecortaTXT(ByVal Texto As String, Espacios As Boolean, SaltoLinea As Boolean) As String
        If Texto = "" Then
            Return ""
        End If
        If SaltoLinea Then
            Try
                ' For a single-character text, Mid starts at 0 and throws; the empty catch leaves
                ' that text unchanged, line break included.
                If Mid(Texto, Len(Texto) - 1, 2) = vbNewLine Then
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


#Region "BINARIOS"
    Public Function CreaArchivoBinario(ByVal RutaArchivo As String, ByVal ContenidoBytes() As Byte)
        ' FileMode.Create makes the file or empties it, so the array replaces all of its content;
        ' the Finally closes the stream even if Write throws.
        Dim fs As New System.IO.FileStream(RutaArchivo, System.IO.FileMode.Create)
        Dim bw As New System.IO.BinaryWriter(fs)

        Try
            bw.Seek(0, IO.SeekOrigin.Begin)
            bw.Write(ContenidoBytes)
            bw.Close()
        Finally
            fs.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Returns the whole file as bytes, and an empty array for an empty file; any error is thrown
    ''' again as a new Exception with the same message and the original as its inner exception.
    ''' </summary>
    Public Function LeerArchivoBinario(ByVal PathFile As String)
        Try
            Dim Bytes() As Byte
            Dim Fichero As New IO.FileStream(PathFile, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                Fichero.Position = 0
                ReDim Bytes(Fichero.Length - 1)
                Fichero.Read(Bytes, 0, Fichero.Length)
            Finally
                Fichero.Close()
            End Try
            Return Bytes
        Catch excepcion As Exception
            Throw New Exception(excepcion.Message, excepcion)
        End Try
    End Function
#End Region
End Module
