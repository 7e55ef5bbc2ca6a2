Imports System.Runtime.InteropServices

Public Class NativeOpenFileDialog

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetOpenFileNameW(ByRef ofn As OPENFILENAME) As Boolean
    End Function

    Private Const OFN_FILEMUSTEXIST As Integer = &H1000
    Private Const OFN_PATHMUSTEXIST As Integer = &H800

    ' Returns the chosen path, or Nothing when the user cancelled.
    Public Shared Function ShowNativeOpenFileDialog(ownerHandle As IntPtr) As String
        ' An empty initial name, which the constructor pads into a 260-character Chr(0) buffer
        ' that the dialog overwrites with the chosen path.
        Dim ofn As New OPENFILENAME(ownerHandle, "")
        ' The dialog rejects typed names whose file or folder does not exist, so a returned path
        ' named an existing file when it was chosen.
        ofn.Flags = OFN_FILEMUSTEXIST Or OFN_PATHMUSTEXIST

        If GetOpenFileNameW(ofn) Then Return ofn.FileName
        Return Nothing
    End Function

End Class
