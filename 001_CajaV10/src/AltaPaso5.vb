''' <summary>
''' Captures an address whose country, state, municipality, city and settlement combos are filled
''' from two Access databases, one of postal data and one of countries. Every lookup goes through
''' the EsperaVenta dialog: the code sets its timer mode, connection and SQL, shows it modally, then
''' reads the rows from ExeDt. Selections cascade through SelectedIndexChanged handlers only while
''' the country is "México": a country loads states, a state loads cities and municipalities, a
''' municipality picks a city and loads settlements, and a city can pick back its municipality. A
''' postal code, confirmed with Enter or checked when the state combo is clicked or focused, fills
''' state and municipality when it matches one row, and CPValido caches that result until the text
''' changes. UltimosDatos locks or unlocks the street, number, phone and email boxes depending on
''' whether the settlement matches a listed or searched value.
''' </summary>
Public Class AltaPaso5
    'Public Variable... SE AGREGAN LOS VALORES A LA FICHA EN EL FORM LLAMADO
    Public DtDatos As New DataTable

    'ARREGLA DIRECCIONES
    Public ConexionSepomex As String = DataBaseControl.AC_PDV.Conexion(Application.StartupPath & "\Data\DB_Sepomex.mdb", "", "")
    ''' <summary>
    ''' Both connection strings are built once, when the form is constructed, from files in the Data
    ''' folder under the executable's startup path.
    ''' </summary>
    Public ConexionPaises As String = DataBaseControl.AC_PDV.Conexion(Application.StartupPath & "\Data\DB_PaisesOracle.mdb", "", "")
    ''' <summary>
    ''' True only after ValidaCodigoPostal matched exactly one row for the current postal code text;
    ''' any edit of that text resets it, so the next state click or focus queries again.
    ''' </summary>
    Public CPValido As Boolean = False

    Private Sub AltaPaso5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the text after the list is filled selects "México" when it is one of the loaded
        ' items, which fires COMBO_Pais_SelectedIndexChanged and starts the state cascade.
        CargaPaises()
        COMBO_Pais.Text = "México"

    End Sub
    Private Sub COMBO_Pais_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMBO_Pais.GotFocus


    End Sub
    Private Sub COMBO_Pais_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Pais.SelectedIndexChanged
        ' For any other country the dependent combos are emptied of both items and text, so the
        ' user types those values freely and the other handlers skip their lookups.
        If COMBO_Pais.Text = "México" Then
            CargaEstados()
            ' Selecting the first state fires COMBO_Estado_SelectedIndexChanged, which in turn
            ' loads that state's cities and municipalities.
            COMBO_Estado.Text = COMBO_Estado.Items(0)
        Else
            COMBO_Asenta.Items.Clear()
            COMBO_Municipio.Items.Clear()
            COMBO_Estado.Items.Clear()
            COMBO_Ciudad.Items.Clear()
            COMBO_Asenta.Text = ""
            COMBO_Municipio.Text = ""
            COMBO_Estado.Text = ""
            COMBO_Ciudad.Text = ""
        End If
    End Sub
    Sub CargaPaises()
        ' ShowDialog blocks until the query dialog closes, so ExeDt is read only afterwards; the
        ' same shared dialog instance serves every lookup on this form.
        With EsperaVenta
            .ExeTimer = "EJECUTA QUERY"
            .ExeConexion = ConexionPaises
            .ExeQuery = "SELECT * FROM PAISES"
            .ShowDialog()

            COMBO_Pais.Items.Clear()
            For i As Integer = 0 To .ExeDt.Rows.Count - 1
                COMBO_Pais.Items.Add(Trim(.ExeDt.Rows(i).Item("PAIS")))

            Next i
        End With

    End Sub
    Sub CargaCodigoPostal()
        With EsperaVenta
            .ExeTimer = "EJECUTA QUERY"
            .ExeConexion = ConexionSepomex
            .ExeQuery = "SELECT * FROM LISTA_CP WHERE "
            .ShowDialog()

            For i As Integer = 0 To .ExeDt.Rows.Count - 1
                TEXTBOX_CodigoPostal.Text = Trim(.ExeDt.Rows(i).Item("CODIGO_POSTAL"))

            Next i
        End With

    End Sub
    Private Sub TEXTBOX_CodigoPostal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.Click

    End Sub

    Private Sub TEXTBOX_CodigoPostal_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.Disposed

    End Sub

    Private Sub TEXTBOX_CodigoPostal_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.GotFocus

    End Sub

    Private Sub TEXTBOX_CodigoPostal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TEXTBOX_CodigoPostal.KeyPress
        ' vbCr is the carriage return sent by the Enter key, so pressing Enter in the box runs the
        ' lookup immediately.
        If e.KeyChar = vbCr Then
            ValidaCodigoPostal()
        End If
    End Sub

    Private Sub TEXTBOX_CodigoPostal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.LostFocus

    End Sub

  

    Private Sub TEXTBOX_CodigoPostal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.MouseEnter
        TOOLTIP_Campos.SetToolTip(TEXTBOX_CodigoPostal, "Si sabes el CP escríbelo y presiona 'Enter'")
    End Sub

    Private Sub TEXTBOX_CodigoPostal_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.TabIndexChanged

    End Sub

    Private Sub TEXTBOX_CodigoPostal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_CodigoPostal.TextChanged
        ' Any keystroke invalidates a previous match, forcing a new lookup before the state combo
        ' is used again.
        CPValido = False
    End Sub

    Private Sub COMBO_Estado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Estado.Click
        ' Validation runs lazily when the user reaches the state combo, and is skipped if the
        ' current code already matched.
        If CPValido = False Then
            ValidaCodigoPostal()
        End If
    End Sub

    Private Sub COMBO_Estado_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMBO_Estado.GotFocus
        If CPValido = False Then
            ValidaCodigoPostal()
        End If

    End Sub
    Sub ValidaCodigoPostal()


        Try
            ' An empty code or a non-Mexican country leaves CPValido unchanged and runs no query.
            If TEXTBOX_CodigoPostal.Text = "" Then Exit Sub 'Si esta Vacío sal

            If COMBO_Pais.Text <> "México" Then Exit Sub

            EsperaVenta.ExeTimer = "EJECUTA QUERY"
            EsperaVenta.ExeConexion = ConexionSepomex
            ' Single quotes in the typed code are doubled so they stay inside the SQL literal, and
            ' TRIM on the column makes padded stored codes match.
            EsperaVenta.ExeQuery = "SELECT * FROM LISTA_CP WHERE TRIM(CODIGO_POSTAL)='" & Replace(Trim(TEXTBOX_CodigoPostal.Text), "'", "''") & "'"
            EsperaVenta.ShowDialog()


            Dim DtCodigoPostal As New DataTable
            DtCodigoPostal = EsperaVenta.ExeDt

            If DtCodigoPostal.Rows.Count = 1 Then
                'SI SOLO EXISTE UNA COLONIA PARA EL CODIGO POSTAL, SE AGREGA EL ESTADO Y MUNICIPIO A LOS COMBOS
                If COMBO_Estado.Text <> Trim(DtCodigoPostal.Rows(0).Item("ESTADO")) Then COMBO_Estado.Text = Trim(DtCodigoPostal.Rows(0).Item("ESTADO"))
                ' The state is set first because changing it reloads the municipality list and
                ' selects its first entry; the municipality is then overwritten with the one from
                ' the postal row, which fires its own handler to pick the city and load
                ' settlements.
                If COMBO_Municipio.Text <> Trim(DtCodigoPostal.Rows(0).Item("MUNICIPIO")) Then COMBO_Municipio.Text = Trim(DtCodigoPostal.Rows(0).Item("MUNICIPIO"))
                CPValido = True 'SIRVE PARA QUE SI CONSIDERE UN BUSQUEDA PREVIA DEL CODIGO POSTAL, OSEA VALIDO. EVITAMOS CONCULTARLO ANTES DE CADA DESPLIEGUE DE ASENTAMIENTO
            ElseIf DtCodigoPostal.Rows.Count = 0 Then
                ' Clearing the box also fires TextChanged, which sets CPValido to False as well.
                MsgBox("Éste Código Postal No existe en la Base de Datos de SEPOMEX. Favor de Verificar nuevamente o omitir este campo.", MsgBoxStyle.Exclamation)
                TEXTBOX_CodigoPostal.Text = ""
                CPValido = False
            Else
                ' Several rows, for example three settlements sharing one code, fill nothing and
                ' leave the flag False, so the next visit to the state combo queries again.
                CPValido = False
            End If
        Catch ex As Exception
            ' Any failure during the lookup is treated as an unmatched code.
            CPValido = False
        End Try
    End Sub

   

    
    Private Sub COMBO_Estado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Estado.SelectedIndexChanged
        If COMBO_Pais.Text <> "México" Then

        Else
            ' Cities are loaded first and "N/A" is appended after them, so it is always the last
            ' city item and serves as the marker for no single city.
            CargaCiudades()
            COMBO_Ciudad.Items.Add("N/A")
            CargaMunicipios()
            ' Selecting the first municipality fires COMBO_Municipio_SelectedIndexChanged, which
            ' chooses the city and loads settlements.
            COMBO_Municipio.Text = COMBO_Municipio.Items(0)

        End If
    End Sub

    Sub CargaEstados()
            With EsperaVenta
                .ExeTimer = "EJECUTA QUERY"
                .ExeConexion = ConexionSepomex
                .ExeQuery = "SELECT * FROM ESTADOS"
                .ShowDialog()

                COMBO_Estado.Items.Clear()
                For i As Integer = 0 To .ExeDt.Rows.Count - 1
                    COMBO_Estado.Items.Add(Trim(.ExeDt.Rows(i).Item("ESTADO")))

                Next i
            End With

    End Sub
    Sub CargaCiudades()
        With EsperaVenta
            .ExeTimer = "EJECUTA QUERY"
            .ExeConexion = ConexionSepomex
            ' The state name comes straight from the combo text with quotes doubled; the TRIM on
            ' the column lets padded stored names match.
            .ExeQuery = "SELECT * FROM CIUDADES WHERE TRIM(ESTADO)='" & Replace(COMBO_Estado.Text, "'", "''") & "'"
            .ShowDialog()

            COMBO_Ciudad.Items.Clear()
            For i As Integer = 0 To .ExeDt.Rows.Count - 1
                COMBO_Ciudad.Items.Add(Trim(.ExeDt.Rows(i).Item("CIUDAD")))

            Next i
        End With
    End Sub
    Sub CargaMunicipios()
        With EsperaVenta
            .ExeTimer = "EJECUTA QUERY"
            .ExeConexion = ConexionSepomex
            ' Municipalities are filtered by state the same way as cities.
            .ExeQuery = "SELECT * FROM MUNICIPIOS WHERE TRIM(ESTADO)='" & Replace(COMBO_Estado.Text, "'", "''") & "'"
            .ShowDialog()

            COMBO_Municipio.Items.Clear()
            For i As Integer = 0 To .ExeDt.Rows.Count - 1
                COMBO_Municipio.Items.Add(Trim(.ExeDt.Rows(i).Item("MUNICIPIO")))

            Next i
        End With

    End Sub
    Sub CargaAsentamientos()
        With EsperaVenta
            .ExeTimer = "EJECUTA QUERY"
            .ExeConexion = ConexionSepomex
            ' Settlements live in a table named after the state, so a state "Jalisco" queries
            ' [Jalisco]; any "]" is stripped from the name so it cannot close the bracketed
            ' identifier early, and the municipality filter doubles quotes.
            .ExeQuery = "SELECT ASENTAMIENTO,MUNICIPIO FROM [" & Replace(COMBO_Estado.Text, "]", "") & "] WHERE TRIM(MUNICIPIO)='" & Replace(COMBO_Municipio.Text, "'", "''") & "'"
            .ShowDialog()

            COMBO_Asenta.Items.Clear()
            For i As Integer = 0 To .ExeDt.Rows.Count - 1
                COMBO_Asenta.Items.Add(Trim(.ExeDt.Rows(i).Item("ASENTAMIENTO")))

            Next i
        End With


    End Sub
    Private Sub COMBO_Municipio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Municipio.SelectedIndexChanged
        If COMBO_Pais.Text <> "México" Then


        Else
            'SELECCIONADO EL ESTADO Y MUNICIPIO, SE BUSCA SI SOLO TIENE UNA CIUDAD
            With EsperaVenta
                .ExeTimer = "EJECUTA QUERY"
                .ExeConexion = ConexionSepomex
                ' Both municipality and state filter the cities, since one municipality name can
                ' occur in more than one state.
                .ExeQuery = "SELECT * FROM CIUDADES WHERE TRIM(MUNICIPIO)='" & Replace(COMBO_Municipio.Text, "'", "''") & "' AND TRIM(ESTADO)='" & Replace(COMBO_Estado.Text, "'", "''") & "'"
                .ShowDialog()

                ' Exactly one city is filled in; zero or several rows fall back to "N/A".
                If .ExeDt.Rows.Count = 1 Then
                    ' The inequality check matters because setting the city fires the city
                    ' handler, which sets the municipality back; comparing first keeps the two
                    ' handlers from reassigning each other in a loop.
                    If COMBO_Ciudad.Text <> Trim(.ExeDt.Rows(0).Item("CIUDAD")) Then COMBO_Ciudad.Text = Trim(.ExeDt.Rows(0).Item("CIUDAD"))
                Else
                    COMBO_Ciudad.Text = "N/A"
                End If
            End With

            CargaAsentamientos()
            ' The settlement text is cleared after reloading so a value from the previous
            ' municipality is not kept.
            COMBO_Asenta.Text = ""
        End If
    End Sub

    Private Sub COMBO_Ciudad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Ciudad.SelectedIndexChanged
        If COMBO_Pais.Text <> "México" Then

        Else
            ' "N/A" means no particular city, so no lookup is made.
            If COMBO_Ciudad.Text = "N/A" Then Exit Sub
            With EsperaVenta
                .ExeTimer = "EJECUTA QUERY"
                .ExeConexion = ConexionSepomex
                .ExeQuery = "SELECT * FROM CIUDADES WHERE TRIM(CIUDAD)='" & Replace(COMBO_Ciudad.Text, "'", "''") & "' AND TRIM(ESTADO)='" & Replace(COMBO_Estado.Text, "'", "''") & "'"
                .ShowDialog()


                ' One row gives the municipality; several rows, such as a city name found in two
                ' municipalities of the state, fall back to "N/A".
                If .ExeDt.Rows.Count = 1 Then
                    If COMBO_Municipio.Text <> Trim(.ExeDt.Rows(0).Item("MUNICIPIO")) Then COMBO_Municipio.Text = Trim(.ExeDt.Rows(0).Item("MUNICIPIO"))
                Else
                    COMBO_Ciudad.Text = "N/A"
                End If


            End With

        End If
    End Sub

    Private Sub COMBO_Asenta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMBO_Asenta.GotFocus
    End Sub

    Private Sub COMBO_Asenta_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles COMBO_Asenta.MouseEnter
        TOOLTIP_Campos.SetToolTip(COMBO_Asenta, "Colonia,Fraccionamiento,etc.")
    End Sub

    Private Sub COMBO_Asenta_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMBO_Asenta.SelectedIndexChanged
        ' Picking a settlement from the list counts as valid and unlocks the remaining fields.
        UltimosDatos(False)
    End Sub

    Private Sub TEXTBOX_Calle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Calle.Click
        ' Clicking or entering the street box checks the settlement first, so the remaining fields
        ' lock or unlock before the user types there.
        ValidandoAsentamiento()

    End Sub

    Private Sub TEXTBOX_Calle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TEXTBOX_Calle.GotFocus
        ValidandoAsentamiento()

    End Sub

    Private Sub TEXTBOX_Calle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TEXTBOX_Calle.TextChanged

    End Sub
    Sub ValidandoAsentamiento()
        'VALIDANDO EL ASENTAMIENTO...... SE DEBE SELECCIONAR ó BUSCAR YA QUE ASÍ VIENE EL FRXtraReport
        Dim ValorAsentamiento As String = ""
        If COMBO_Pais.Text <> "México" Then
        Else
            ' An exact trimmed match against a listed settlement needs no search and leaves the
            ' read-only state as it is.
            For i = 0 To COMBO_Asenta.Items.Count - 1
                If Trim(COMBO_Asenta.Text) = Trim(COMBO_Asenta.Items(i)) Then Exit Sub
            Next i
            'SE BUSCA EL ASENTAMIENTO
            FiltraAsentamientos.COMBO_Campo.Text = "ASENTAMIENTO"
            ' The search dialog opens pre-filled with the typed text as an ASENTAMIENTO filter.
            FiltraAsentamientos.TEXTBOX_Buscar.Text = Trim(COMBO_Asenta.Text)
            Try
                FiltraAsentamientos.ShowDialog()
                ValorAsentamiento = FiltraAsentamientos.AsentamientoSeleccionado
            Catch ex As Exception
                ' If the dialog fails, the fields are locked.
                UltimosDatos(True)
                Exit Sub
            End Try

            ' An empty selection locks the remaining fields; any returned value unlocks them.
            If ValorAsentamiento = "" Then UltimosDatos(True) Else UltimosDatos(False)
        End If
    End Sub
    ''' <summary>
    ''' True makes the street, exterior and interior numbers, both phones and email read-only; False
    ''' lets the user edit them.
    ''' </summary>
    Sub UltimosDatos(ByVal SoloLectura As Boolean)
        TEXTBOX_Calle.ReadOnly = SoloLectura
        TEXTBOX_NumExt.ReadOnly = SoloLectura
        TEXTBOX_NumInt.ReadOnly = SoloLectura
        TEXTBOX_Tel1.ReadOnly = SoloLectura
        TEXTBOX_Tel2.ReadOnly = SoloLectura
        TEXTBOX_Email.ReadOnly = SoloLectura
    End Sub
    Private Sub TOOLTIP_Campos_Popup(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles TOOLTIP_Campos.Popup

    End Sub

   
    Private Sub LABEL_Asentamiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LABEL_Asentamiento.Click

    End Sub

    Private Sub LABEL_Asentamiento_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LABEL_Asentamiento.GotFocus

    End Sub

    Private Sub LABEL_Asentamiento_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LABEL_Asentamiento.MouseDown

    End Sub

    Private Sub LABEL_Asentamiento_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LABEL_Asentamiento.MouseEnter
        TOOLTIP_Campos.SetToolTip(LABEL_Asentamiento, "Colonia,Fraccionamiento,etc.")
    End Sub

    Private Sub LABEL_Asentamiento_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LABEL_Asentamiento.MouseMove

    End Sub

    Private Sub LABEL_CodigoPostal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LABEL_CodigoPostal.Click
    End Sub

    Private Sub LABEL_CodigoPostal_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles LABEL_CodigoPostal.MouseEnter
        ' The tooltip text is set again on every mouse entry, replacing whatever text the label
        ' had before.
        TOOLTIP_Campos.SetToolTip(LABEL_CodigoPostal, "Si sabes el CP escríbelo y presiona 'Enter'")
    End Sub

    Private Sub LABEL_CodigoPostal_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LABEL_CodigoPostal.MouseHover

    End Sub

   
End Class
