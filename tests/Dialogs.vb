' Answers the message boxes that the program shows, as its user would.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Module Dialogs
    ''' <summary>Runs action, answering each message box it shows with result; returns their captions.</summary>
    Function Answer(result As DialogResult, action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal).ToList()
                                           captions.Add(box.Text)
                                           box.DialogResult = result
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function
End Module
