Imports System.Runtime.InteropServices

' The shell's IFileOpenDialog, with only the member that Form1 calls. Show is IModalWindow's slot,
' the first after IUnknown's.
<ComImport, Guid("d57c7288-d4ad-4768-be02-9d969532d960"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
Public Interface IFileOpenDialog
    <PreserveSig>
    Function Show(hwndOwner As IntPtr) As Integer
End Interface
