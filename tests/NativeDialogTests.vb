' The COMDLG32.DLL group and IFileOpenDialog on the stand-ins in stubs/, whose user answers through
' the environment.
Public Class NativeDialogTests
    Inherits FormTest

    ' Clicks the button with the user's answer in the variable (Nothing: the user cancels) and
    ' returns what the message box says.
    Private Function Answer(button As String, variable As String, value As String) As String
        ' The Finally clears the variable even when Single throws, so the next test starts with it
        ' unset. Single also requires exactly one message box.
        Environment.SetEnvironmentVariable(variable, value)
        Try
            Return Click(Control(Of Button)(form, button)).Single()
        Finally
            Environment.SetEnvironmentVariable(variable, Nothing)
        End Try
    End Function

    <Fact>
    Public Sub GetOpenFileNameShowsTheChosenPath()
        Assert.Equal("Selected: /tmp/ä notes.txt", Answer("Button5", "COMDLG32_FILE", "/tmp/ä notes.txt"))
        Assert.Equal("Cancelled", Answer("Button5", "COMDLG32_FILE", Nothing))
    End Sub

    <Fact>
    Public Sub GetSaveFileNameAddsTheDefaultExtensionOnlyWhereThereIsNone()
        ' The dot in "v1.0" belongs to a folder, so "notes" still lacks an extension and gets the
        ' default one. "notes.md" keeps its own.
        Assert.Equal("File selected to save: /tmp/v1.0/notes.txt", Answer("Button8", "COMDLG32_FILE", "/tmp/v1.0/notes"))
        Assert.Equal("File selected to save: /tmp/notes.md", Answer("Button8", "COMDLG32_FILE", "/tmp/notes.md"))
        Assert.Equal("Save cancelled.", Answer("Button8", "COMDLG32_FILE", Nothing))
    End Sub

    <Fact>
    Public Sub ChooseColorShowsTheColourInArgbOrder()
        ' FromWin32 yields an opaque colour, hence the leading FF of the ARGB text.
        Assert.Equal("Selected color ARGB: FF0000FF", Answer("Button6", "COMDLG32_COLOR", "0000FF"))
        Assert.Equal("Color selection cancelled", Answer("Button6", "COMDLG32_COLOR", Nothing))
    End Sub

    <Fact>
    Public Sub ChooseFontShowsTheFaceAndThePoints()
        ' 10.5 points survives the round trip through tenths of a point: iPointSize 105 divided by
        ' 10.
        Assert.Equal("Selected font: DejaVu Sans, Size: 10.5", Answer("Button7", "COMDLG32_FONT", "DejaVu Sans,10.5"))
        Assert.Equal("Font selection cancelled", Answer("Button7", "COMDLG32_FONT", Nothing))
    End Sub

    <Theory>
    <InlineData("Button9", "Print")>
    <InlineData("Button10", "Page setup")>
    Public Sub PrintAndPageSetupAreConfirmedOrCancelled(button As String, job As String)
        ' Any value in the variable confirms, and Nothing cancels.
        Assert.Equal(job & " confirmed", Answer(button, "COMDLG32_PRINT", "1"))
        Assert.Equal(job & " cancelled", Answer(button, "COMDLG32_PRINT", Nothing))
    End Sub

    <Fact>
    Public Sub IFileOpenDialogClosesOrIsCancelled()
        ' Show returns only a result code, so the message reports success rather than a path.
        Assert.Equal("Selected file: Dialog closed successfully", Answer("Button13", "COMDLG32_FILE", "/tmp/notes.txt"))
        Assert.Equal("User cancelled the dialog.", Answer("Button13", "COMDLG32_FILE", Nothing))
    End Sub

    <Fact>
    Public Sub GetFileTitleShowsTheFileName()
        ' The call opens no dialog, so Click is given no answers.
        Assert.Equal("File name: TestFile.txt", Click(Control(Of Button)(form, "Button14")).Single())
    End Sub

End Class
