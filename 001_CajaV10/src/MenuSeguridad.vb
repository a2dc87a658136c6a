''' <summary>
''' Keyboard menu. Enter runs the highlighted line as option index plus one, and Escape closes
''' without running anything.
''' </summary>
Public Class MenuSeguridad

    'Variable para decirnos que posicion del menu esta apuntando al seleccionar con el mouse
    Public DatosIndexMenu As Integer

    'Detectamos cuando se pulsa UNA TECLA en el listbox
    Private Sub LISTBOX_MenuHerramientas_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles LISTBOX_MenuHerramientas.KeyDown

        'localizamos que tecla se pulso, con las teclas de cursores arriba y abajo, ya se detecta automaticamente cual es la linea del listbox donde esta el raton por medio del
        'botton del mouse
        Select Case e.KeyValue
            ' DatosIndexMenu starts at 0, so Enter before any selection change runs option 1. A
            ' value of -1 means no line is selected and is skipped.
            Case Keys.Enter
                'al presionar intro muy bien, significa que quiere elegir esa linea, se hace igual que en el evento por mouse
                'para eviatra clicks en el vacio
                If DatosIndexMenu >= 0 Then
                    'ejecutamos la opcion del menu, con el datosindexmenu pasamos la posicion cliqueada, los pasamos como parametros
                    AplicaOpcion(DatosIndexMenu + 1)
                End If
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Option numbers start at 1, matching the "1-" and "2-" prefixes of the list items.
    ''' </summary>
    Public Sub AplicaOpcion(ByVal Opcion As Integer)
        'creamos una tabla para filtrar posteriormente y general asi un gridview sin editar cabeceras

        'tomamos en cuenta que para elegir opcion del menu se debe pulsar intro, esto quiere decir que no solo se puede seleccionar una opcion pulsando intro, tambien se puede
        'desde el menu ver hemos elegido esta opcion pulsando intro, ya sea sobre la linea en el listbox o con cualquier botton del mouse
        'REALMENTE ESTO SOLO LO USAREMOS EN PROGRAMACION, cuando un usuario vea el menu solo puede elegir la opcion por keypadprincipal
        Select Case Opcion
            Case 1 'Seguridad-usuarios
            Case 2
                Me.Close()
        End Select

        ' Reached for every option, including numbers outside 1 and 2, so the menu always closes
        ' after a choice.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Follows the selection from both the mouse and the arrow keys. A cleared selection stores -1.
    ''' </summary>
    Private Sub LISTBOX_MenuHerramientas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LISTBOX_MenuHerramientas.SelectedIndexChanged
        'esta siempre que cambia la selccion esta atrapada, y no se si se mantendra en las siguiente listas
        'Me datosindexmenu*-1,solo nos da valores cuando se presiona algun boton del mouse sobre el listbox y es una linea que tiene contenido
        DatosIndexMenu = LISTBOX_MenuHerramientas.SelectedIndex
    End Sub

End Class
