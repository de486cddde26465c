Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Marshals a String as UnmanagedType.AnsiBStr does: a BSTR holding the text's ANSI bytes (their
''' count in the 4 bytes before them, two zero bytes after). Mono has no AnsiBStr conversion, so the
''' declarations that pass one (FIS_KUBEF's CeFdll.dll) name this marshaler; on Windows the BSTR
''' comes from oleaut32 as the framework's own conversion makes it.
''' </summary>
Public Class AnsiBStrMarshaler
    Implements ICustomMarshaler

    Private Shared ReadOnly _istanza As New AnsiBStrMarshaler
    Private Declare Function SysAllocStringByteLen Lib "oleaut32.dll" (ByVal psz As Byte(), ByVal len As Integer) As IntPtr
    Private Declare Sub SysFreeString Lib "oleaut32.dll" (ByVal bstr As IntPtr)

    Public Shared Function GetInstance(ByVal cookie As String) As ICustomMarshaler
        Return _istanza
    End Function

    Private Shared Function SuWindows() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT
    End Function

    Public Function MarshalManagedToNative(ByVal oggetto As Object) As IntPtr Implements ICustomMarshaler.MarshalManagedToNative
        If oggetto Is Nothing Then Return IntPtr.Zero
        Dim testo As Byte() = Encoding.Default.GetBytes(CStr(oggetto))
        If SuWindows() Then Return SysAllocStringByteLen(testo, testo.Length)
        Dim blocco As IntPtr = Marshal.AllocHGlobal(testo.Length + 6)
        Marshal.WriteInt32(blocco, testo.Length)
        Marshal.Copy(testo, 0, blocco + 4, testo.Length)
        Marshal.WriteInt16(blocco + 4 + testo.Length, 0)
        Return blocco + 4
    End Function

    Public Function MarshalNativeToManaged(ByVal dati As IntPtr) As Object Implements ICustomMarshaler.MarshalNativeToManaged
        If dati = IntPtr.Zero Then Return Nothing
        Dim testo(Marshal.ReadInt32(dati - 4) - 1) As Byte
        Marshal.Copy(dati, testo, 0, testo.Length)
        Return Encoding.Default.GetString(testo)
    End Function

    Public Sub CleanUpNativeData(ByVal dati As IntPtr) Implements ICustomMarshaler.CleanUpNativeData
        If dati = IntPtr.Zero Then Return
        If SuWindows() Then SysFreeString(dati) Else Marshal.FreeHGlobal(dati - 4)
    End Sub

    Public Sub CleanUpManagedData(ByVal oggetto As Object) Implements ICustomMarshaler.CleanUpManagedData
    End Sub

    Public Function GetNativeDataSize() As Integer Implements ICustomMarshaler.GetNativeDataSize
        Return -1
    End Function
End Class
