''' <summary>
''' Marshals a Byte() as UnmanagedType.SafeArray does: a SAFEARRAY of one dimension of bytes (VT_UI1)
''' holding the array's content, read back into the array after the call. Mono marshals no
''' SafeArray off Windows (the callee gets an empty one), so the declarations that pass one
''' (FIS_KUBEF's CeFdll.dll) name this marshaler; on Windows the SAFEARRAY comes from oleaut32 as
''' the framework's own conversion makes it.
''' </summary>
Public Class SafeArrayMarshaler
    Implements System.Runtime.InteropServices.ICustomMarshaler

    Private Shared ReadOnly _istanza As New SafeArrayMarshaler
    Private Const VT_UI1 As Short = 17
    Private Declare Function SafeArrayCreateVector Lib "oleaut32.dll" (ByVal vt As Short, ByVal lowerBound As Integer, ByVal elementi As Integer) As IntPtr
    Private Declare Function SafeArrayDestroy Lib "oleaut32.dll" (ByVal psa As IntPtr) As Integer

    ' SAFEARRAY: cDims, fFeatures (2 bytes each), cbElements, cLocks (4 each), pvData (a pointer), then the bound: cElements, lLbound (4 each)
    Private Shared ReadOnly _pvData As Integer = If(IntPtr.Size = 8, 16, 12)
    Private Shared ReadOnly _cElements As Integer = _pvData + IntPtr.Size

    Public Shared Function GetInstance(ByVal cookie As String) As System.Runtime.InteropServices.ICustomMarshaler
        Return _istanza
    End Function

    Private Shared Function SuWindows() As Boolean
        Return Environment.OSVersion.Platform = PlatformID.Win32NT
    End Function

    Public Function MarshalManagedToNative(ByVal oggetto As Object) As IntPtr Implements System.Runtime.InteropServices.ICustomMarshaler.MarshalManagedToNative
        If oggetto Is Nothing Then Return IntPtr.Zero
        Dim dati As Byte() = CType(oggetto, Byte())
        Dim psa As IntPtr
        If SuWindows() Then
            psa = SafeArrayCreateVector(VT_UI1, 0, dati.Length)
        Else
            psa = System.Runtime.InteropServices.Marshal.AllocHGlobal(_cElements + 8 + dati.Length)
            System.Runtime.InteropServices.Marshal.WriteInt16(psa, 0, 1)
            System.Runtime.InteropServices.Marshal.WriteInt16(psa, 2, 0)
            System.Runtime.InteropServices.Marshal.WriteInt32(psa, 4, 1)
            System.Runtime.InteropServices.Marshal.WriteInt32(psa, 8, 0)
            System.Runtime.InteropServices.Marshal.WriteIntPtr(psa, _pvData, psa + _cElements + 8)
            System.Runtime.InteropServices.Marshal.WriteInt32(psa, _cElements, dati.Length)
            System.Runtime.InteropServices.Marshal.WriteInt32(psa, _cElements + 4, 0)
        End If
        System.Runtime.InteropServices.Marshal.Copy(dati, 0, System.Runtime.InteropServices.Marshal.ReadIntPtr(psa, _pvData), dati.Length)
        Return psa
    End Function

    Public Function MarshalNativeToManaged(ByVal psa As IntPtr) As Object Implements System.Runtime.InteropServices.ICustomMarshaler.MarshalNativeToManaged
        If psa = IntPtr.Zero Then Return Nothing
        Dim dati(System.Runtime.InteropServices.Marshal.ReadInt32(psa, _cElements) - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(System.Runtime.InteropServices.Marshal.ReadIntPtr(psa, _pvData), dati, 0, dati.Length)
        Return dati
    End Function

    Public Sub CleanUpNativeData(ByVal psa As IntPtr) Implements System.Runtime.InteropServices.ICustomMarshaler.CleanUpNativeData
        If psa = IntPtr.Zero Then Return
        If SuWindows() Then SafeArrayDestroy(psa) Else System.Runtime.InteropServices.Marshal.FreeHGlobal(psa)
    End Sub

    Public Sub CleanUpManagedData(ByVal oggetto As Object) Implements System.Runtime.InteropServices.ICustomMarshaler.CleanUpManagedData
    End Sub

    Public Function GetNativeDataSize() As Integer Implements System.Runtime.InteropServices.ICustomMarshaler.GetNativeDataSize
        Return -1
    End Function
End Class
