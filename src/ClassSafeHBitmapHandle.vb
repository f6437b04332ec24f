' Wraps a GDI bitmap handle so that, when the handle is released and this object owns it, gdi32
' DeleteObject frees it. Zero and -1 count as invalid handles.
Imports System.Runtime.InteropServices
Imports System.Security
Imports Microsoft.Win32.SafeHandles

Public Class ClassSafeHBitmapHandle
    Inherits SafeHandleZeroOrMinusOneIsInvalid

    <DllImport("gdi32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Public Shared Sub DeleteObject(hObject As IntPtr)
    End Sub

    <SecurityCritical>
    Public Sub New(preexistingHandle As IntPtr, ownsHandle As Boolean)
        MyBase.New(ownsHandle)
        SetHandle(preexistingHandle)
    End Sub

    Protected Overrides Function ReleaseHandle() As Boolean
        DeleteObject(handle)
        Return True
    End Function

End Class
