Imports System.Reflection

' The Built-in Dialogs group on Mono's own dialogs, answered as their user would.
Public Class ManagedDialogTests
    Inherits FormTest

    ''' <summary>
    ''' Walks the control tree depth-first, yielding a matching control before its descendants.
    ''' First and Last therefore follow Controls order, parent before child.
    ''' </summary>
    Private Shared Iterator Function All(Of T As Control)(parent As Control) As IEnumerable(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then Yield CType(child, T)
            For Each inner In All(Of T)(child)
                Yield inner
            Next
        Next
    End Function

    Private Shared Sub Press(dialog As Form, text As String)
        ' First throws when no button has this text, which fails the test.
        All(Of Button)(dialog).First(Function(b) b.Text = text).PerformClick()
    End Sub

    ' Types the path into the file dialog's "File name" box and presses its button.
    Private Shared Function ChooseFile(path As String, button As String) As Action(Of Form)
        Return Sub(dialog)
                   ' The exact-type check skips ComboBox subclasses. The last plain ComboBox in
                   ' tree order is taken as the file name box.
                   All(Of ComboBox)(dialog).Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = path
                   Press(dialog, button)
               End Sub
    End Function

    <Fact>
    Public Sub OpenFileDialogShowsTheChosenFile()
        ' The file must exist before the dialog is answered, or Open would not accept it.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "open me.txt")
        IO.File.WriteAllText(path, "")
        Assert.Equal({"You selected: " & path}, Click(Control(Of Button)(form, "Button1"), ChooseFile(path, "Open")))
    End Sub

    <Fact>
    Public Sub SaveFileDialogWritesHelloWorldIntoTheChosenFile()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "saved.txt")
        ' Deleting the file first ensures that the text read afterwards was written by this save.
        IO.File.Delete(path)
        Assert.Empty(Click(Control(Of Button)(form, "Button2"), ChooseFile(path, "Save")))
        Assert.Equal("Hello World!", IO.File.ReadAllText(path))
    End Sub

    <Fact>
    Public Sub ColorDialogColoursTheFormsBackground()
        Dim chosen As Color
        Click(Control(Of Button)(form, "Button3"),
              Sub(dialog)
                  ' Takes the eleventh swatch in tree order. It reads its private colour and
                  ' invokes its protected OnClick through reflection, as a user's click would.
                  Dim swatch = All(Of Control)(dialog).Where(Function(c) c.GetType().Name = "SmallColorControl")(10)
                  chosen = CType(swatch.GetType().GetField("internalcolor", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(swatch), Color)
                  swatch.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
                  Press(dialog, "OK")
              End Sub)
        ' The chosen colour must differ from the default background, so the next assert proves a
        ' change.
        Assert.NotEqual(SystemColors.Control.ToArgb(), chosen.ToArgb())
        Assert.Equal(chosen.ToArgb(), form.BackColor.ToArgb())
    End Sub

    <Fact>
    Public Sub FontDialogSetsTheFontOfTheFormAndItsControls()
        Click(Control(Of Button)(form, "Button4"),
              Sub(dialog)
                  ' Each value is selected in the first list that contains it, which picks a face
                  ' from one list and a size from another.
                  For Each item In {"DejaVu Serif", "12"}
                      All(Of ListBox)(dialog).First(Function(list) list.Items.Contains(item)).SelectedItem = item
                  Next
                  Press(dialog, "OK")
              End Sub)
        Assert.Equal({"DejaVu Serif", "12"}, {form.Font.Name, form.Font.SizeInPoints.ToString()})
        ' The button has no font of its own, so it shows the form's new font.
        Assert.Equal(form.Font, Control(Of Button)(form, "Button1").Font)
    End Sub

    <Fact>
    Public Sub PrintDialogPrintsOnTheChosenPrinterOrIsCancelled()
        ' The first click confirms with OK, and the second cancels the same dialog.
        Assert.Equal({"Document sent to printer: PDF"}, Click(Control(Of Button)(form, "Button11"), Sub(dialog) Press(dialog, "OK")))
        Assert.Equal({"Print cancelled."}, Click(Control(Of Button)(form, "Button11"), Sub(dialog) Press(dialog, "Cancel")))
    End Sub

End Class
