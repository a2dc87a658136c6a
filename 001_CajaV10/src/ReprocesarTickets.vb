''' <summary>
''' Reprints a sale as XML from its order number. The number typed in TEXTBOX_Ticket selects every
''' REGISTRO_VENTA row with that ORDEN_ID from the Access sales database. Each sale row is copied
''' into an in-memory DETALLE table, followed by an extra discount row whenever its net final price
''' differs from normal price times quantity. The table is written to TempXML.xml in the application
''' folder, and that file's text is shown in TEXTBOX_DetalleTicket.
''' </summary>
Public Class ReprocesarTickets

    Private Sub BOTON_ProcesarTicket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BOTON_ProcesarTicket.Click
        Dim Dt_Ventas As New DataTable
        Dim TurnoID As String = "0"
        Dim OrdenID As Long
        ' Text that is not a whole number gets the same not-found message as a number with no
        ' sales, so no query is run.
        If Not Long.TryParse(Trim(TEXTBOX_Ticket.Text), OrdenID) Then
            MsgBox("No se encontró este ticket")
            Exit Sub
        End If
        'Obtener la venta a partir de MSACCESS
        Dt_Ventas = DataBaseControl.AC_PDV.QueryExe(DataBaseControl.ConexionAccessPDV, "SELECT * FROM REGISTRO_VENTA WHERE ORDEN_ID=" & OrdenID.ToString())

        ' An order with no rows stops here, so the XML file is neither written nor replaced.
        If Dt_Ventas.Rows.Count = 0 Then
            MsgBox("No se encontró este ticket")
        Else
            Dim DATASET_TICKET As New DataSet
            DATASET_TICKET.Tables.Add("DETALLE")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("MOVIMIENTO_INVENTARIO_ID")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("ES_DESCUENTO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("DESCUENTO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("DESCRIPCION")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("MONTO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("CANTIDAD")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("PRECIO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("PRODUCTO_ID")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("ARTICULO_ID")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("UNIDAD_MEDIDA")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("LOTE_DESCUENTO")


            DATASET_TICKET.Tables("DETALLE").Columns.Add("MONEDERO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("CLAVE_MONEDERO")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("ESTATUS_MONEDERO")


            DATASET_TICKET.Tables("DETALLE").Columns.Add("ESTATUS_INV")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("ERROR_INV")

            DATASET_TICKET.Tables("DETALLE").Columns.Add("ESTATUS_INTER")
            DATASET_TICKET.Tables("DETALLE").Columns.Add("ERROR_INTER")

            Dim ROW_DETALLE As DataRow

            DATASET_TICKET.AcceptChanges()

            'VALIDAR QUE TENGA DESCUENTO O NO///////////

            'DETALLE COMPLETO///

            For i As Integer = 0 To Dt_Ventas.Rows.Count - 1
                ' A failure on one row is shown and that row is skipped, but the discount check
                ' below still runs for it.
                Try

                    ROW_DETALLE = DATASET_TICKET.Tables("DETALLE").NewRow
                    ROW_DETALLE("MOVIMIENTO_INVENTARIO_ID") = Trim(Dt_Ventas.Rows(i)("NUM"))
                    ROW_DETALLE("ES_DESCUENTO") = False
                    ROW_DETALLE("DESCUENTO") = 0
                    ROW_DETALLE("DESCRIPCION") = Trim(Dt_Ventas.Rows(i)("DESCRIPCION"))
                    ' Val yields 0 for text that is not numeric, so a bad price or quantity
                    ' produces a MONTO of 0 instead of an error.
                    ROW_DETALLE("MONTO") = Val(Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))) * Val(Trim(Dt_Ventas.Rows(i)("CANTIDAD")))
                    ROW_DETALLE("CANTIDAD") = Trim(Dt_Ventas.Rows(i)("CANTIDAD"))
                    ROW_DETALLE("PRECIO") = Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))
                    ROW_DETALLE("PRODUCTO_ID") = System.DBNull.Value
                    ROW_DETALLE("ARTICULO_ID") = Trim(Dt_Ventas.Rows(i)("ARTICULO_ID"))
                    ROW_DETALLE("UNIDAD_MEDIDA") = System.DBNull.Value

                    ' Only product rows get these MONEDERO values; discount rows leave them empty.
                    ROW_DETALLE("MONEDERO") = "0"
                    ROW_DETALLE("CLAVE_MONEDERO") = "0"
                    ROW_DETALLE("ESTATUS_MONEDERO") = "FALSE"


                    ROW_DETALLE("ESTATUS_INV") = "FALSE"
                    ROW_DETALLE("ERROR_INV") = "FALSE"
                    ROW_DETALLE("ESTATUS_INTER") = "FALSE"
                    ROW_DETALLE("ERROR_INTER") = "FALSE"


                    DATASET_TICKET.Tables("DETALLE").Rows.Add(ROW_DETALLE)
                    DATASET_TICKET.Tables("DETALLE").AcceptChanges()

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try


                ' Compares the net final price with the undiscounted total, rounded to cents, so
                ' differences smaller than half a cent add no discount row.
                If Math.Round(Val(Trim(Dt_Ventas.Rows(i)("PRECIO_FINAL_NETO"))) - Val(Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))) * Val(Trim(Dt_Ventas.Rows(i)("CANTIDAD"))), 2) <> 0 Then
                    Try
                        ROW_DETALLE = DATASET_TICKET.Tables("DETALLE").NewRow
                        ROW_DETALLE("MOVIMIENTO_INVENTARIO_ID") = Trim(Dt_Ventas.Rows(i)("NUM"))
                        ROW_DETALLE("ES_DESCUENTO") = True
                        ' Gives the discount as a percentage of the undiscounted total. With
                        ' PRECIO_NORMAL 50, CANTIDAD 2 and PRECIO_FINAL_NETO 90, this is 100 -
                        ' 9000/100 = 10. A final price above the total, such as 110, gives -10.
                        ROW_DETALLE("DESCUENTO") = ContableControlV10.RedondearDecimales(100 - (Val(Trim(Dt_Ventas.Rows(i)("PRECIO_FINAL_NETO"))) * 100) / (Val(Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))) * Val(Trim(Dt_Ventas.Rows(i)("CANTIDAD")))), 2)
                        ROW_DETALLE("DESCRIPCION") = "DESCUENTO"
                        ' MONTO is the negated difference between the undiscounted total and the
                        ' final price. In the example it is (100 - 90) * -1 = -10, so the product
                        ' and discount rows together add up to the final price of 90.
                        ROW_DETALLE("MONTO") = (((Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))) * Val(Trim(Dt_Ventas.Rows(i)("CANTIDAD")))) - Trim(Dt_Ventas.Rows(i)("PRECIO_FINAL_NETO"))) * -1
                        ' A quantity of -1 times the positive PRECIO below gives the same negative
                        ' amount as MONTO.
                        ROW_DETALLE("CANTIDAD") = -1
                        ROW_DETALLE("PRECIO") = CDbl(((Trim(Dt_Ventas.Rows(i)("PRECIO_NORMAL"))) * Val(Trim(Dt_Ventas.Rows(i)("CANTIDAD")))) - Trim(Dt_Ventas.Rows(i)("PRECIO_FINAL_NETO")))
                        ROW_DETALLE("PRODUCTO_ID") = System.DBNull.Value
                        ROW_DETALLE("ARTICULO_ID") = Trim(Dt_Ventas.Rows(i)("ARTICULO_ID"))
                        ROW_DETALLE("UNIDAD_MEDIDA") = System.DBNull.Value


                        ROW_DETALLE("ESTATUS_INV") = "FALSE"
                        ROW_DETALLE("ERROR_INV") = "FALSE"
                        ROW_DETALLE("ESTATUS_INTER") = "FALSE"
                        ROW_DETALLE("ERROR_INTER") = "FALSE"

                        DATASET_TICKET.Tables("DETALLE").Rows.Add(ROW_DETALLE)
                        DATASET_TICKET.Tables("DETALLE").AcceptChanges()

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try


                End If

            Next



            'GUARDAR EN ARCHIVO TEMPORAL Y MOSTRARLO///

            If System.IO.File.Exists(Application.StartupPath & "\TempXML.xml") Then
                Kill(Application.StartupPath & "\TempXML.xml")
            End If

            DATASET_TICKET.WriteXml(Application.StartupPath & "\TempXML.xml")
            ' The textbox shows the file text as returned by ArchivosControl.AbrirFileTxt, not the
            ' DataSet itself.
            TEXTBOX_DetalleTicket.Text = ArchivosControl.AbrirFileTxt(Application.StartupPath & "\TempXML.xml")

        End If


    End Sub
End Class
