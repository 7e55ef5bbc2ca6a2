Imports System.Runtime.InteropServices

Public Class NativeChooseFont

    ''' <summary>
    ''' LOGFONTW with its fields in native order and the face name inline as 32 characters, so
    ''' StructureToPtr and PtrToStructure map it byte for byte onto the block that ChooseFontW
    ''' fills.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Private Structure LOGFONT
        Public lfHeight As Integer
        Public lfWidth As Integer
        Public lfEscapement As Integer
        Public lfOrientation As Integer
        Public lfWeight As Integer
        Public lfItalic As Byte
        Public lfUnderline As Byte
        Public lfStrikeOut As Byte
        Public lfCharSet As Byte
        Public lfOutPrecision As Byte
        Public lfClipPrecision As Byte
        Public lfQuality As Byte
        Public lfPitchAndFamily As Byte
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
        Public lfFaceName As String
    End Structure

    ' CHOOSEFONTW, laid out as on 64-bit Windows.
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
    Private Structure CHOOSEFONT
        Public lStructSize As Integer
        Public hwndOwner As IntPtr
        Public hDC As IntPtr
        Public lpLogFont As IntPtr
        Public iPointSize As Integer
        Public Flags As Integer
        Public rgbColors As Integer
        Public lCustData As IntPtr
        Public lpfnHook As IntPtr
        Public lpTemplateName As String
        Public hInstance As IntPtr
        Public lpszStyle As String
        ''' <summary>
        ''' nFontType is a 16-bit WORD, and the Short after it fills the two bytes before nSizeMin.
        ''' </summary>
        Public nFontType As Short
        Public missingAlignment As Short
        Public nSizeMin As Integer
        Public nSizeMax As Integer
    End Structure

    <DllImport("comdlg32.dll", CharSet:=CharSet.Unicode)>
    Private Shared Function ChooseFontW(ByRef cf As CHOOSEFONT) As Boolean
    End Function

    Private Const CF_SCREENFONTS As Integer = &H1

    ' Returns the face name and the size in points, or Nothing when the user cancelled.
    Public Shared Function ShowNativeChooseFont(ownerHandle As IntPtr) As (String, Single)?
        ' The LOGFONT lives in unmanaged memory because ChooseFontW writes the chosen font through
        ' lpLogFont. The Finally frees it on every path, including cancel and exceptions.
        Dim logFont = Marshal.AllocCoTaskMem(Marshal.SizeOf(GetType(LOGFONT)))
        Try
            ' Writes a zeroed LOGFONT so the block holds defined bytes before the call. The False
            ' is there because the block holds no earlier structure to free.
            Marshal.StructureToPtr(New LOGFONT, logFont, False)
            Dim cf As New CHOOSEFONT
            cf.lStructSize = Marshal.SizeOf(cf)
            cf.hwndOwner = ownerHandle
            cf.lpLogFont = logFont
            ' This is the only flag set, so the dialog lists screen fonts and does not start from
            ' the LOGFONT's contents.
            cf.Flags = CF_SCREENFONTS

            ' A cancel yields Nothing for the nullable tuple, and the Finally still frees the
            ' block.
            If Not ChooseFontW(cf) Then Return Nothing
            ' The face comes back through the LOGFONT and the size through iPointSize. For
            ' example, 105 becomes 10.5 points.
            Dim chosen = CType(Marshal.PtrToStructure(logFont, GetType(LOGFONT)), LOGFONT)
            ' iPointSize is in tenths of a point.
            Return (chosen.lfFaceName, cf.iPointSize / 10.0F)
        Finally
            Marshal.FreeCoTaskMem(logFont)
        End Try
    End Function

End Class
