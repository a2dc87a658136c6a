''' <summary>
''' Tool window for the CajaV10 form: one picture opens CorteCaja, another closes the window, and a
''' third applies an extra cash discount to the current pre-order row after a key prompt.
''' AplicaDescuentoEspecial subtracts DescuentoEspecial from the row's final price and saves the row
''' through EditaTabla_PREORDEN_TEMP. It then updates the total label and the grid on CajaV10 and
''' reloads DtPreordenTemp from the PREORDEN_TEMP table. The close timer retries Close until it
''' succeeds.
''' </summary>
Public Class Herramientas

    Private Sub PICTURE_Corte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Corte.Click
        CorteCaja.ShowDialog()
    End Sub

    Private Sub PICTURE_Escapar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Escapar.Click
        Close()
    End Sub
    Private Sub Herramientas_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The timer disables itself first so that ticks don't stack up; Cerrar turns it back on only
    ''' if Close throws, so the close is retried on a later tick.
    ''' </summary>
    Private Sub TIMER_Cerrar_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TIMER_Cerrar.Tick
        TIMER_Cerrar.Enabled = False
        Cerrar()
    End Sub
    Private Sub Cerrar()
        Try
            Close()
        Catch ex As Exception
            TIMER_Cerrar.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' This field is set by the prompt and read by AplicaDescuentoEspecial through CDbl, so it must
    ''' hold numeric text.
    ''' </summary>
    Public DescuentoEspecial As String
    Private Sub PICTURE_Editar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PICTURE_Editar.Click
        Dim IndexPreorden As Integer
        ' An empty or non-numeric discount entry cancels. LABEL_Num holds the 1-based line number, so 1 is
        ' subtracted to get the row index.
        If InputBox("Escriba Clave") = "descuento2010" Then
            DescuentoEspecial = InputBox("Escriba el Descuento adicional en Efectivo")
            If DescuentoEspecial = "" OrElse Not IsNumeric(DescuentoEspecial) Then Exit Sub
            IndexPreorden = CInt(Val(CajaV10.LABEL_Num.Text) - 1)
            AplicaDescuentoEspecial(IndexPreorden)
        End If
    End Sub

    ''' <summary>
    ''' IndexPreorden is a 0-based index into DtPreordenTemp, while EditaTabla_PREORDEN_TEMP
    ''' receives IndexPreorden + 1. Example: price 100, discount 15 and quantity 2 give a final
    ''' price of 85 and an amount of 170. The total label drops once by 15, not once per unit.
    ''' </summary>
    Public Sub AplicaDescuentoEspecial(ByVal IndexPreorden As Integer)
        Dim NewPrecioFinal As String
        'Resta el descuento especial al precio final
        NewPrecioFinal = Trim((DtPreordenTemp.Rows(IndexPreorden).Item("PRECIO_FINAL"))) - CDbl(DescuentoEspecial)

        'Redondeando el precio final para poder ser asignado
        NewPrecioFinal = RedondearPrecio(NewPrecioFinal, 2)
        If EditaTabla_PREORDEN_TEMP(IndexPreorden + 1, Trim((DtPreordenTemp.Rows(IndexPreorden).Item("CANTIDAD"))), Trim((DtPreordenTemp.Rows(IndexPreorden).Item("PRECIO_NORMAL"))), NewPrecioFinal, Val(NewPrecioFinal) * Val(Trim((DtPreordenTemp.Rows(IndexPreorden).Item("CANTIDAD"))))) = True Then
            DtPreordenTemp.Rows(IndexPreorden).Item("IMPORTE") = Val(NewPrecioFinal) * Val(Trim((DtPreordenTemp.Rows(IndexPreorden).Item("CANTIDAD"))))
            CajaV10.LABEL_TotalPagar.Text = CajaV10.LABEL_TotalPagar.Text - CDbl(DescuentoEspecial)
            CajaV10.LABEL_TotalPagar.Text = RedondearDecimales(CajaV10.LABEL_TotalPagar.Text, 2)
            CajaV10.DATAGRID_Preorden.DataSource = DtPreordenTemp
            CajaV10.ActuTotalPagar()
            ' The grid is bound to the edited table before DtPreordenTemp is replaced by a fresh
            ' query result.
            DtPreordenTemp = AC_TMP.QueryExe(ConexionAccessTMP, "SELECT * FROM PREORDEN_TEMP")
        Else
            MsgBox("Error al Aplicar el Descuento en Preorden", MsgBoxStyle.Critical)
        End If
    End Sub

End Class
