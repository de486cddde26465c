' Makes the DataGridView ignore the Return key. Both key-processing overrides report Return as
' unhandled instead of letting the base class act on it, and they pass every other key to the base
' class unchanged.
Imports System.Security.Permissions

Public Class DataGridViewPlus

    Inherits System.Windows.Forms.DataGridView

    <UIPermission(SecurityAction.LinkDemand, Window:=UIPermissionWindow.AllWindows)> _
    Protected Overrides Function ProcessDialogKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Return Then
            Return (False)
        Else
            Return (MyBase.ProcessDialogKey(keyData))
        End If
    End Function

    <SecurityPermission(SecurityAction.LinkDemand, Flags:=SecurityPermissionFlag.UnmanagedCode)> _
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean
        If e.KeyCode = Keys.Return Then
            Return (False)
        Else
            Return (MyBase.ProcessDataGridViewKey(e))
        End If
    End Function

End Class
