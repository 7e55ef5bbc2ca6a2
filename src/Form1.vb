' Demonstrates Windows common dialogs from button handlers, pairing managed WinForms dialogs with
' native wrapper classes and a COM file dialog, and reporting each outcome in a message box.
' Buttons 12 to 14 add a non-modal find/replace dialog whose events drive search and replace on
' txtEditor. The three handlers share one rule: a non-empty search text and an ordinal comparison
' chosen by matchCase. Replace-next and replace-all both depend on OnFindNext or the same
' comparison for their results.
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Xml.Serialization

Public Class Form1

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' .NET managed code uses System.Windows.Forms.OpenFileDialog or System.Windows.Forms.FileDialog

        Dim openFileDialog As New OpenFileDialog
        ' Optional: filter for .txt files
        openFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        openFileDialog.Title = "Select a File"

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            ' Only the chosen path is shown; the file is neither opened nor read.
            MessageBox.Show("You selected: " & openFileDialog.FileName)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' .NET managed code uses System.Windows.Forms.SaveFileDialog

        Dim saveFileDialog As New SaveFileDialog
        ' Optional: only allow the user to save .txt files with this filter
        saveFileDialog.Filter = "Text Files (*.txt)|*.txt"

        ' The dialog's overwrite prompt runs before OK is returned, and WriteAllText replaces any
        ' existing content.
        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            ' Save some text to the file selected by the user
            File.WriteAllText(saveFileDialog.FileName, "Hello World!")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' .NET managed code uses System.Windows.Forms.ColorDialog

        Dim colorDialog As New ColorDialog
        If colorDialog.ShowDialog = DialogResult.OK Then
            ' Set the background color of this form to the color selected by the user
            Me.BackColor = colorDialog.Color
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' .NET managed code uses System.Windows.Forms.FontDialog

        Dim fontDialog As New FontDialog
        If fontDialog.ShowDialog = DialogResult.OK Then
            ' Font is an ambient property, so child controls without their own font also take the
            ' new one.
            Me.Font = fontDialog.Font
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try
            ' A Nothing result is treated as cancel; any exception from the native call is caught
            ' below and shown instead of ending the handler.
            Dim filePath As String = NativeOpenFileDialog.ShowNativeOpenFileDialog(Me.Handle)
            If filePath IsNot Nothing Then
                MessageBox.Show("Selected: " & filePath)
            Else
                MessageBox.Show("Cancelled")
            End If
        Catch ex As Exception
            MessageBox.Show("Dialog error: " & ex.Message)
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Dim argb As Integer? = NativeChooseColor.ShowNativeChooseColor(Me.Handle)

        If argb IsNot Nothing Then
            ' X8 pads to eight hex digits, so a value of 255 shows as 000000FF.
            MessageBox.Show($"Selected color ARGB: {argb.Value:X8}")
        Else
            MessageBox.Show("Color selection cancelled")
        End If

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The result is a nullable tuple; Item1 is read as the font name and Item2 as the size,
        ' and no value means the user cancelled.
        Dim result = NativeChooseFont.ShowNativeChooseFont(Me.Handle)

        If result.HasValue Then
            Dim fontName = result.Value.Item1
            Dim fontSize = result.Value.Item2
            MessageBox.Show($"Selected font: {fontName}, Size: {fontSize}")
        Else
            MessageBox.Show("Font selection cancelled")
        End If
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Try
            Dim filePath As String = NativeSaveFileDialog.ShowNativeSaveFileDialog(
        Me.Handle,
        "txt",
        "Save your document",
        "Untitled.txt",
        "Text Files (*.txt)" & Chr(0) & "*.txt" & Chr(0) &
                "All Files (*.*)" & Chr(0) & "*.*" & Chr(0)
    )

            If filePath IsNot Nothing Then
                MessageBox.Show("File selected to save: " & filePath)
            Else
                MessageBox.Show("Save cancelled.")
            End If
        Catch ex As Exception
            MessageBox.Show("Dialog error: " & ex.Message)
        End Try
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Dim result As Boolean = NativePrintDialog.ShowNativePrintDialog(Me.Handle)

        If result Then
            MessageBox.Show("Print confirmed")
        Else
            MessageBox.Show("Print cancelled")
        End If
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim result As Boolean = NativePageSetup.ShowNativePageSetup(Me.Handle)

        If result Then
            MessageBox.Show("Page setup confirmed")
        Else
            MessageBox.Show("Page setup cancelled")
        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' YES! This is real managed .NET
        ShowBuiltInPrintDialog()
    End Sub

    Public Sub ShowBuiltInPrintDialog()
        Using printDialog As New PrintDialog()
            printDialog.AllowSomePages = True
            printDialog.AllowSelection = True
            ' True requests the newer style of print dialog rather than the older one.
            printDialog.UseEXDialog = True

            ' Must assign a document (even if dummy at this point)
            Dim doc As New Printing.PrintDocument()
            doc.DocumentName = "My Test Document"
            ' Assigning the document links the dialog to doc's PrinterSettings, so the printer and
            ' pages chosen apply to doc.Print and are reported afterwards.
            printDialog.Document = doc

            If printDialog.ShowDialog() = DialogResult.OK Then
                ' PRINT STARTS HERE
                doc.Print()
                MessageBox.Show("Document sent to printer: " & doc.PrinterSettings.PrinterName)
            Else
                MessageBox.Show("Print cancelled.")
            End If
        End Using
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ShowFindReplaceDialog()
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim selectedPath As String = ShowModernFileOpenDialog(Me.Handle)

        If selectedPath IsNot Nothing Then
            MessageBox.Show("Selected file: " & selectedPath)
        Else
            MessageBox.Show("User cancelled the dialog.")
        End If
    End Sub

    ''' <summary>
    ''' Copies a native UTF-16 string, then releases its memory with FreeCoTaskMem, so ptr must come
    ''' from CoTaskMemAlloc and must not be used after this call.
    ''' </summary>
    Private Function PtrToString(ptr As IntPtr) As String
        If ptr = IntPtr.Zero Then Return Nothing
        Dim str As String = Runtime.InteropServices.Marshal.PtrToStringUni(ptr)
        Runtime.InteropServices.Marshal.FreeCoTaskMem(ptr)
        Return str
    End Function

    Public Function ShowModernFileOpenDialog(ownerHandle As IntPtr) As String
        ' CLSID_FileOpenDialog
        Dim clsidFileOpenDialog As New Guid("DC1C5A9C-E88A-4DDE-A5A1-60F82A20AEF7")

        ' Creates the shell dialog's COM object from its CLSID and casts it to IFileOpenDialog;
        ' the cast throws if that interface is not implemented.
        Dim dialog = CType(Activator.CreateInstance(Type.GetTypeFromCLSID(clsidFileOpenDialog)), IFileOpenDialog)

        ' Show the dialog
        Dim hr As Integer = dialog.Show(ownerHandle)

        ' Show returns an HRESULT, and any nonzero value, whether cancel or failure, is mapped to
        ' Nothing.
        If hr <> 0 Then
            Return Nothing ' Cancelled or error
        End If

        ' This COM interop doesn't give you file selection directly from IFileOpenDialog,
        ' unless you implement IFileDialogEvents or retrieve items from IFileDialogEvents manually.

        Return "Dialog closed successfully" ' Return generic success
    End Function

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Dim fullPath As String = "C:\Users\Alice\Documents\TestFile.txt"
        Dim fileName As String = NativeGetFileTitle.ExtractFileName(fullPath)

        MessageBox.Show("File name: " & fileName)
    End Sub

    Private Sub ShowFindReplaceDialog()
        Dim replaceDialog As New FindReplaceDialog
        AddHandler replaceDialog.FindNext, AddressOf OnFindNext
        AddHandler replaceDialog.ReplaceNext, AddressOf OnReplaceNext
        AddHandler replaceDialog.ReplaceAll, AddressOf OnReplaceAll

        ' Passing Me as owner keeps the dialog above this form while leaving the editor usable;
        ' its events call back into the handlers below.
        replaceDialog.Show(Me) ' Non-modal (recommended for Replace)
    End Sub

    Private Sub OnFindNext(searchText As String, matchCase As Boolean, searchDown As Boolean)
        If String.IsNullOrEmpty(searchText) Then Exit Sub

        ' Ordinal compares exact characters; OrdinalIgnoreCase only folds case and applies no
        ' culture rules.
        Dim comparison As StringComparison = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Dim result As Integer = -1

        If searchDown Then
            ' Starting after the current selection stops a repeated Find Next from matching the
            ' same text again. For "abcabc" with 0..3 selected, the search starts at 3 and finds
            ' 3.
            Dim start = txtEditor.SelectionStart + txtEditor.SelectionLength
            ' IndexOf accepts a start equal to the length and simply returns -1 there.
            If start > txtEditor.TextLength Then start = txtEditor.TextLength

            result = txtEditor.Text.IndexOf(searchText, start, comparison)
        Else
            Dim start = txtEditor.SelectionStart
            ' Stepping back one character starts the backward search just before the selection, so
            ' a match at the caret is not found again; at position 0 the start stays 0.
            If start > 0 Then start -= 1

            result = txtEditor.Text.LastIndexOf(searchText, start, comparison)
        End If

        If result >= 0 Then
            txtEditor.SelectionStart = result
            txtEditor.SelectionLength = searchText.Length
            If txtEditor.CanFocus Then txtEditor.Focus()
            txtEditor.ScrollToCaret()
        Else
            MessageBox.Show("Text not found.", "Find", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub OnReplaceNext(searchText As String, replaceText As String, matchCase As Boolean, searchDown As Boolean)
        If String.IsNullOrEmpty(searchText) Then Exit Sub

        Dim selected As String = txtEditor.SelectedText
        Dim comparison = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)

        ' First replace selected match if matches
        If selected.Equals(searchText, comparison) Then
            txtEditor.SelectedText = replaceText
        End If

        ' Then find next match
        OnFindNext(searchText, matchCase, searchDown)
    End Sub

    Private Sub OnReplaceAll(searchText As String, replaceText As String, matchCase As Boolean)
        If String.IsNullOrEmpty(searchText) Then Exit Sub

        Dim comparison = If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        Dim count As Integer = 0
        Dim builder As New Text.StringBuilder(txtEditor.Text)
        Dim index As Integer = 0

        Do
            ' The buffer is turned back into a string on each pass so IndexOf sees the edits made
            ' so far.
            index = builder.ToString().IndexOf(searchText, index, comparison)
            If index < 0 Then Exit Do

            builder.Remove(index, searchText.Length)
            builder.Insert(index, replaceText)
            ' Skipping past the inserted text keeps a replacement that contains the search text
            ' from being matched again. For "aXa" with "a"→"bb": match at 0 gives "bbXa" and index
            ' 2, match at 3 gives "bbXbb" and index 5, then no match, so count is 2.
            index += replaceText.Length
            count += 1
        Loop

        ' Text is assigned once at the end, so the control is updated a single time whatever the
        ' number of matches.
        txtEditor.Text = builder.ToString()

        MessageBox.Show($"{count} occurrence(s) replaced.", "Replace All", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


End Class
