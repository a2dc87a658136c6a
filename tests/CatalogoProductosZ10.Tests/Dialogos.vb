''' <summary>
''' Responde el próximo cuadro modal (MsgBox) con el resultado dado, como lo haría el usuario.
''' </summary>
Module Dialogos
    Public Sub Responder(ByVal Resultado As DialogResult)
        Dim T As New Timer With {.Interval = 50}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms
                                   If F.Modal Then
                                       T.Stop()
                                       F.DialogResult = Resultado
                                       Return
                                   End If
                               Next
                           End Sub
        T.Start()
    End Sub
End Module
