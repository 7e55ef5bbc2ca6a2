Imports System.Runtime.InteropServices
Imports System.Text

Public Class NativeGetFileTitle

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function GetFileTitleW(lpszFile As String, lpszTitle As StringBuilder, cchSize As Short) As Short
    End Function

    ' Returns the file name that GetFileTitleW writes for the path.
    Public Shared Function ExtractFileName(fullPath As String) As String
        ' The 260-character capacity is passed as cchSize, counted in characters. The method
        ' returns whatever the call leaves in the buffer.
        Dim title As New StringBuilder(260)
        GetFileTitleW(fullPath, title, CShort(title.Capacity))
        Return title.ToString()
    End Function

End Class
