Imports System.Collections.Generic
Imports CajaV10

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Lo que hace el usuario con la caja en las pruebas: la carpeta del programa es la de las
''' pruebas (Application.StartupPath); los cuadros se contestan como lo haría el usuario, en orden.
''' </summary>
Module Caja
    Public ReadOnly Ruta As String = Application.StartupPath
    Private ReadOnly Pendientes As New Queue(Of Object)
    Private WithEvents Reloj As New Timer With {.Interval = 30}
    Public Errores As New List(Of Exception)
    Private Abierto As Form, AbiertoDesde As Date

    ''' <summary>
    ''' Cada respuesta contesta el siguiente cuadro: un MsgBoxResult para un MsgBox, un texto para un
    ''' InputBox, o En(Of forma)(acción) para un formulario modal del programa.
    ''' </summary>
    Public Sub Responder(ByVal ParamArray Respuestas() As Object)
        For Each R In Respuestas
            Pendientes.Enqueue(R)
        Next
        Reloj.Start()
    End Sub

    Public Function SinResponder() As Integer
        Return Pendientes.Count
    End Function

    ''' <summary>Respuesta para un formulario modal del programa de tipo T.</summary>
    Public Function En(Of T As Form)(ByVal Accion As Action(Of T)) As Object
        Return New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(F) Accion(CType(F, T)))
    End Function

    Private Sub Reloj_Tick(sender As Object, e As EventArgs) Handles Reloj.Tick
        Dim F As Form = Nothing
        For Each Abierta As Form In Application.OpenForms
            If Abierta.Visible AndAlso Abierta.Modal Then F = Abierta
        Next
        If F IsNot Abierto Then Abierto = F : AbiertoDesde = Now
        If F Is Nothing Then Return
        ' Un cuadro que nadie contesta detendría las pruebas: pasado medio minuto se cierra como error.
        If Now > AbiertoDesde.AddSeconds(30) Then Errores.Add(New TimeoutException("Sin respuesta: " & F.Text)) : F.Close() : Return
        If Pendientes.Count = 0 Then Return
        Dim R = Pendientes.Peek()
        If TypeOf R Is KeyValuePair(Of Type, Action(Of Form)) Then
            Dim P = CType(R, KeyValuePair(Of Type, Action(Of Form)))
            If Not P.Key.IsInstanceOfType(F) Then Return
            ' Mientras corre el código de una forma del programa (su Load abre otros cuadros) aún no se le contesta.
            Dim Ocupada = F.GetType().Assembly IsNot GetType(Form).Assembly AndAlso New StackTrace().GetFrames().Any(Function(M) M.GetMethod().DeclaringType Is F.GetType())
            If Ocupada Then Return
            Pendientes.Dequeue()
            F.BeginInvoke(P.Value, F)
        ElseIf F.GetType().Assembly Is GetType(Form).Assembly OrElse F.GetType().Assembly Is GetType(Interaction).Assembly Then
            Pendientes.Dequeue()
            If TypeOf R Is String Then
                Controles(F).OfType(Of TextBox).First().Text = R
                F.BeginInvoke(New Action(AddressOf Controles(F).OfType(Of Button).First(Function(B) B.Text = "OK").PerformClick))
            Else
                F.DialogResult = CInt(R)
            End If
        End If
    End Sub

    Private Function Controles(ByVal C As Control) As IEnumerable(Of Control)
        Dim Lista As New List(Of Control)
        For Each H As Control In C.Controls
            Lista.Add(H)
            Lista.AddRange(Controles(H))
        Next
        Return Lista
    End Function

    ''' <summary>
    ''' La carpeta como recién instalada: sin datos, configuración ni tickets; con el catálogo que
    ''' guarda el programa de catálogo (dos productos).
    ''' </summary>
    Public Sub Instalar()
        ' Lo que quedó de una prueba anterior (errores, respuestas sin usar) no pasa a la siguiente.
        Errores.Clear()
        Pendientes.Clear()
        For Each D In {"Data", "Tickets", "Cortes", "Cierres", "FondosCaja", "RetirosCaja", "Red"}
            If Directory.Exists(Ruta & "/" & D) Then Directory.Delete(Ruta & "/" & D, True)
        Next
        For Each A In Directory.GetFiles(Ruta, "*.txt").Concat(Directory.GetFiles(Ruta, "*.red"))
            File.Delete(A)
        Next
        Directory.CreateDirectory(Ruta & "/Data")
        Directory.CreateDirectory(Ruta & "/DataTemplate")
        For Each A In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory & "/DataTemplate")
            File.Copy(A, Ruta & "/DataTemplate/" & Path.GetFileName(A), True)
        Next
        Dim Dt As New DataTable("CATALOGO_PRECIOS")
        For Each C In {"LISTA_PRECIOS_ID", "ORGANIZACION_ID", "PRODUCTO_ID", "ARTICULO_ID", "DESCRIPCION", "UNIDAD_CODE", "UNIDAD", "PRECIO", "CODIGO_BARRA", "DESCUENTO", "LOCALIZADOR"}
            Dt.Columns.Add(C)
        Next
        Dt.Rows.Add("1", "1", "10", "100", "JABON", "PZA", "PIEZA", "10.00", "7501", "0", "A1")
        Dt.Rows.Add("1", "1", "11", "101", "CREMA", "PZA", "PIEZA", "25.00", "7502", "0", "A2")
        Dim Ds As New DataSet
        Ds.Tables.Add(Dt)
        Ds.WriteXml(Ruta & "/Data/CatArt.xml")
        Ds.WriteXml(Ruta & "/Data/ProductosDetalle.xml")
    End Sub

    ''' <summary>
    ''' El arranque del programa, como lo hace el usuario. El primero pasa por la configuración
    ''' (sucursal 1, caja 1, impresora en archivo) y el registro de la caja; luego la fecha del
    ''' negocio y el login de Admin. Los siguientes contestan lo que pida el programa (Responder antes).
    ''' </summary>
    Public Function Arrancar(Optional ByVal Primero As Boolean = True) As Fondo
        If Primero Then
            Responder(En(Of Configuracion)(Sub(C)
                                               C.TEXTBOX_GrupoEmpresa.Text = "GRUPO"
                                               C.TEXTBOX_Empresa.Text = "EMPRESA"
                                               C.TEXTBOX_Sucursal.Text = "1"
                                               C.TEXTBOX_Caja.Text = "1"
                                               C.TEXTBOX_EncabezadoTicket.Text = "TIENDA DEMO"
                                               C.TEXTBOX_PieTicket.Text = "GRACIAS"
                                               C.CHECK_RutaPrinter.Checked = True
                                               C.TEXTBOX_RutaPrinter.Text = Ruta & "/Impresora.prn"
                                               C.BOTON_Aplicar.PerformClick()
                                           End Sub),
                      MsgBoxResult.Retry, "<ADMIN_PASSWORD>", "CAJA PRINCIPAL", MsgBoxResult.Ok)
            Responder(En(Of FechaSistemaPDV)(Sub(F) F.BOTON_Aceptar.PerformClick()), MsgBoxResult.Ok, Login("Admin", "Admin2014"))
        End If
        ' Lo que los módulos de la caja leen de sus archivos en su primer uso sigue en memoria: se
        ' vuelve a leer, como en un proceso nuevo.
        For Each M In {GetType(CajaControlV10), GetType(ContableControlV10)}
            M.TypeInitializer.Invoke(Nothing, Nothing)
        Next
        AddHandler Application.ThreadException, Sub(o, ev) Errores.Add(ev.Exception)
        ' Ninguna forma de un arranque anterior sigue abierta: cada una se crea de nuevo.
        Dim Formas = Global.CajaV10.My.MyProject.Forms
        For Each Forma In Formas.GetType().GetProperties()
            Forma.SetValue(Formas, Nothing)
        Next
        Dim Principal = Global.CajaV10.My.MyProject.Forms.Fondo
        Principal.Show()
        Esperar(Function() SinResponder() = 0)
        Return Principal
    End Function

    ''' <summary>Arranca y abre Punto de Venta > Venta; espera la caja lista.</summary>
    Public Function AbrirCaja() As Global.CajaV10.CajaV10
        Arrancar().VentaToolStripMenuItem.PerformClick()
        Dim C = Global.CajaV10.My.MyProject.Forms.CajaV10
        Esperar(Function() C.Visible AndAlso C.LABEL_Cliente.Text <> "" AndAlso Not C.TIMER_FormLoad.Enabled)
        Return C
    End Function

    ''' <summary>Un código como lo lee el lector: sus caracteres y Enter.</summary>
    Public Sub Teclear(ByVal C As Global.CajaV10.CajaV10, ByVal Texto As String)
        For Each Ch In Texto & vbCr
            C.GrabaDato(Ch)
        Next
    End Sub

    ''' <summary>Una tecla a un control, como la recibe su KeyDown.</summary>
    Public Sub Tecla(ByVal F As Control, ByVal K As Keys)
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {New KeyEventArgs(K)})
    End Sub

    Public Function Pdv(ByVal Sql As String) As DataTable
        Return DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, Sql)
    End Function

    ''' <summary>Respuesta para la forma de pago: el monto recibido y F4.</summary>
    Public Function Pagar(ByVal Monto As String) As Object
        Return En(Of FormaPago)(Sub(F)
                                    F.TEXTBOX_TotalRecibido.Text = Monto
                                    Tecla(F, Keys.F4)
                                End Sub)
    End Function

    ''' <summary>Respuesta Aceptar para un MsgBox que guarda su texto (Mono lo tiene en msgbox_text).</summary>
    Public Function Leer(ByVal Recibir As Action(Of String)) As Object
        Return En(Of Form)(Sub(M)
                               Recibir(M.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(M))
                               M.DialogResult = DialogResult.OK
                           End Sub)
    End Function

    Public Function Login(ByVal Usuario As String, ByVal Contraseña As String) As Object
        Return En(Of Global.EvvaRia.FORM_Login)(Sub(L)
                                                   L.TEXTBOX_Usuario.Text = Usuario
                                                   L.TEXTBOX_Contraseña.Text = Contraseña
                                                   L.BOTON_IniciarSesion.PerformClick()
                                               End Sub)
    End Function

    ''' <summary>Deja correr la interfaz hasta que se cumpla la condición (o 20 s).</summary>
    Public Sub Esperar(ByVal Condicion As Func(Of Boolean))
        Dim Limite = Now.AddSeconds(20)
        Do Until Condicion() OrElse Now > Limite
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
