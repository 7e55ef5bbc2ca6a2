Imports System.Runtime.InteropServices

Public Class NativePrintDialog

    ' PRINTDLGW, laid out as on 64-bit Windows.
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Private Structure PRINTDLG
        Public lStructSize As Integer
        Public hwndOwner As IntPtr
        Public hDevMode As IntPtr
        Public hDevNames As IntPtr
        Public hDC As IntPtr
        Public Flags As Integer
        ''' <summary>
        ''' The page numbers and the copy count are 16-bit WORDs in PRINTDLGW, hence Short. Getting
        ''' their width wrong would shift every later field.
        ''' </summary>
        Public nFromPage As Short
        Public nToPage As Short
        Public nMinPage As Short
        Public nMaxPage As Short
        Public nCopies As Short
        Public hInstance As IntPtr
        Public lCustData As IntPtr
        Public lpfnPrintHook As IntPtr
        Public lpfnSetupHook As IntPtr
        Public lpPrintTemplateName As String
        Public lpSetupTemplateName As String
        Public hPrintTemplate As IntPtr
        Public hSetupTemplate As IntPtr
    End Structure

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function PrintDlgW(ByRef pd As PRINTDLG) As Boolean
    End Function

    ' Returns True when the user confirms.
    Public Shared Function ShowNativePrintDialog(ownerHandle As IntPtr) As Boolean
        ' No flags are set, so nothing asks the dialog to return a device context. Only the
        ' Boolean result of PrintDlgW leaves this method.
        Dim pd As New PRINTDLG
        pd.lStructSize = Marshal.SizeOf(pd)
        pd.hwndOwner = ownerHandle
        Return PrintDlgW(pd)
    End Function

End Class
