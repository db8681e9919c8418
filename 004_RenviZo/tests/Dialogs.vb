Imports System.Windows.Forms
''' <summary>
''' Answers the message boxes a handler shows while it runs: a timer on the same thread ticks
''' inside the modal loop and closes each open box with the given result.
''' </summary>
Public Module Dialogs

    Public Function Answer(result As DialogResult, action As Action) As Integer
        Dim answered As Integer = 0
        Using t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                       box.DialogResult = result
                                       answered += 1
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return answered
    End Function

End Module
