' Lets the user pick a country from the PAISES table of a local Access database, refiltering the
' grid on each change to the search box. The chosen country is handed to AltaPaso4, shown modally.
' The connection opened on load is closed by Escape and by the apply and cancel buttons.
Imports DataBaseControl

Public Class AltaPaso3

    Public ConexionPaises As String

    Public Sub New()
        '// Genero La Conexion
        ConexionPaises = AC_PDV.Conexion(Application.StartupPath & "\Data\DB_PaisesOracle.mdb", "", "")

        InitializeComponent()
    End Sub



    Public Sub Aplicar()
        ' The selected grid row is what the next step receives; the search text is used when no row is current.
        If Datos.CurrentRow IsNot Nothing Then
            AltaPaso4.Paso3 = Datos.CurrentRow.Cells("PAIS").Value.ToString()
        Else
            AltaPaso4.Paso3 = TEXTBOX_Buscar.Text
        End If
        AltaPaso4.ShowDialog()
    End Sub

    Public Sub KeyDownPress(ByVal e As KeyEventArgs)
        Select Case e.KeyValue
            Case Keys.Enter
                Aplicar()
            Case Keys.Escape
                AC_PDV.CerrarConexion()
                Me.Close()
            ' F4 and F5 are caught but do nothing.
            Case Keys.F4
            Case Keys.F5
        End Select
    End Sub

    Private Sub AltaPaso3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '// Abro la Conexion no la cierro pero ojo.
        AC_PDV.AbrirConexion(ConexionPaises)

        ' Doubling single quotes keeps a name like O'Neil inside the literal; an empty search
        ' gives LIKE '%%', listing every row.
        Datos.DataSource = AC_PDV.QueryExe(ConexionPaises, "SELECT * FROM PAISES WHERE PAIS LIKE '%" & Replace(TEXTBOX_Buscar.Text, "'", "''") & "%'")

        ' Width errors, such as a missing column, are ignored so the form still loads.
        Try
            Datos.Columns("PAIS").Width = "250"
            Datos.Columns("DESCRIPCION").Width = "500"
        Catch ex As Exception

        End Try

    End Sub

    Private Sub TEXTBOX_Buscar_TextChanged(sender As Object, e As EventArgs) Handles TEXTBOX_Buscar.TextChanged
        ' Same query as on load, run over the connection opened there.
        Datos.DataSource = AC_PDV.QueryExe(ConexionPaises, "SELECT * FROM PAISES WHERE PAIS LIKE '%" & Replace(TEXTBOX_Buscar.Text, "'", "''") & "%'")
    End Sub

    Private Sub PICTURE_Aplicar_Click(sender As Object, e As EventArgs) Handles PICTURE_Aplicar.Click
        AC_PDV.CerrarConexion()
        Aplicar()
    End Sub

    Private Sub PICTURE_Cancelar_Click(sender As Object, e As EventArgs) Handles PICTURE_Cancelar.Click
        AC_PDV.CerrarConexion()
        Me.Close()
    End Sub
End Class
