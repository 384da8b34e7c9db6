Imports System.Reflection

' Answers the modal dialogs and message boxes that a job opens, as a user would.
Module Dialogs

    ' Runs action; each form that opens meanwhile is handed to answer once.
    Sub Answer(ByVal action As Action, ByVal answer As Action(Of Form))
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each opened As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If opened.Visible AndAlso Not seen.Contains(opened) Then
                                           seen.Add(opened)
                                           answer(opened)
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            ' Stopped, not disposed: Mono's Timer goes on ticking after Dispose.
            timer.Stop()
        End Try
    End Sub

    ' Runs action and returns the text of each message box that it shows, closing each.
    Function Boxes(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Answer(action, Sub(box)
                           texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                           box.Close()
                       End Sub)
        Return texts
    End Function

End Module
