Imports System.Runtime.InteropServices

Public Class NativePageSetup

    ' PAGESETUPDLGW, laid out as on 64-bit Windows: ptPaperSize is a POINT, the margins are RECTs.
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Private Structure PAGESETUPDLG
        Public lStructSize As Integer
        Public hwndOwner As IntPtr
        Public hDevMode As IntPtr
        Public hDevNames As IntPtr
        Public Flags As Integer
        ''' <summary>
        ''' The POINT and the RECTs are spelt out as their Integer members in native order. This
        ''' keeps the sequential layout identical to the native one without nested structures.
        ''' </summary>
        Public ptPaperSizeX, ptPaperSizeY As Integer
        Public rtMinMarginLeft, rtMinMarginTop, rtMinMarginRight, rtMinMarginBottom As Integer
        Public rtMarginLeft, rtMarginTop, rtMarginRight, rtMarginBottom As Integer
        Public hInstance As IntPtr
        Public lCustData As IntPtr
        Public lpfnPageSetupHook As IntPtr
        Public lpfnPagePaintHook As IntPtr
        Public lpPageSetupTemplateName As String
        Public hPageSetupTemplate As IntPtr
    End Structure

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function PageSetupDlgW(ByRef psd As PAGESETUPDLG) As Boolean
    End Function

    ' Returns True when the user confirms.
    Public Shared Function ShowNativePageSetup(ownerHandle As IntPtr) As Boolean
        ' Only the size and the owner are set, so no device mode, device names or hooks go in. The
        ' Boolean is all this method passes on.
        Dim psd As New PAGESETUPDLG
        ' The dialog checks lStructSize against the layout it expects. SizeOf(psd) measures the
        ' marshalled structure above.
        psd.lStructSize = Marshal.SizeOf(psd)
        psd.hwndOwner = ownerHandle
        Return PageSetupDlgW(psd)
    End Function

End Class
