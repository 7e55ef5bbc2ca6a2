Imports System.Runtime.InteropServices

Public Class NativeSaveFileDialog

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetSaveFileNameW(ByRef ofn As OPENFILENAME) As Boolean
    End Function

    Private Const OFN_OVERWRITEPROMPT As Integer = &H2

    ' The filter separates its entries with Chr(0). Returns the chosen path, or Nothing when the
    ' user cancelled.
    Public Shared Function ShowNativeSaveFileDialog(ownerHandle As IntPtr, defaultExtension As String, title As String, fileName As String, filter As String) As String
        Dim ofn As New OPENFILENAME(ownerHandle, fileName)
        ofn.lpstrFilter = filter
        ofn.lpstrTitle = title
        ofn.lpstrDefExt = defaultExtension
        ofn.Flags = OFN_OVERWRITEPROMPT

        If GetSaveFileNameW(ofn) Then Return ofn.FileName
        Return Nothing
    End Function

End Class
