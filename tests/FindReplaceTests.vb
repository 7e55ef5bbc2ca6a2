' The Find/Replace window as Form1 opens it on its editor box.
Public Class FindReplaceTests
    Inherits FormTest

    Private ReadOnly editor As TextBox
    Private ReadOnly dialog As FindReplaceDialog

    ''' <summary>
    ''' Each test gets a fresh Form1 from FormTest. In this text, "two" starts at 4 and 12, and
    ''' "one" and "One" start at 0 and 8. Button12 opens the dialog, which is found as the form's
    ''' only owned FindReplaceDialog.
    ''' </summary>
    Public Sub New()
        editor = Control(Of TextBox)(form, "txtEditor")
        editor.Text = "one two One two"
        Click(Control(Of Button)(form, "Button12"))
        dialog = form.OwnedForms.OfType(Of FindReplaceDialog).Single()
    End Sub

    ''' <summary>
    ''' Fills the dialog's fields as a user would, then clicks the named button. It returns the
    ''' message boxes that the click showed.
    ''' </summary>
    Private Function Use(find As String, button As String, Optional replace As String = "", Optional matchCase As Boolean = False, Optional down As Boolean = True) As List(Of String)
        Control(Of TextBox)(dialog, "txtFind").Text = find
        Control(Of TextBox)(dialog, "txtReplace").Text = replace
        Control(Of CheckBox)(dialog, "chkMatchCase").Checked = matchCase
        Control(Of RadioButton)(dialog, If(down, "rbDown", "rbUp")).Checked = True
        Return Click(Control(Of Button)(dialog, button))
    End Function

    <Fact>
    Public Sub FindNextSelectsEachMatchDownThenUpAndSaysWhenThereIsNoneLeft()
        ' Click's timer looks only at modal forms, so this window is never treated as a dialog to
        ' answer.
        Assert.False(dialog.Modal)
        Use("two", "btnFindNext")
        Assert.Equal(4, editor.SelectionStart)
        Use("two", "btnFindNext")
        Assert.Equal({12, 3}, {editor.SelectionStart, editor.SelectionLength})
        ' Searching down from the match at 12 finds nothing further.
        Assert.Equal({"Text not found."}, Use("two", "btnFindNext"))
        ' Searching up from the selection at 12 lands on the earlier match at 4.
        Use("two", "btnFindNext", down:=False)
        Assert.Equal(4, editor.SelectionStart)
    End Sub

    <Fact>
    Public Sub MatchCaseDecidesWhichMatchIsFound()
        Use("ONE", "btnFindNext")
        Assert.Equal(0, editor.SelectionStart)
        Use("One", "btnFindNext", matchCase:=True)
        Assert.Equal(8, editor.SelectionStart)
        Assert.Equal({"Text not found."}, Use("ONE", "btnFindNext", matchCase:=True))
    End Sub

    <Fact>
    Public Sub ReplaceChangesTheSelectedMatchAndSelectsTheNext()
        ' With nothing selected yet, the first Replace only selects the match at 4. The second
        ' replaces it and selects the next "two", now at 10 because "2" is two characters shorter.
        Use("two", "btnReplace", "2")
        Assert.Equal("one two One two", editor.Text)
        Use("two", "btnReplace", "2")
        Assert.Equal("one 2 One two", editor.Text)
        Assert.Equal(10, editor.SelectionStart)
    End Sub

    <Fact>
    Public Sub ReplaceAllReplacesEveryMatchAndCountsThem()
        ' With match case off, "ONE" matches both "one" and "One".
        Assert.Equal({"2 occurrence(s) replaced."}, Use("ONE", "btnReplaceAll", "1"))
        Assert.Equal("1 two 1 two", editor.Text)
    End Sub

    <Fact>
    Public Sub AnEmptySearchTextDoesNothing()
        ' For each button, empty search text must show no message and leave the text and selection
        ' untouched.
        For Each button In {"btnFindNext", "btnReplace", "btnReplaceAll"}
            Assert.Empty(Use("", button, "x"))
        Next
        Assert.Equal("one two One two", editor.Text)
        Assert.Equal(0, editor.SelectionLength)
    End Sub

End Class
