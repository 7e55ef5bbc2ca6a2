''' <summary>
''' Turns clicks on the Find Next, Replace and Replace All buttons into events carrying the find
''' text, the replacement text and the match-case box, plus the Down option for all but Replace All.
''' The window itself searches nothing, so the subscriber to each event does the work. Close only
''' closes the window.
''' </summary>
Public Class FindReplaceDialog

    Public Event FindNext(searchText As String, matchCase As Boolean, searchDown As Boolean)
    Public Event ReplaceNext(searchText As String, replaceText As String, matchCase As Boolean, searchDown As Boolean)
    Public Event ReplaceAll(searchText As String, replaceText As String, matchCase As Boolean)

    Private Sub btnFindNext_Click(sender As Object, e As EventArgs) Handles btnFindNext.Click
        RaiseEvent FindNext(txtFind.Text, chkMatchCase.Checked, rbDown.Checked)
    End Sub

    Private Sub btnReplace_Click(sender As Object, e As EventArgs) Handles btnReplace.Click
        RaiseEvent ReplaceNext(txtFind.Text, txtReplace.Text, chkMatchCase.Checked, rbDown.Checked)
    End Sub

    Private Sub btnReplaceAll_Click(sender As Object, e As EventArgs) Handles btnReplaceAll.Click
        RaiseEvent ReplaceAll(txtFind.Text, txtReplace.Text, chkMatchCase.Checked)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Close()
    End Sub

End Class
