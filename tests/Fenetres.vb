<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Fenetres

    ' Ferme les boîtes modales (MessageBox, MsgBox) qui s'ouvrent pendant l'action et rend leurs titres.
    Function Fermees(action As Action) As List(Of String)
        Dim titres As New List(Of String)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Modal Then titres.Add(f.Text) : f.Close() : Exit For
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return titres
    End Function

End Module
