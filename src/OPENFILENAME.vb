Imports System.Runtime.InteropServices

' The OPENFILENAMEW structure that GetOpenFileNameW and GetSaveFileNameW read and fill, laid out
' as on 64-bit Windows.
<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
Public Structure OPENFILENAME
    Public lStructSize As Integer
    Public hwndOwner As IntPtr
    Public hInstance As IntPtr
    Public lpstrFilter As String
    Public lpstrCustomFilter As String
    Public nMaxCustFilter As Integer
    Public nFilterIndex As Integer
    Public lpstrFile As String
    Public nMaxFile As Integer
    Public lpstrFileTitle As String
    Public nMaxFileTitle As Integer
    Public lpstrInitialDir As String
    Public lpstrTitle As String
    Public Flags As Integer
    Public nFileOffset As Short
    Public nFileExtension As Short
    Public lpstrDefExt As String
    Public lCustData As IntPtr
    Public lpfnHook As IntPtr
    Public lpTemplateName As String
    Public pvReserved As IntPtr
    Public dwReserved As Integer
    Public FlagsEx As Integer

    ' The file buffer holds MAX_PATH characters: the initial name, padded with Chr(0).
    Public Sub New(ownerHandle As IntPtr, fileName As String)
        lStructSize = Marshal.SizeOf(GetType(OPENFILENAME))
        hwndOwner = ownerHandle
        nMaxFile = 260
        lpstrFile = fileName.PadRight(nMaxFile, Chr(0))
    End Sub

    ' The chosen path ends at the first Chr(0) of the buffer.
    Public ReadOnly Property FileName As String
        Get
            Return lpstrFile.Split(Chr(0))(0)
        End Get
    End Property
End Structure
