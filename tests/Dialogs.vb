' Mono shows MessageBox, OpenFileDialog and the program's dialogs as modal forms listed in
' Application.OpenForms. A timer finds the one named and hands it to the test, which closes it.
Module Dialogs

    Public Sub OnDialog(ByVal typeName As String, ByVal handle As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.GetType().Name = typeName AndAlso f.Visible Then
                                           timer.Stop()
                                           handle(f)
                                           Return
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Public Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
    End Function

End Module
