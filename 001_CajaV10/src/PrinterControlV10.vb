''' <summary>
''' Sends raw bytes by writing them to a control file in the startup folder and copying that file to
''' a port name such as LPT1.
''' </summary>
Module MiniPrinterControlV10

    'Funciones para controlar el Archivo PrintTEXTO PrepForm Cajon de dinero y cortador de papel

    'Para subir archivo ARCHIVO PRNT ver [ManualSEAClasePrepContenidoMiniPrinterControlV10]

    Public MsgBoxesMiniPrinterControlV10 As Boolean = False
    ''' <summary>
    ''' Index of the last feed byte before the cut bytes. 11 gives a 14-byte buffer: six 13,10 pairs
    ''' at 0-11, then 27 and 109 at 12 and 13. Keep it odd, because an even value lets the 27
    ''' overwrite the last 10.
    ''' </summary>
    Public CalibraCortePapelMiniPrinterV10 As Integer = 11 'Para que quede bien el punto de corte con Extreme

    'como no se esta incluiendo la funcion de imprimir principal, usaremos un imprimir temporal
    Public Function ImprimirTextoMiniPrinterV10(ByVal Texto As String, _
                             Optional ByVal PuertoDispositivo As String = "LPT1", Optional ByVal Miniprinter As String = "EPSON") As Boolean
        'Habreremos 2 casos TEXTO SIN prinTraw Y TEXTO CON PrintRAW (con indicacion CtrlPrint=OTRO) TEXTO SIM TRANSFORMACION teoricamente no se podria con  MiniPrinter en linux?
        Dim Resultados As String = ""
        ' Each character becomes one byte. Empty text gives a zero-length buffer, and an empty
        ' control file is still sent.
        Dim Buffer() As Byte  'Los que se va a imprimir sininterpretar los caracteres Conic, ToXMl,Cajon,Otro
        Dim i As Integer
        Buffer = Nothing

        ' Any printer name other than EPSON leaves Buffer as Nothing. Writing the control file
        ' then fails, and the result is BAD,BAD,BAD.
        Select Case Miniprinter
            Case "EPSON"
                'Si hay texto
                'Obtenmos el buffer a imprimir sin interpretrar caracteres conic,toxml,cortador, porcortador es OTRO
                ReDim Buffer(Len(Texto) - 1)
                For i = 1 To Len(Texto)
                    ' Asc returns the code-page value. A value outside 0-255 does not fit a Byte
                    ' and throws.
                    Buffer(i - 1) = Asc(Mid(Texto, i, 1)) 'SI FUERA BY VAL SE EQUIVQOCARIA CON 1.ASC A..Y 48 DE 0
                Next
        End Select

        'vamos a enviar el buffer,sin imprimirASc
        Resultados = EnviarComandoMiniPrinterV0(Buffer, Application.StartupPath() & "\MiniPrinterControlV10_PrintTexto.txt", PuertoDispositivo)

        'vamos a verificar que resultados nos da, es un a array de  texto de 2 cadenas de texto separadas por comas
        Select Case Resultados
            ' Results not listed here, such as OK,BAD,BAD, leave the Select, and the function
            ' returns False by default.
            Case "OK,OK,OK" 'Archivo creado, impreso y borrado
                Return True
            ' The bytes reached the port, but the control file stayed behind.
            Case "OK,OK,BAD" 'Archivo impreso y creado
                'Mensaje de error sale en versión Programador
                If MsgBoxesMiniPrinterControlV10 Then MsgBox("Error al eliminar el Archivo de control")
                Return False
            ' Comes from a failure to create the control file, or from any other error outside the
            ' copy and delete steps.
            Case "BAD,BAD,BAD"
                'Mensaje de error
                If MsgBoxesMiniPrinterControlV10 Then MsgBox("Error al crear el Archivo de control")
                Return False
        End Select
    End Function
    Public Function AbrirCajonPrinter(Optional ByVal PuertoDispositivo As String = "LPT1", Optional ByVal Miniprinter As String = "EPSON") As Boolean
        'Abreremos cajon desde Extreme 30/07/2•15-12-49 tiempos SIEMPRE USAR ESTE METODO PRINTER
        'Con un solo trigger fuciona bien
        '[ManualSEAClasePrepContenidoMiniPrinterControlV10]->Abrir Debera tomar 5 comandos
        'Los pasamos a duro, movemos a cadena de texto (esta estipulado lo que se gravaria en un archivo binario como caracteres tal cual
        'Y no numeros que solo se gravan en html por medio ACMII TODOS POR EL ORDEN EXACTO

        Dim Buffer() As Byte
        Dim i As Integer 'para pasar a cadena de texto cada comando 
        Dim Comando As String ''Para generar el comando en forma de cadena antes de pasarlo a Buffer pues no lo aceptaria directamente datosindexmenu
        Buffer = Nothing

        'Definimos segun Miniprinter (que debera ir almacenado globalmente)
        Select Case Miniprinter
            Case "EPSON"
                ' Five bytes are sent in this exact order, at indices 0 to 4.
                ReDim Buffer(4) 'Tamaño CTEs o Constantes Mayores Desidido por cajon
                Buffer(0) = 27
                Buffer(1) = 112
                Buffer(2) = &H0
                Buffer(3) = 40
                Buffer(4) = 250
        End Select

        'Pasamos Buffer a Cadena (mas facil para guardar en archivo de texto y tambien por si lo queremos hacer visible)
        Comando = ""
        ' The string holds one character per byte, in order: 27,112,0,40,250.
        ' With a name other than EPSON, Buffer is Nothing and Count throws.
        For i = 0 To Buffer.Count - 1
            Comando = Comando & Chr(Buffer(i))
        Next

        'LO MISMO PODEMOS HACERLO PARA MANDAR A IMPRIMIR DEPENDIENDO DEL miniprinter
        If ImprimirControlV10.Imprimir(Comando, PuertoDispositivo) Then 'Ojo Y NO MIEMRAS ENVIA ESPERA!
            Return True
        Else
            Return False
        End If
    End Function
    Public Function AbrirCajonMiniPrinterV10(Optional ByVal PuertoDispositivo As String = "LPT1", Optional ByVal Miniprinter As String = "EPSON") As Boolean
        'Abreremos cajon desde Extreme 30/07/2•15-12-49 tiempos SIEMPRE USAR ESTE METODO PRINTER
        'Con un solo trigger fuciona bien
        '[ManualSEAClasePrepContenidoMiniPrinterControlV10]->Abrir Debera tomar 5 comandos
        'Los pasamos a duro, movemos a cadena de texto (esta estipulado lo que se gravaria en un archivo binario como caracteres tal cual
        'Y no numeros que solo se gravan en html por medio ACMII TODOS POR EL ORDEN EXACTO

        Dim Buffer() As Byte
        Buffer = Nothing

        'Definimos segun Miniprinter (que debera ir almacenado globalmente)
        Select Case Miniprinter
            Case "EPSON"
                ReDim Buffer(4) 'Tamaño CTEs o Constantes Mayores Desidido por cajon
                Buffer(0) = 27
                Buffer(1) = 112
                Buffer(2) = &H0
                Buffer(3) = 40
                Buffer(4) = 250
        End Select

        'Enviamos el comando
        If EnviarComandoMiniPrinterV0(Buffer, Application.StartupPath() & "\MiniPrinterControlV10_cajon.txt", PuertoDispositivo) = "OK,OK,OK" Then
            ' Only OK,OK,OK counts as success here. OK,OK,BAD (bytes sent, control file not
            ' deleted) returns False.
            Return True
        Else
            Return False
        End If
    End Function
    Public Function CortarPapelPrinter(Optional ByVal PuertoDispositivo As String = "LPT1", Optional ByVal Miniprinter As String = "EPSON") As Boolean
        'Cortaremos papel ver 30/07/2•21-59-16
        'Como enviar imprimir Archivo Cortador de Papel,
        'AGUANTA 4 COMANDOS OJO AL TAMAÑO PARAMETRIZABLE DE COMANDOS 'PARA PODER VERIFICARLO POR CUESTIONES DE DISEÑO
        'Los pasamos a duro, movemos a cadena de texto (esta estipulado lo que se gravaria en un archivo binario como caracteres tal cual

        Dim Buffer() As Byte
        Dim i As Integer 'para pasar a cadena de texto cada comando 
        Dim Comando As String 'Para generar el comando en forma de cadena antes de pasarlo a Bufer pues no lo aceptaria directamente
        Dim j As Integer
        Buffer = Nothing

        'Definimos segun Miniprinter (que debera ir almacenado globalmente)
        Select Case Miniprinter
            Case "EPSON"
                ' Sized to index Calibra plus 2 so the two cut bytes fit after the feed pairs.
                ReDim Buffer(CalibraCortePapelMiniPrinterV10 + 2)
                ' j is raised by 1 inside the loop and by 1 by Next, so each pass writes one pair
                ' at j and j+1.
                For j = 0 To CalibraCortePapelMiniPrinterV10
                    Buffer(j) = 13
                    Buffer(j + 1) = 10
                    j = j + 1 'Solo me interesa saltarme uno pues suma dos en cada vuelta
                Next
                Buffer(CalibraCortePapelMiniPrinterV10 + 1) = 27
                Buffer(CalibraCortePapelMiniPrinterV10 + 2) = 109
        End Select

        'Pasamos Buffer a Cadena (mas facil para guardar en archivo de texto y tambien por si lo queremos hacer visible)
        Comando = ""
        ' With the default 11, the string holds six 13,10 pairs followed by 27,109, one character per byte.
        For i = 0 To Buffer.Count - 1
            Comando = Comando & Chr(Buffer(i))
        Next

        'LO MISMO PODEMOS HACERLO PARA MANDAR A IMPRIMIR DEPENDIENDO DEL miniprinter
        If ImprimirControlV10.Imprimir(Comando, PuertoDispositivo) Then 'Ojo Y NO MIEMRAS ENVIA ESPERA!
            Return True
        Else
            Return False
        End If
    End Function
    Public Function CortarPapelMiniPrinterV10(Optional ByVal PuertoDispositivo As String = "LPT1", Optional ByVal Miniprinter As String = "EPSON") As Boolean
        'Cortaremos papel ver 30/07/2•21-59-16
        'Como enviar imprimir Archivo Cortador de Papel,
        'AGUANTA 4 COMANDOS OJO AL TAMAÑO PARAMETRIZABLE DE COMANDOS 'PARA PODER VERIFICARLO POR CUESTIONES DE DISEÑO
        'Los pasamos a duro, movemos a cadena de texto (esta estipulado lo que se gravaria en un archivo binario como caracteres tal cual

        Dim Buffer() As Byte
        Dim j As Integer
        Buffer = Nothing

        'Definimos segun Miniprinter (que debera ir almacenado globalmente)
        Select Case Miniprinter
            Case "EPSON"
                ReDim Buffer(CalibraCortePapelMiniPrinterV10 + 2)
                ' j is raised by 1 inside the loop and by 1 by Next, so each pass writes one pair
                ' at j and j+1.
                For j = 0 To CalibraCortePapelMiniPrinterV10
                    Buffer(j) = 13
                    Buffer(j + 1) = 10
                    j = j + 1 'Solo me interesa saltarme uno pues suma dos en cada vuelta
                Next
                Buffer(CalibraCortePapelMiniPrinterV10 + 1) = 27
                Buffer(CalibraCortePapelMiniPrinterV10 + 2) = 109
        End Select

        'Enviamos el comando
        If EnviarComandoMiniPrinterV0(Buffer, Application.StartupPath() & "\MiniPrinterControlV10_cortar.txt", PuertoDispositivo) = "OK,OK,OK" Then
            ' Only OK,OK,OK counts as success, so a control file left undeleted returns False.
            Return True
        Else
            Return False
        End If
    End Function

    'Funciones de Control en listado
    Public Function EnviarComandoMiniPrinterV0(ByVal Comando() As Byte, ByVal RutaFile As String, ByVal PuertoDispositivo As String) As Object
        'Creamos el archivo, lo mandamos a imprimir lo eliminamos
        'Recibe el puerto o dispositivo valor para imprimir, una cadena de texto que da órdenes para imprimir
        'PuertoDispositivo sera LPT1 o /dev/lp0 habra que checar en linux y ver que imprime POR Q USAREMOS LOS DISPOSITIVOS NO PUERTOS
        'Los valores de retorno son : OK,OK,OK,   y mensajes que dicen donde fallo  
        'ESto **SI FUNCIONA DERENTE MANDAR A IMPRIMIR EL Buffer
        Try

            'Crea el archivo BInario a Partir del Comando (que puede ser cadena. y la lneade convertir a un archivo binario)
            If MiniPrinterControlV10_CreaArchivoBinario(RutaFile, Comando) Then 'PARAR SI NO CREO DE MOMENTO

                'Copiamos Archivo ocea le imprimimos
                Try
                    ' Copying to a device name sends the file's bytes to that port, so RutaFile
                    ' must already hold the complete command.
                    FileCopy(RutaFile, PuertoDispositivo)

                Catch ex As Exception

                    'Nos sirve para borrar tras error de archivo leido con bytes y comvertido a datos que imprime como impresora
                    Try
                        Kill(RutaFile)
                        ' A failed copy returns from here, so the delete below is not tried a
                        ' second time.
                        Return ("OK,BAD,OK")
                    Catch ex1 As Exception
                        Return ("OK,BAD,BAD")
                    End Try
                End Try

                'Borramos Archivo Control
                Try
                    Kill(RutaFile)
                    Return ("OK,OK,OK")
                Catch ex As Exception
                    Return ("OK,OK,BAD") 'Ojo en la funcion principal no toma como buenos los valores impresos BAD,BAD,Bad Falla OK,OK,Bad O OK,BAD'bad estan en la misma funcion
                End Try
            End If
            ' The three result fields are control file created, copied to the port, and control
            ' file deleted. This line is reached only when creation returned False.
            Return ("BAD,BAD,BAD")

        Catch ex As Exception
            Return ("BAD,BAD,BAD")
        End Try
    End Function

End Module
Module Herramientas_MiniPrinterControlV10

    ''' <summary>
    ''' Writes from the start of the file. Any failure, including a Nothing buffer, returns False.
    ''' </summary>
    Public Function MiniPrinterControlV10_CreaArchivoBinario(ByVal RutaArchivo As String, ByVal ContenidoBytes() As Byte) As Boolean
        'Si existe lo reescribe
        Try

            'En binario
            Using MiWrite As New IO.FileStream(RutaArchivo, IO.FileMode.Create)
                Dim CodigoBin As New IO.BinaryWriter(MiWrite)
                CodigoBin.Seek(0, IO.SeekOrigin.Begin) 'Importante para casos en lo que se reescribe un archivo y el txt ya existia.
                CodigoBin.Write(ContenidoBytes)

                'Cerramos y retornamos
                CodigoBin.Close()
                MiWrite.Close()
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    Public Function MiniPrinterControlV10_LeerArchivoBinario(ByVal PathFile As String)
        Try
            ' FileMode.Open needs an existing file. An empty file gives a zero-length array.
            Dim MiLeer As New IO.FileStream(PathFile, IO.FileMode.Open, IO.FileAccess.Read)
            'Posicionamos para leer desde la posicion 0
            MiLeer.Position = 0
            'Definimos que tamaño de Cantidad (bytes) va a tener Verctor que recibe el archivo
            Dim ResultadoBuffer(MiLeer.Length - 1) As Byte
            'Leemos
            MiLeer.Read(ResultadoBuffer, 0, MiLeer.Length)
            'Cerramos archivo
            MiLeer.Close()
            'Devolvmos los bytes segun la cantidad que leimos
            Return (ResultadoBuffer)
        Catch ex As Exception
            ' The original error is kept as InnerException, so callers get an exception and never
            ' Nothing.
            Throw New Exception(ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Returns the text after Palabra up to the next Tope or the end of Cadena, and "" when Palabra
    ''' is absent. With Cadena "PUERTO=LPT1;MODELO=EPSON", Palabra "MODELO=" and Tope ";", the match
    ''' is at 13, B is 20 and the end at 24 gives length 5, "EPSON".
    ''' </summary>
    Public Function MiniPrinterControlV10_BusPalyDevPalSigcomTopeParametrosCadenaV10(ByVal Cadena As String, ByVal Palabra As String, ByVal Tope As Char) As String
        'F(x)=RespuestaBusPalyDevPalSigcomTopeParametrosCadenaV200(LaCadena,laPalabraQueBuscamos,PalabraTope(&(x,escribir(l,l,p))
        'devuelve "" o la palabra siguiente a la encontrada del palaraOtopeMezcla
        Dim A, B, C As Integer
        A = 0 'Mediante alarga cadena
        B = 0
        'C sera largo de la palabra buscada  o varias de ser palabras, alargara con las letras validadads hasta llegar a la "TOPE" o encontrar error
        C = 0
        For A = 1 To Len(Cadena)
            '*1er valor posible
            If Mid(Cadena, A, 1) = Mid(Palabra, 1, 1) Then
                ' Matches anywhere in Cadena, not only after a Tope. A later match before the Tope
                ' moves B to it.
                If Mid(Cadena, A, Len(Palabra)) = Palabra Then
                    '*Si demas signos estan correctos si,datosindexmenu
                    B = A + Len(Palabra)
                End If
            End If
            'Arrojamos error si toca tope
            If B <> 0 Then
                If Mid(Cadena, A, 1) = Tope Or A = Len(Cadena) Then
                    C = A
                    ' A is reused as the value length. Exit For follows, so the loop never
                    ' continues with it.
                    A = C - B
                    'Arreglamos variables control si buscar a carcater y fin cadena
                    If C = Len(Cadena) And Mid(Cadena, C, 1) <> Tope Then A = A + 1
                    'Llegamos a tope
                    Exit For
                End If
            End If
        Next
        '*Puede quedar determinado un grupo de caracteres desde b hasta c si b y c son diferentes de 0 siendo C el final
        If B = 0 Or C = 0 Then
            'No se llego a la tope antes que a caracter final
            'Bueno a la tope en todo caso devolvera ""
            Return "" 'exit function
        Else
            ' "P=;" or a trailing "P=" gives length 0 and returns "".
            Return (Mid(Cadena, B, A))
        End If
    End Function
    ''' <summary>
    ''' Adds "=" and uses ";" as Tope, so "MODELO" in "PUERTO=LPT1;MODELO=EPSON" gives "EPSON".
    ''' </summary>
    Public Function MiniPrinterControlV10_ValorParametroParametrosCadenaV10(ByVal Cadena As String, ByVal Parametro As String)
        'Solo se tienen que indicar el parametro en cadena y el valor sera eviado
        'suponemos final por ; los datosindexmenu entre valor Topre y parametro
        Return MiniPrinterControlV10_BusPalyDevPalSigcomTopeParametrosCadenaV10(Cadena, Parametro & "=", ";"c)

    End Function

End Module
