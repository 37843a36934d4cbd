Imports System.Reflection

''' <summary>
''' Answers the message box or dialog that an action opens, so that no test waits on it, and raises
''' the events that a control has no PerformClick for.
''' </summary>
Friend Module Dialogs

    ''' <summary>Runs action and hands the newest modal window that it opens to answer. Returns that
    ''' window's message (a message box) or caption, or Nothing when none opened.</summary>
    Function OnDialog(ByVal action As Action, ByVal answer As Action(Of Form)) As String
        Dim seen As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                timer.Stop()
                Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                seen = If(message Is Nothing, dialog.Text, CStr(message.GetValue(dialog)))
                answer(dialog)
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>The message of the message box that action shows, answered with reply.</summary>
    Function MessageOf(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As String
        Return OnDialog(action, Sub(box) box.DialogResult = reply)
    End Function

    ''' <summary>Answers the file dialog that action opens with fileName.</summary>
    Sub ChooseFile(ByVal action As Action, ByVal fileName As String)
        Assert.NotNull(OnDialog(action,
            Sub(dialog)
                dialog.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = fileName
                DirectCast(dialog.AcceptButton, Button).PerformClick()
            End Sub))
    End Sub

    Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

End Module
