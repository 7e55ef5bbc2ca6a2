Imports System.Reflection

' Uses a form as its user does: clicks a button, answers each dialog that the click opens with the
' next answer, and reads and dismisses each message box.
Public Module Ui

    Public Function Control(Of T As Control)(parent As Control, name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Public Function Click(button As Button, ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim messages As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim answered As Integer = 0
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog In Application.OpenForms.OfType(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso seen.Add(f)).ToList()
                        Dim message = dialog.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If message IsNot Nothing Then
                            messages.Add(CStr(message.GetValue(dialog)))
                            dialog.DialogResult = DialogResult.OK
                        Else
                            answered += 1
                            answers(answered - 1)(dialog)
                        End If
                    Next
                End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return messages
    End Function

End Module

' A test on Form1 as the program creates and shows it.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly form As New Form1

    Protected Sub New()
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each owned In form.OwnedForms
            owned.Dispose()
        Next
        form.Dispose()
    End Sub

End Class
