''' <summary>
''' What a user does in MainWindow. Answering answers the modal dialogs that an action opens: a
''' timer, ticking in the dialog's own message loop, clicks the dialog's button of that name (or
''' closes a dialog without one) and keeps each dialog's message (Mono's message box holds it in
''' msgbox_text, other dialogs show it as their title).
''' </summary>
Public Module UserActions

    ''' <summary>
    ''' Types text into the box and leaves it for the Recalculate button; returns what the box shows then.
    ''' </summary>
    Public Function Enter(ByVal window As WindowsApplication1.MainWindow, ByVal box As TextBox, ByVal text As String) As String
        box.Focus()
        box.Text = text
        window.ButtonDraw.Focus()
        Return box.Text
    End Function

    Public Function Answering(ByVal answer As String, ByVal action As Action) As List(Of String)
        Dim messages As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Not answered.Contains(f)).ToList()
                    answered.Add(dialog)
                    Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    messages.Add(If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog))))
                    Dim button As Button = dialog.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = answer)
                    If button Is Nothing Then dialog.Close() Else button.PerformClick()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

End Module
