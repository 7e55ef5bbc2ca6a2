Imports System.Runtime.InteropServices

Public Class NativeChooseColor

    ' CHOOSECOLORW, laid out as on 64-bit Windows.
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Private Structure CHOOSECOLOR
        Public lStructSize As Integer
        Public hwndOwner As IntPtr
        Public hInstance As IntPtr
        Public rgbResult As Integer
        Public lpCustColors As IntPtr
        Public Flags As Integer
        Public lCustData As IntPtr
        Public lpfnHook As IntPtr
        Public lpTemplateName As String
    End Structure

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function ChooseColorW(ByRef cc As CHOOSECOLOR) As Boolean
    End Function

    ' The dialog's 16 custom colours, kept between calls as Windows expects.
    Private Shared ReadOnly customColors(15) As Integer

    ' Returns the chosen colour as ARGB, or Nothing when the user cancelled.
    Public Shared Function ShowNativeChooseColor(ownerHandle As IntPtr) As Integer?
        Dim pinned = GCHandle.Alloc(customColors, GCHandleType.Pinned)
        Try
            Dim cc As New CHOOSECOLOR
            cc.lStructSize = Marshal.SizeOf(cc)
            cc.hwndOwner = ownerHandle
            cc.lpCustColors = pinned.AddrOfPinnedObject()

            ' rgbResult is a COLORREF, 0x00BBGGRR.
            If ChooseColorW(cc) Then Return ColorTranslator.FromWin32(cc.rgbResult).ToArgb()
            Return Nothing
        Finally
            pinned.Free()
        End Try
    End Function

End Class
